// Stand-in base for the ActiveX components that can't be had here: it keeps the sinks that
// AxHostStandIn.ConnectionPointCookie connects, runs a job in the background and raises the job's
// events on the thread that started it, as an ActiveX control does.
namespace ActiveXStandIn
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.Threading;

    public abstract class StandInComponent
    {
        private readonly List<object> sinks = new List<object>();
        private SynchronizationContext caller;

        internal void Connect(object sink)
        {
            sinks.Add(sink);
        }

        internal void Disconnect(object sink)
        {
            sinks.Remove(sink);
        }

        protected void Start(ThreadStart job)
        {
            caller = SynchronizationContext.Current ?? new SynchronizationContext();
            new Thread(job) { IsBackground = true }.Start();
        }

        protected void Raise<TSink>(Action<TSink> call)
        {
            caller.Post(state =>
            {
                foreach (TSink sink in sinks.ToArray())
                {
                    call(sink);
                }
            }, null);
        }

        /// <summary>
        /// The program writes Windows paths; the tools run here take the local separator.
        /// </summary>
        protected static string LocalPath(string path)
        {
            return path.Replace('\\', '/');
        }

        /// <summary>
        /// Quotes one argument of a tool's command line.
        /// </summary>
        protected static string Quote(string argument)
        {
            return "\"" + argument.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
        }

        /// <summary>
        /// Runs a tool and hands each line it prints on the given stream (lines end at a carriage
        /// return or a line feed) to onLine, until it ends.
        /// </summary>
        protected static void RunTool(string file, string arguments, bool readErrors, Action<string> onLine)
        {
            var info = new ProcessStartInfo(file, arguments)
            {
                UseShellExecute = false,
                RedirectStandardOutput = !readErrors,
                RedirectStandardError = readErrors,
            };
            using (Process tool = Process.Start(info))
            {
                var output = readErrors ? tool.StandardError : tool.StandardOutput;
                var line = new System.Text.StringBuilder();
                int c;
                while ((c = output.Read()) != -1)
                {
                    if (c == '\r' || c == '\n')
                    {
                        onLine(line.ToString());
                        line.Clear();
                    }
                    else
                    {
                        line.Append((char)c);
                    }
                }
                tool.WaitForExit();
            }
        }
    }
}
