// Start of the SQL Server stand-in (see TdsServer.cs) for a run by hand:
//   mono TdsServer.exe PORT DATAFOLDER [DATABASE SCRIPT.sql ...]
// runs each script on its database when that database is new, then answers on 127.0.0.1:PORT.
using System;
using System.IO;
using System.Threading;

namespace TdsStandIn
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            var server = new TdsServer(int.Parse(args[0]), args[1]);
            for (int i = 2; i + 1 < args.Length; i += 2)
                if (!File.Exists(Path.Combine(args[1], args[i].ToLowerInvariant() + ".db")))
                    server.RunScript(args[i], File.ReadAllText(args[i + 1]));
            server.Start();
            Console.WriteLine("SQL Server stand-in on 127.0.0.1:" + server.Port + ", data in " + Path.GetFullPath(args[1]));
            Thread.Sleep(Timeout.Infinite);
        }
    }
}
