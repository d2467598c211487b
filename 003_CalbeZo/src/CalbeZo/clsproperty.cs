/*
 * Declares an internal class whose only state is one private CultureInfo field.
 */
using System.Globalization;

namespace CalbeZo
{
    internal class clsproperty
    {
        CultureInfo cinfo;
    }
}
