using System;

namespace CalbeZoExample
{
    // The library's example: a caller creates GarleVik.GarleVikClass.
    public static class Program
    {
        public static void Main()
        {
            var garleVik = new GarleVik.GarleVikClass();
            Console.WriteLine("Created " + garleVik.GetType().FullName);
        }
    }
}
