/*
 * Bridges a COM object's outgoing event interface to .NET delegates. The provider takes the COM
 * object's connection-point container and, on the first subscription to any event, looks up the
 * connection point for the event interface. Each subscription gets its own sink helper, registered
 * with Advise; the helper keeps the returned cookie and forwards COM callbacks to the one delegate
 * it holds. All three events share one connection point and one sink list, both guarded by a lock
 * on the provider. Removing the last sink unadvises it, releases the connection point and resets
 * both fields, so a later subscription starts over.
 */
namespace MeltaZa
{
    using System.Runtime.InteropServices;
    using System;
    using System.Collections;
    using System.Threading;
    
    
    /// <summary>
    /// Sink object handed to the COM connection point; FHidden hides it in type libraries, and
    /// ClassInterfaceType.None exposes only the implemented event interface to COM, with no
    /// generated class interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DLormemexOcxApiEvents_SinkHelper : _DLormemexOcxApiEvents
    {
        
        /// <summary>
        /// The provider sets only one of these three delegates per helper, so each helper instance
        /// serves a single subscription to a single event.
        /// </summary>
        public _DLormemexOcxApiEvents_OnOrderRecvEventHandler m_OnOrderRecvDelegate;
        
        public _DLormemexOcxApiEvents_OnErrorRecvEventHandler m_OnErrorRecvDelegate;
        
        public _DLormemexOcxApiEvents_OnOrderRecv2EventHandler m_OnOrderRecv2Delegate;
        
        /// <summary>
        /// Cookie returned by Advise for this helper; the provider passes it to Unadvise to detach
        /// exactly this sink.
        /// </summary>
        public System.Int32 m_dwCookie;
        
        /// <summary>
        /// Called by the COM source; the string is passed by ref, so a handler that reassigns it
        /// changes the value seen by the caller. With no delegate set the call does nothing.
        /// </summary>
        public void OnOrderRecv(ref System.String a)
        {
            if ((m_OnOrderRecvDelegate != null))
            {
                m_OnOrderRecvDelegate(ref a);
                return;
            }
        }
        
        public void OnErrorRecv(ref System.String a)
        {
            if ((m_OnErrorRecvDelegate != null))
            {
                m_OnErrorRecvDelegate(ref a);
                return;
            }
        }
        
        /// <summary>
        /// Same forwarding as OnOrderRecv, but with three by-ref strings passed through to the
        /// handler in their original order.
        /// </summary>
        public void OnOrderRecv2(ref System.String a, ref System.String b, ref System.String c)
        {
            if ((m_OnOrderRecv2Delegate != null))
            {
                m_OnOrderRecv2Delegate(ref a, ref b, ref c);
                return;
            }
        }
        
        /// <summary>
        /// Internal so that only the provider creates helpers; it fills in the cookie and delegate
        /// after Advise succeeds.
        /// </summary>
        internal _DLormemexOcxApiEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnOrderRecvDelegate = null;
            m_OnErrorRecvDelegate = null;
            m_OnOrderRecv2Delegate = null;
        }
    }
    
    internal sealed partial class _DLormemexOcxApiEvents_EventProvider : _DLormemexOcxApiEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Set by the constructor and used by Init to find the connection point again after every
        /// full teardown.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sinks currently advised, across all three events; null before the first add and after
        /// the last sink is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means no sinks are advised; each add checks this and calls Init to re-acquire it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Must run under the provider lock; it replaces both the connection point and the sink
        /// list, so calling it while sinks exist would lose track of their cookies.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Interface identifier of the outgoing event interface, in the byte order the Guid
            // byte-array constructor expects.
            System.Guid g = new System.Guid(new System.Byte[] {
                        75,
                        170,
                        191,
                        145,
                        228,
                        243,
                        1,
                        67,
                        156,
                        33,
                        33,
                        167,
                        247,
                        134,
                        238,
                        179});
            // Asks the container for the connection point of that interface; the returned point is
            // where sinks are advised and unadvised.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            m_ConnectionPoint = pCP;
            // A fresh list pairs with the freshly acquired connection point.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each add creates and advises a separate sink, so subscribing the same delegate twice
        /// produces two sinks, two cookies and two callbacks per event.
        /// </summary>
        public event _DLormemexOcxApiEvents_OnOrderRecvEventHandler OnOrderRecv
        {
            add
            {
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    // Entering through the ref flag lets the finally block exit the monitor only
                    // if it was actually entered, even when Enter itself throws.
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    wrapper = new _DLormemexOcxApiEvents_SinkHelper();
                    cookie = 0;
                    // If Advise throws, the helper is never added to the list, so the list matches
                    // the set of sinks the connection point knows about.
                    m_ConnectionPoint.Advise(wrapper, out cookie);
                    wrapper.m_dwCookie = cookie;
                    wrapper.m_OnOrderRecvDelegate = value;
                    this.m_aEventSinkHelpers.Add(wrapper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                System.Int32 count;
                System.Int32 i;
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                bool lockTaken = false;
                try
                {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    // A null list means nothing is subscribed, so remove becomes a no-op; an
                    // unmatched delegate is likewise ignored.
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        count = this.m_aEventSinkHelpers.Count;
                        for (i = 0; (i < count); i = (i + 1))
                        {
                            wrapper = ((_DLormemexOcxApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Delegate equality compares target and method, and the loop stops at
                            // the first match, so one remove undoes exactly one add.
                            if (((wrapper.m_OnOrderRecvDelegate != null) 
                                        && (wrapper.m_OnOrderRecvDelegate.Equals(value) == true)))
                            {
                                // The helper is removed from the list before Unadvise, so if
                                // Unadvise throws the list no longer holds that helper.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(wrapper.m_dwCookie);
                                // count was read before RemoveAt, so 1 means the list is now
                                // empty. Example: one order handler and one error handler give
                                // count 2, and removing the order handler keeps the connection;
                                // removing the error handler next sees count 1 and tears it down.
                                if ((count == 1))
                                {
                                    // Releases the runtime callable wrapper's reference to the
                                    // connection point; nulling both fields makes the next add
                                    // call Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Same add/remove scheme as OnOrderRecv, storing the handler in the helper's error
        /// delegate; its sinks share the list and connection point with the other events.
        /// </summary>
        public event _DLormemexOcxApiEvents_OnErrorRecvEventHandler OnErrorRecv
        {
            add
            {
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    wrapper = new _DLormemexOcxApiEvents_SinkHelper();
                    cookie = 0;
                    m_ConnectionPoint.Advise(wrapper, out cookie);
                    wrapper.m_dwCookie = cookie;
                    wrapper.m_OnErrorRecvDelegate = value;
                    this.m_aEventSinkHelpers.Add(wrapper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                System.Int32 count;
                System.Int32 i;
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                bool lockTaken = false;
                try
                {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        count = this.m_aEventSinkHelpers.Count;
                        for (i = 0; (i < count); i = (i + 1))
                        {
                            wrapper = ((_DLormemexOcxApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((wrapper.m_OnErrorRecvDelegate != null) 
                                        && (wrapper.m_OnErrorRecvDelegate.Equals(value) == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(wrapper.m_dwCookie);
                                if ((count == 1))
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// Same scheme again for the three-argument callback; its removal can also trigger the
        /// shared teardown when its sink is the last of any event.
        /// </summary>
        public event _DLormemexOcxApiEvents_OnOrderRecv2EventHandler OnOrderRecv2
        {
            add
            {
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                int cookie;
                bool lockTaken = false;
                try
                {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    wrapper = new _DLormemexOcxApiEvents_SinkHelper();
                    cookie = 0;
                    m_ConnectionPoint.Advise(wrapper, out cookie);
                    wrapper.m_dwCookie = cookie;
                    wrapper.m_OnOrderRecv2Delegate = value;
                    this.m_aEventSinkHelpers.Add(wrapper);
                }
                finally
                {
                    if (lockTaken)
                    {
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
            remove
            {
                System.Int32 count;
                System.Int32 i;
                _DLormemexOcxApiEvents_SinkHelper wrapper;
                bool lockTaken = false;
                try
                {
                    System.Threading.Monitor.Enter(this, ref lockTaken);
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        count = this.m_aEventSinkHelpers.Count;
                        for (i = 0; (i < count); i = (i + 1))
                        {
                            wrapper = ((_DLormemexOcxApiEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((wrapper.m_OnOrderRecv2Delegate != null) 
                                        && (wrapper.m_OnOrderRecv2Delegate.Equals(value) == true)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(wrapper.m_dwCookie);
                                if ((count == 1))
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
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
                        System.Threading.Monitor.Exit(this);
                    }
                }
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if the object does not provide
        /// IConnectionPointContainer; no connection point is looked up until the first add.
        /// </summary>
        public _DLormemexOcxApiEvents_EventProvider(System.Object container)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs Cleanup, then tells the garbage collector not to call a finalizer for this object.
        /// </summary>
        public void Dispose()
        {
            Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
}
