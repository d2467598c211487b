// Stand-in for three outside Windows programs that MideRia starts; this one program is copied
// under each name and acts by the name it runs as:
//   LANREROIcon.exe "<exe>$<icon>"  the tool that puts an icon into an .exe (frmUtility, frmEstimator):
//                                   checks that both files exist; it changes no icon (exit 0, else 1).
//   signcode.exe [file]             Microsoft's code-signing tool (frmCopy starts it with no argument):
//                                   checks that a given file exists; it signs nothing.
//   Estimator.exe [editmode]        the Online Backup Estimator (frmEstimator's view mode): shows nothing, exits 0.
using System;
using System.IO;
using System.Reflection;

static class Tool
{
    static int Main(string[] args)
    {
        // Mono may keep the caller's backslashes in the path it ran.
        string name = Path.GetFileNameWithoutExtension(Assembly.GetEntryAssembly().Location.Replace('\\', '/')).ToLowerInvariant();
        if (name == "estimator") return 0;
        // The caller's Shell splits the command line at spaces; joined again, "$" parts the two paths.
        string[] files = name == "lanreroicon" ? string.Join(" ", args).Split('$') : args;
        if (name == "lanreroicon" && files.Length != 2) { Console.Error.WriteLine("usage: LANREROIcon <exe>$<icon>"); return 1; }
        foreach (string f in files)
            if (!File.Exists(f.Replace('\\', Path.DirectorySeparatorChar))) { Console.Error.WriteLine("File not found: " + f); return 1; }
        return 0;
    }
}
