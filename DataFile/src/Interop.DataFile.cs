/*
 * Holds a COM object's connection point container and looks up one connection point by a fixed
 * interface ID. The constructor only stores the container, so Init must run before the connection
 * point or sink list is used.
 */
namespace DataFile
{
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    // Event provider class for interface _IBinEvents
    internal sealed partial class _IBinEvents_EventProvider : _IBinEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint pCP = null;
            Guid tmp = new Guid("{5BBE1360-6C94-46BC-BF55-035D89D27845}");
            // A failed lookup throws rather than returning null.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
            m_ConnectionPoint = (IConnectionPoint)pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        public _IBinEvents_EventProvider(Object RCWObj)
        {
            // Throws InvalidCastException if the object doesn't expose a connection point
            // container.
            m_ConnectionPointContainer = (IConnectionPointContainer)RCWObj;
        }

        public void Dispose()
        {
            // Calls Finalize through reflection, then suppresses the finalizer so it doesn't run
            // again at collection.
            GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
