// Stand-in for the console's remote worker (SOLMERENWorker.exe), which is not to be had: the
// program that the console embeds (as SysaTec.SOLMERENWorker.exe and .exe.config), writes to a
// client's Library folder and installs there as a service to run the agent's setup batch. Started
// by the service manager, it runs its command line (the batch and its arguments) through cmd.exe
// and stops when that ends.
using System;
using System.Diagnostics;
using System.ServiceProcess;

namespace SOLMERENWorker
{
    public class Worker : ServiceBase
    {
        public static void Main()
        {
            Run(new Worker { ServiceName = "SOLMERENWorker" });
        }

        /// <summary>
        /// The command line after the program's own path; the console triples the quotes of each
        /// argument so that they survive the service's command line.
        /// </summary>
        private static string Command()
        {
            string Line = Environment.CommandLine.Trim();
            int Start = Line.StartsWith("\"") ? Line.IndexOf('"', 1) + 1 : Line.IndexOf(' ') + 1;
            return Line.Substring(Start).Trim().Replace("\"\"\"", "\"");
        }

        protected override void OnStart(string[] args)
        {
            var Run_Command = Process.Start(new ProcessStartInfo("cmd.exe", "/c \"" + Command() + "\"") { UseShellExecute = false, CreateNoWindow = true });
            Run_Command.EnableRaisingEvents = true;
            Run_Command.Exited += (sender, e) => Stop();
        }
    }
}
