/*
 * Bridges COM connection-point events to .NET delegates for two event interfaces. Each provider
 * casts the object it is given to IConnectionPointContainer in its constructor. The spectral
 * provider looks up its connection point lazily, on the first subscription, by a fixed interface
 * GUID. Every add accessor there creates a sink helper, registers it through Advise, stores the
 * returned cookie and the handler on it, and appends it to one list shared by all eight events.
 * Every remove finds the first helper holding an equal delegate, unregisters it by cookie and
 * drops it. Removing the last helper releases the connection point and clears both fields, and all
 * of this runs under a monitor lock on the provider instance.
 */
namespace FD400
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Wraps a connection point container for the parameters event interface. It declares no event
    /// accessors, so its helper list and connection point stay null unless Init runs.
    /// </summary>
    internal sealed class _IParametersEvents_EventProvider : global::FD400._IParametersEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Assigned once by the constructor; Init asks it for the connection point.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Meant to hold one sink helper per subscription; null until Init creates it.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null until Init stores the connection point returned by the container.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the GUID below and then creates an empty helper list.
        /// The list is created only after FindConnectionPoint returns, so if that call throws, both
        /// fields keep their previous values.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // The outgoing interface's identifier, built from its sixteen raw bytes;
            // FindConnectionPoint matches on this value.
            global::System.Guid g = new global::System.Guid(new byte[] { 108, 99, 204, 127, 193, 159, 204, 64, 182, 244, 66, 145, 251, 63, 248, 30 });

            // The result arrives through the out parameter; pCP is initialised to null so it has a
            // defined value before the call.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        /// <summary>
        /// Only casts and stores the container; no connection point lookup happens here. An object
        /// that does not implement IConnectionPointContainer makes the cast throw
        /// InvalidCastException.
        /// </summary>
        public _IParametersEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Calls GC.SuppressFinalize and does nothing else with the container, connection point or
        /// helper list.
        /// </summary>
        public void Dispose()
        {
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Exposes eight events for the spectral event interface over one connection point. Because
    /// every event adds its helpers to the same list, the connection point stays held as long as at
    /// least one handler of any of these events is attached.
    /// </summary>
    internal sealed class _ISpectralEvents_EventProvider : global::FD400._ISpectralEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Assigned once by the constructor; each call to Init asks it for the connection point
        /// again.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Shared by all eight events. Each add sets only its own event's delegate field on the
        /// helper it creates, so a remove loop walks helpers of every event and picks the one whose
        /// field for its own event equals the handler.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null before the first add and again after the last helper is removed; every add accessor
        /// tests it to decide whether Init must run first.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Same lookup as in the parameters provider, with this interface's GUID. It is called only
        /// from the add accessors while the lock is held, so two threads cannot both create a list.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Identifier of the spectral outgoing interface, given as sixteen raw bytes.
            global::System.Guid g = new global::System.Guid(new byte[] { 146, 124, 13, 121, 52, 194, 78, 69, 188, 162, 102, 78, 232, 101, 201, 154 });

            // If this call throws, m_ConnectionPoint is still null afterwards, so the next add
            // tries the lookup again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            // A new empty list is created on each Init. Init runs only when m_ConnectionPoint is
            // null, and that is set back to null only together with the list.
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        /// <summary>
        /// Each handler added here gets its own COM sink registration rather than being combined
        /// into one multicast delegate.
        /// </summary>
        public event global::FD400._ISpectralEvents_SpectralReadyEventHandler SpectralReady
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    // The lockTaken overload lets the finally block call Exit only if the lock was
                    // really acquired, even if Enter is interrupted by an exception.
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Lazy setup: the first handler of any event triggers the lookup, and later
                    // adds reuse the same connection point.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    // A new helper is made for each subscription, so adding the same handler twice
                    // yields two helpers with two cookies.
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // Advise registers the helper as a sink and returns a cookie that identifies
                    // this registration. If Advise throws, the helper is never listed and the lock
                    // is still released by the finally block.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    // The cookie is kept on the helper because the remove accessor must hand
                    // exactly this value to Unadvise.
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_SpectralReadyDelegate = value;
                    // The helper is appended only after Advise succeeds, so the list holds
                    // registrations that were actually made.
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            // Removes at most one subscription. Nothing changes if no handler was ever added (the
            // list is still null) or if no helper's SpectralReady field equals value.
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        // count is read once before the loop. This is sound because the loop exits
                        // right after RemoveAt, so it never reads the shifted indices.
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Delegates compare equal when they have the same method and
                                // target. If one handler was added twice, one remove detaches only
                                // the first of its helpers, and a second remove detaches the
                                // other.
                                if (((sinkHelper.m_SpectralReadyDelegate != null) && sinkHelper.m_SpectralReadyDelegate.Equals(value)))
                                {
                                    // The helper leaves the list before Unadvise. If Unadvise
                                    // throws, the helper stays unlisted, and the lock is still
                                    // released.
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // count is the size before RemoveAt. Example: with one
                                    // SpectralReady and one RawReady helper, count is 2. Removing
                                    // SpectralReady leaves one helper and breaks here, keeping the
                                    // connection point for RawReady.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // Reached only when count was 1, so the list is now empty. The
                                    // connection point's runtime reference is released and both
                                    // fields are nulled, so the next add goes through Init and
                                    // gets a fresh list.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same add and remove pattern as SpectralReady, except the handler is stored in and
        /// matched against the helper's SaveComplete field.
        /// </summary>
        public event global::FD400._ISpectralEvents_SaveCompleteEventHandler SaveComplete
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Runs Init when SaveComplete is the first event subscribed, or the first one
                    // after every handler was removed.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // Registers a new sink for this handler; the cookie written below is what
                    // later identifies it to Unadvise.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_SaveCompleteDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // A null list means no Init has happened since construction or since the last
                    // helper was removed, so there is nothing to unregister.
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Helpers created for other events fail this test and are stepped
                                // over by the index increment below.
                                if (((sinkHelper.m_SaveCompleteDelegate != null) && sinkHelper.m_SaveCompleteDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Example: one SaveComplete and two StatusReady helpers give
                                    // count 3. Removing SaveComplete breaks here with two helpers
                                    // still registered.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // Runs only when the removed helper was the last one of any
                                    // event; after this, m_ConnectionPoint is null until the next
                                    // add.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's RawReady field; it shares the list and
        /// connection point with the other seven events.
        /// </summary>
        public event global::FD400._ISpectralEvents_RawReadyEventHandler RawReady
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // A connection point released by an earlier remove is looked up again here,
                    // because the remove that emptied the list nulled this field.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The delegate is set after Advise returns, so the helper carries its handler
                    // only once it is registered.
                    sinkHelper.m_RawReadyDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        // Example: three RawReady helpers give count 3. Removing the second one
                        // matches at index 1, removes it and breaks, leaving two.
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Only the first equal delegate in list order is removed, even if
                                // later helpers hold the same handler.
                                if (((sinkHelper.m_RawReadyDelegate != null) && sinkHelper.m_RawReadyDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // No release happens here because other subscriptions still
                                    // use this connection point.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // The release is paired with nulling the field, so no later
                                    // Unadvise uses the released reference.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's RawReflReady field.
        /// </summary>
        public event global::FD400._ISpectralEvents_RawReflReadyEventHandler RawReflReady
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Because this test and Init run under the same lock, two threads adding
                    // handlers at once still trigger only one lookup.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // Each Advise yields its own cookie, so helpers of different events are
                    // unregistered independently.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_RawReflReadyDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // The lock is taken before this check, so a concurrent add cannot recreate the
                    // list between the test and the loop.
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Matching uses Equals on the stored delegate, so a handler that
                                // was never added here matches no helper and the call changes
                                // nothing.
                                if (((sinkHelper.m_RawReflReadyDelegate != null) && sinkHelper.m_RawReflReadyDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Example: if this is the only RawReflReady helper but a
                                    // RawReady helper also exists, count is 2, so the break keeps
                                    // the connection point.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's RawConfigReady field.
        /// </summary>
        public event global::FD400._ISpectralEvents_RawConfigReadyEventHandler RawConfigReady
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // If Advise throws, the new helper is discarded, but a connection point just
                    // found by Init stays stored for later adds.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The helper holds this handler in its RawConfigReady field; this provider
                    // never sets a second delegate field on the same helper.
                    sinkHelper.m_RawConfigReadyDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        // An empty but non-null list is possible only if an add failed after Init
                        // created it; the zero test skips the loop in that case.
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // The null check guards Equals for helpers whose RawConfigReady
                                // field is unset.
                                if (((sinkHelper.m_RawConfigReadyDelegate != null) && sinkHelper.m_RawConfigReadyDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // The cookie stored at add time tells the connection point
                                    // which registration to drop.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // Example: the single remaining helper, count 1, is removed,
                                    // so the connection point is released and the next add calls
                                    // Init.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's OnSaveFile field.
        /// </summary>
        public event global::FD400._ISpectralEvents_OnSaveFileEventHandler OnSaveFile
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // The lock makes this check and any Init call atomic with respect to the other
                    // accessors of this provider.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // Each subscription becomes one COM registration, so n OnSaveFile handlers
                    // mean n separate sinks.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnSaveFileDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Helpers are scanned from index 0 upward, so the earliest
                                // matching registration is removed first.
                                if (((sinkHelper.m_OnSaveFileDelegate != null) && sinkHelper.m_OnSaveFileDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // The break right after RemoveAt keeps the loop from reading
                                    // past the item that shifted into this index.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // Reached only if this OnSaveFile helper was the sole
                                    // registration of any event.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's StatusReady field.
        /// </summary>
        public event global::FD400._ISpectralEvents_StatusReadyEventHandler StatusReady
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Init runs only while this field is null; once a connection point is stored,
                    // later adds skip the lookup.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // The lock is held across Advise, so other add and remove calls on this
                    // provider wait until the registration completes.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_StatusReadyDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        // Example: with no helpers left but a non-null list, count is 0 and the
                        // method returns without unregistering anything.
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // A StatusReady handler added several times needs as many remove
                                // calls, because each call detaches one helper.
                                if (((sinkHelper.m_StatusReadyDelegate != null) && sinkHelper.m_StatusReadyDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Unadvise runs after the list update and before any release
                                    // of the connection point that it calls through.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // The list is nulled together with the connection point, so
                                    // the remove accessors keep finding nothing to do until an add
                                    // calls Init.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the helper's SaveEvent field.
        /// </summary>
        public event global::FD400._ISpectralEvents_SaveEventEventHandler SaveEvent
        {
            add
            {
                global::FD400._ISpectralEvents_SinkHelper sinkHelper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // A release by any event's remove accessor can land here, since all eight
                    // events share this field.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    sinkHelper = new global::FD400._ISpectralEvents_SinkHelper();
                    cookie = 0;
                    // The helper is handed to the connection point as the sink object for this
                    // registration.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_SaveEventDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                bool lockTaken = false;
                try
                {
                    global::System.Threading.Monitor.Enter(this, ref lockTaken);
                    // Without this check, a remove before any add would dereference a null list.
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if ((0 < count))
                        {
                            do
                            {
                                global::FD400._ISpectralEvents_SinkHelper sinkHelper = ((global::FD400._ISpectralEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Helpers whose SaveEvent field is unset are skipped by the null
                                // test, and Equals is never called on them.
                                if (((sinkHelper.m_SaveEventDelegate != null) && sinkHelper.m_SaveEventDelegate.Equals(value)))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // Example: two SaveEvent helpers give count 2, so removing
                                    // either breaks here with one still registered.
                                    if ((count > 1))
                                    {
                                        break;
                                    }
                                    // Only the last remaining registration of any event reaches
                                    // this release.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }
                }
                finally
                {
                    if (lockTaken)
                    {
                        global::System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }

        /// <summary>
        /// Only casts and stores the container. The connection point is looked up later, by the
        /// first add of any event.
        /// </summary>
        public _ISpectralEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Calls GC.SuppressFinalize only. Registered sinks stay advised until each handler is
        /// removed through its event's remove accessor.
        /// </summary>
        public void Dispose()
        {
            global::System.GC.SuppressFinalize(this);
        }
    }
}
