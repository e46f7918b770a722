using System;

namespace CALBETOR.Utilities.Extensions
{
    /// <summary>
    /// Raises an event only when it has subscribers.
    /// </summary>
    public static class EventHandlerExtensions
    {
        public static void SafeInvoke(this EventHandler handler, object sender, EventArgs e)
        {
            if (handler != null) handler(sender, e);
        }

        public static void SafeInvoke<T>(this EventHandler<T> handler, object sender, T e)
        {
            if (handler != null) handler(sender, e);
        }
    }
}
