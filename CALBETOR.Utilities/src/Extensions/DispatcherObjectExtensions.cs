using System;
using System.Windows.Threading;

namespace CALBETOR.Utilities.Extensions
{
    /// <summary>
    /// Runs work on the thread that owns a WPF object (a window or control). The (priority, delegate)
    /// overloads are used because Mono's WindowsBase has those too.
    /// </summary>
    public static class DispatcherObjectExtensions
    {
        /// <summary>
        /// Runs the action on the owner's thread and waits for it; on that thread it runs at once.
        /// </summary>
        public static void UIInvoke(this DispatcherObject owner, Action action)
        {
            if (owner.Dispatcher.CheckAccess())
                action();
            else
                owner.Dispatcher.Invoke(DispatcherPriority.Send, action);
        }

        /// <summary>
        /// Queues the action on the owner's thread and returns without waiting.
        /// </summary>
        public static DispatcherOperation UIBeginInvoke(this DispatcherObject owner, Action action, DispatcherPriority priority = DispatcherPriority.Normal)
        {
            return owner.Dispatcher.BeginInvoke(priority, action);
        }
    }
}
