// Stand-in for the controllers behind terminal servers (see Simulator.cs): the console program.
//   ControllerSim.exe [--events FILE] ADDRESS=UNIT:MODEL[,UNIT:MODEL...] ...
// e.g. ControllerSim.exe --events /tmp/events.txt 127.0.0.2=1:01,2:05 127.0.0.3=1:04
// Event lines (see Simulator.Inject) are read from standard input and from lines appended to FILE.
using System;
using System.IO;
using System.Threading;

namespace ControllerSim
{
    static class Program
    {
        static int Main(string[] args)
        {
            var sim = new Simulator(s => Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff ") + s));
            string eventsFile = null;
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    if (args[i] == "--events" && i + 1 < args.Length) eventsFile = args[++i];
                    else sim.Add(args[i]);
                }
                if (sim.Servers.Count == 0)
                {
                    Console.Error.WriteLine("usage: ControllerSim.exe [--events FILE] ADDRESS=UNIT:MODEL[,UNIT:MODEL...] ...");
                    return 2;
                }
                sim.Start();
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
                return 1;
            }

            if (eventsFile != null) new Thread(() => FollowFile(sim, eventsFile)) { IsBackground = true }.Start();

            string line;
            while ((line = Console.In.ReadLine()) != null)
            {
                string r = sim.Inject(line);
                if (r != "") Console.WriteLine(r);
            }
            // Without a console the program keeps serving until it is stopped.
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }

        /// <summary>Reads the lines appended to the file after start, like tail -f.</summary>
        static void FollowFile(Simulator sim, string path)
        {
            if (!File.Exists(path)) File.WriteAllText(path, "");
            using (var fs = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete))
            using (var reader = new StreamReader(fs))
            {
                fs.Seek(0, SeekOrigin.End);
                string pending = "";
                while (true)
                {
                    string chunk = reader.ReadToEnd();
                    if (chunk.Length == 0) { Thread.Sleep(200); continue; }
                    pending += chunk;
                    int nl;
                    while ((nl = pending.IndexOf('\n')) >= 0)
                    {
                        string r = sim.Inject(pending.Substring(0, nl).Trim());
                        pending = pending.Substring(nl + 1);
                        if (r != "") Console.WriteLine(r);
                    }
                }
            }
        }
    }
}
