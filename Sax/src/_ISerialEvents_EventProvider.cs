/*
 * Connects a COM connection point to the .NET DataReady event. Each added handler gets its own
 * sink helper, which is advised on the connection point, and the returned cookie is kept so that
 * removal can unadvise it. The connection point is looked up on the first add and released when
 * the last sink is removed. Add and remove both lock on the instance while they share the sink
 * list.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;


namespace Sax
{
    internal sealed partial class _ISerialEvents_EventProvider : _ISerialEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;


        private void Init()
        {
            IConnectionPoint tmpConnectionPoint = null;
            Guid tmpIID = new Guid(0x20EC85B5, 0x20EC, 0x43F8, 0x8A, 0x3E, 0x96, 0x14, 0x43, 0x2D, 0xD2, 0x87);

            // Runs only while no connection point is held, so this also starts a fresh, empty sink
            // list.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            m_ConnectionPoint = tmpConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }


        public event _ISerialEvents_DataReadyEventHandler DataReady
        {
        add
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ISerialEvents_SinkHelper eventSinkHelper = new _ISerialEvents_SinkHelper();
                int cookie = new int();
                // Advise returns a cookie for this one subscription, and remove passes it back to
                // Unadvise.
                m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
                eventSinkHelper.m_dwCookie = cookie;
                eventSinkHelper.m_DataReadyDelegate = value;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }

        remove
        {
            bool lockTaken = false;
            try
            {
                Monitor.Enter(this, ref lockTaken);
                // The list is null before the first add and after the last remove, so removing a
                // handler then does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    int index;
                    for (index = 0; index < count; ++index)
                    {
                        _ISerialEvents_SinkHelper eventSinkHelper = (_ISerialEvents_SinkHelper)(m_aEventSinkHelpers[index]);
                        // Matches by delegate equality and removes only the first match, so a
                        // handler added twice must be removed twice.
                        if ((eventSinkHelper.m_DataReadyDelegate != null) && (eventSinkHelper.m_DataReadyDelegate.Equals(value)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The count was read before RemoveAt, so a value of 1 means the list
                            // is now empty; the next add will call Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    Monitor.Exit(this);
                }
            }
        }
        }


        public _ISerialEvents_EventProvider(object ConnectionPointContainer)
        {
            // The cast throws if the object does not implement IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer)ConnectionPointContainer;
        }

        public void Dispose() 
        {
            // Invokes Finalize through reflection, then suppresses the finalizer so it does not
            // run a second time.
            GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null); 
            GC.SuppressFinalize(this); 
        }
    }
}
