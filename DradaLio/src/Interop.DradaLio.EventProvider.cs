/*
 * Forwards calls that a COM object makes on its __btnpanel interface to managed handlers. The
 * event provider is built over that object, cast to a connection point container. On the first add
 * it looks up the connection point for __btnpanel and creates the sink list. Each add creates one
 * __btnpanel_SinkHelper holding a single delegate, advises it and keeps it with its cookie; the
 * sink forwards ButtonChange or Unplug calls to that delegate. Removes unadvise the first sink
 * whose delegate equals the handler, and Dispose or the finalizer unadvises whatever sinks remain,
 * with every change made while holding the lock on the provider.
 */
namespace DradaLio{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None exposes to COM only the implemented interface, __btnpanel, which is
    /// what the connection point calls.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    internal sealed class __btnpanel_SinkHelper : DradaLio.__btnpanel
    {
        /// <summary>
        /// Each sink has at most one of these two delegates set, by the add that created it; the
        /// other stays null, so that callback does nothing on this sink.
        /// </summary>
        public DradaLio.__btnpanel_UnplugEventHandler m_UnplugDelegate;
        public DradaLio.__btnpanel_ButtonChangeEventHandler m_ButtonChangeDelegate;
        /// <summary>
        /// Cookie handed out by Advise; Unadvise needs the same value to detach this sink.
        /// </summary>
        public int m_dwCookie;
        
        public void Unplug()
        {
            if (m_UnplugDelegate != null)
            {
                m_UnplugDelegate();
            }
        }
        
        /// <summary>
        /// Called by the COM object through the connection point; index and state are passed on
        /// unchanged.
        /// </summary>
        public void ButtonChange(short index, short state)
        {
            if (m_ButtonChangeDelegate != null)
            {
                m_ButtonChangeDelegate(index, state);
            }
        }
        
        internal __btnpanel_SinkHelper()
        {
            m_dwCookie = 0;
            m_UnplugDelegate = null;
            m_ButtonChangeDelegate = null;
        }
    }
    
    internal sealed partial class __btnpanel_EventProvider : DradaLio.__btnpanel_Event, System.IDisposable
    {
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs under the lock, on the first add or on the next add after the last sink was removed
        /// and both fields were cleared.
        /// </summary>
        private void Init() {
            System.Guid sourceInterfaceId = typeof(DradaLio.__btnpanel).GUID;
            m_ConnectionPointContainer.FindConnectionPoint(ref sourceInterfaceId, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public void add_Unplug(DradaLio.__btnpanel_UnplugEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // One sink per handler, so adding the same handler twice advises twice and it must
                // be removed twice.
                DradaLio.__btnpanel_SinkHelper sink = new DradaLio.__btnpanel_SinkHelper();
                // If Advise throws, the sink never reaches the list, so the list only holds
                // advised sinks.
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_UnplugDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_Unplug(DradaLio.__btnpanel_UnplugEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Count is read before removal and used below to tell whether the removed sink was
                // the last one.
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    DradaLio.__btnpanel_SinkHelper sink = (DradaLio.__btnpanel_SinkHelper)m_aEventSinkHelpers[i];
                    // Delegate Equals compares target and method, so a different delegate instance
                    // for the same method still matches; only the first match is removed.
                    if (sink.m_UnplugDelegate != null && sink.m_UnplugDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        // With count 3, removing one leaves 2 and the connection point is kept;
                        // with count 1 the list is now empty, so both fields are cleared and the
                        // next add calls Init again.
                        if (1 < count)
                        {
                            break;
                        }
                        else
                        {
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void add_ButtonChange(DradaLio.__btnpanel_ButtonChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                DradaLio.__btnpanel_SinkHelper sink = new DradaLio.__btnpanel_SinkHelper();
                // Same order as add_Unplug: register first, which records the cookie, then the delegate.
                m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
                sink.m_ButtonChangeDelegate = handler;
                m_aEventSinkHelpers.Add(sink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_ButtonChange(DradaLio.__btnpanel_ButtonChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0; i < count; i++)
                {
                    DradaLio.__btnpanel_SinkHelper sink = (DradaLio.__btnpanel_SinkHelper)m_aEventSinkHelpers[i];
                    // Sinks created for Unplug have a null ButtonChange delegate and are skipped
                    // here.
                    if (sink.m_ButtonChangeDelegate != null && sink.m_ButtonChangeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                        if (1 < count)
                        {
                            break;
                        }
                        else
                        {
                            // Same reset as remove_Unplug: the last sink is gone, so Init runs
                            // again on the next add.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The container must implement UCOMIConnectionPointContainer or the cast throws
        /// InvalidCastException; no connection point is looked up until the first add.
        /// </summary>
        public __btnpanel_EventProvider(object container) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)container;
        }
        
        public void Dispose()
        {
            // Runs the finalizer body through reflection so remaining sinks are unadvised now,
            // then SuppressFinalize keeps the garbage collector from running it again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
