/*
 * Turns a blocking wait on a process into an event. StartMonitor starts a background thread that
 * waits for the exit and then raises ProcessExitedEvent on that same thread, so a UI subscriber
 * has to move the work to its own thread, for example with UIInvoke.
 */
using System;
using System.Diagnostics;
using System.Threading;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.Utilities.Monitoring
{
    /// <summary>
    /// Watches a started process and raises ProcessExitedEvent, on a background thread, when it exits.
    /// </summary>
    public class ProcessExitMonitor
    {
        private readonly Process m_Process;

        public event EventHandler<ProcessExitedEventArgs> ProcessExitedEvent;

        public ProcessExitMonitor(Process process)
        {
            if (process == null) throw new ArgumentNullException("process");
            m_Process = process;
        }

        /// <summary>
        /// Each call starts another thread, so calling it twice raises the event twice.
        /// </summary>
        public void StartMonitor()
        {
            var thread = new Thread(() =>
            {
                m_Process.WaitForExit();
                // The event is read only after the exit, so handlers added after StartMonitor but
                // before the exit are still called.
                ProcessExitedEvent.SafeInvoke(this, new ProcessExitedEventArgs(m_Process));
            });
            // A background thread, so a process that is still running does not keep this program
            // alive at exit.
            thread.IsBackground = true;
            thread.Start();
        }
    }

    public class ProcessExitedEventArgs : EventArgs
    {
        public Process Process { get; private set; }

        public ProcessExitedEventArgs(Process process)
        {
            Process = process;
        }
    }
}
