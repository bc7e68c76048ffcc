/*
 * Shows two library behaviours: CDictionary keeps the first value for a repeated key, and a deep
 * clone's output data can change without touching the source.
 */
using System;
using ralroTix;

// Fills a CDictionary and deep-clones a CloConfiguration, printing what it got.
class Program
{
    static void Main()
    {
        var lines = new CDictionary<int, string>();
        lines.Add(101, "Street");
        lines.Add(102, "Park");
        // Key 101 is already present, so this Add leaves Count at 2 and "Street" in place.
        lines.Add(101, "ignored: the key is already there");
        for (int i = 0; i < lines.Count; i++)
            Console.WriteLine("line {0}: {1}", lines[i].Key, lines[i].Val);

        var conf = new CloConfiguration(new Version(2, 3));
        conf.ProjectName = "Example";
        conf.Flux = 8000;
        conf.LMF = 0.87;
        var data = new CloOutData();
        data.CloConsumption = 180;
        data.YearData[0].Current = 525;
        conf.OutputData = new[] { data };

        var copy = (CloConfiguration)conf.DeepClone();
        // Only the copy changes: DeepClone gives the copy its own OutputData, so the source still
        // prints 525 mA.
        copy.OutputData[0].YearData[0].Current = 700;
        Console.WriteLine("copy: {0}, flux {1}, MF {2:0.000}, db {3}", copy.ProjectName, copy.Flux, copy.MF, copy.DbVersion);
        Console.WriteLine("year 1 current: source {0} mA, copy {1} mA", conf.OutputData[0].YearData[0].Current, copy.OutputData[0].YearData[0].Current);
    }
}
