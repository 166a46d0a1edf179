namespace MeltaZa
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's coclass interface: the dispatch interface and its events under one type, created as
    /// LormemexOcxApiClass.
    /// </summary>
    [ComImport]
    [Guid("7AB272AB-07E3-4659-B061-654D098F9D34")]
    [CoClass(typeof(LormemexOcxApiClass))]
    public interface LormemexOcxApi : _DLormemexOcxApi, _DLormemexOcxApiEvents_Event
    {
    }

    /// <summary>
    /// The control's events as .NET events; the provider joins each handler to the control's connection point.
    /// </summary>
    [ComEventInterface(typeof(_DLormemexOcxApiEvents), typeof(_DLormemexOcxApiEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DLormemexOcxApiEvents_Event
    {
        event _DLormemexOcxApiEvents_OnOrderRecvEventHandler OnOrderRecv;
        event _DLormemexOcxApiEvents_OnErrorRecvEventHandler OnErrorRecv;
        event _DLormemexOcxApiEvents_OnOrderRecv2EventHandler OnOrderRecv2;
    }

    internal sealed partial class _DLormemexOcxApiEvents_EventProvider
    {
        ~_DLormemexOcxApiEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still in the list and releases the connection point, under the same lock as
        /// add and remove.
        /// </summary>
        private void Cleanup()
        {
            bool lockTaken = false;
            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_aEventSinkHelpers != null)
                {
                    foreach (_DLormemexOcxApiEvents_SinkHelper sink in m_aEventSinkHelpers)
                    {
                        m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    m_aEventSinkHelpers = null;
                }
                if (m_ConnectionPoint != null)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                }
            }
            catch (Exception)
            {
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
}
