/*
 * Declares a public class in its own namespace with no members.
 */
namespace GarleVik
{
    public class GarleVikClass
    {
    }
}
