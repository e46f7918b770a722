/*
 * Each GetLogger call returns a new logger that writes every entry as one timestamped line,
 * labelled with its Module.
 */
using System;
using System.Globalization;

namespace CALBETOR.Utilities.IO.Logging
{
    /// <summary>
    /// Hands out loggers that write to the process's trace listeners (System.Diagnostics.Trace).
    /// </summary>
    public class GenericLogDaemon
    {
        public static readonly GenericLogDaemon Default = new GenericLogDaemon();

        public ILogger GetLogger()
        {
            return new TraceLogger();
        }

        private class TraceLogger : ILogger
        {
            public string Module { get; set; }

            public void Trace(string format, params object[] args)
            {
                // The line is the local time in round-trip ("O") format, a space and the message,
                // and Module is passed as the trace category. The timestamp uses the invariant
                // culture and the message the current one.
                System.Diagnostics.Trace.WriteLine(string.Format(CultureInfo.InvariantCulture, "{0:O} {1}", DateTime.Now, string.Format(format, args)), Module);
            }
        }
    }
}
