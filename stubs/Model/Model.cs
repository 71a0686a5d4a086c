// Stand-in for the model program that LanvaNia launches (the project's model program setting).
// The real model is a host program that is not rebuilt here. This one reads the keyword file it
// is handed (one "KEYWORD : path" line per file) and writes each result file it is asked for
// (OUT_ keywords) with "5" appended, the names LanvaNia's postprocessor lists, carrying into a
// module's results the final file of the father run it continues (IN_CONT_ keywords).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

class Model
{
    static int Main(string[] args)
    {
        string keywordFile = args.Length > 0 ? args[0] : "RunFiles.dat";
        var files = File.ReadAllLines(keywordFile)
            .Where(l => l.Contains(" : "))
            .Select(l => new { Key = l.Substring(0, l.IndexOf(" : ")).Trim(), Path = l.Substring(l.IndexOf(" : ") + 3).Trim() })
            .ToList();
        // A module's continuation file (IN_CONT_<module>) is the father run's final file, which this
        // stand-in wrote with "5" appended; what it holds is carried into the module's results.
        var carried = new Dictionary<string, string>();
        foreach (var input in files.Where(f => !f.Key.StartsWith("OUT_")))
        {
            string path = input.Key.StartsWith("IN_CONT_") && !File.Exists(input.Path) ? input.Path + "5" : input.Path;
            Console.WriteLine(input.Key + ": " + path + (File.Exists(path) ? "" : " (missing)"));
            if (input.Key.StartsWith("IN_CONT_") && File.Exists(path))
                carried[input.Key.Substring(8)] = "continued from " + path + ":" + Environment.NewLine + File.ReadAllText(path);
        }
        foreach (var output in files.Where(f => f.Key.StartsWith("OUT_")))
        {
            string state;
            carried.TryGetValue(output.Key.Substring(output.Key.StartsWith("OUT_FIN_") ? 8 : 4), out state);
            Directory.CreateDirectory(Path.GetDirectoryName(output.Path.Replace('\\', Path.DirectorySeparatorChar)));
            File.WriteAllText(output.Path + "5", output.Key + " written by the model stand-in from " + keywordFile + Environment.NewLine + state);
            Console.WriteLine(output.Key + " -> " + output.Path + "5");
        }
        return 0;
    }
}
