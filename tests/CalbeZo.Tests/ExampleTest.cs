/*
 * Captures console output while running the example's Main, restoring the original writer in
 * finally, then checks the printed type name.
 */
using System;
using System.IO;
using Xunit;

public class ExampleTest
{
    [Fact]
    public void ExampleCreatesGarleVikClass()
    {
        var output = new StringWriter();
        var saved = Console.Out;
        Console.SetOut(output);
        try { CalbeZoExample.Program.Main(); }
        finally { Console.SetOut(saved); }
        Assert.Equal("Created GarleVik.GarleVikClass", output.ToString().Trim());
    }
}
