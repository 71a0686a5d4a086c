// Stand-in for the model program that LanvaNia launches (the project's model program setting).
// The real model is a host program that is not rebuilt here. This one reads the keyword file it
// is handed (one "KEYWORD : path" line per file) and writes each result file it is asked for
// (OUT_ keywords) with "5" appended, the names LanvaNia's postprocessor lists.
using System;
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
        foreach (var input in files.Where(f => !f.Key.StartsWith("OUT_")))
            Console.WriteLine(input.Key + ": " + input.Path + (File.Exists(input.Path) ? "" : " (missing)"));
        foreach (var output in files.Where(f => f.Key.StartsWith("OUT_")))
        {
            Directory.CreateDirectory(Path.GetDirectoryName(output.Path.Replace('\\', Path.DirectorySeparatorChar)));
            File.WriteAllText(output.Path + "5", output.Key + " written by the model stand-in from " + keywordFile + Environment.NewLine);
            Console.WriteLine(output.Key + " -> " + output.Path + "5");
        }
        return 0;
    }
}
