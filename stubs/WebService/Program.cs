// Stands in for the maker's version-check / product web service: starts WebServiceStandIn.
// Usage: mono WebService.exe [port (default 8731)] [data file (default WebServiceData.xml beside the exe)]
// Runs until Ctrl+C or until the process is ended (it does not read stdin).
using System;
using System.Globalization;
using System.IO;
using System.Threading;

namespace StandIns
{
    static class Program
    {
        static void Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0], CultureInfo.InvariantCulture) : 8731;
            string dataFile = args.Length > 1 ? args[1]
                : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebServiceData.xml");
            var service = new WebServiceStandIn();
            service.Start(port, dataFile);
            Console.WriteLine("Web service stand-in listening on http://127.0.0.1:{0}/ with {1}", port, Path.GetFullPath(dataFile));
            var stop = new ManualResetEvent(false);
            Console.CancelKeyPress += (s, e) => { e.Cancel = true; stop.Set(); };
            stop.WaitOne();
            service.Stop();
        }
    }
}
