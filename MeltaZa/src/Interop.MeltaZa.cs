/*
 * Declares the IDispatch event interface through which a COM component raises three callbacks,
 * plus one managed delegate per callback with the same parameter list. A sink implementing
 * _DLormemexOcxApiEvents is called by DispId through IDispatch, so the DispId numbers, not the
 * method order, decide which method runs. Each delegate mirrors one interface method so managed
 * code can pass the call on to event handlers.
 */
namespace MeltaZa {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The GUID must match the event interface in the component's type library, and
    /// InterfaceIsIDispatch makes calls arrive through IDispatch::Invoke rather than a vtable.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("91BFAA4B-F3E4-4301-9C21-21A7F786EEB3")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DLormemexOcxApiEvents {
        
        /// <summary>
        /// DispIds 1 to 3 identify the events, and renumbering them would send calls to the wrong
        /// method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnOrderRecv([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType);
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnErrorRecv([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType);
        
        /// <summary>
        /// All three arguments are BSTRs passed by reference, so a value a handler assigns is
        /// marshaled back to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnOrderRecv2([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvLoginId, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvOrderData);
    }
    
    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM export, and each must keep the same ref
    /// BSTR signature as its interface method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DLormemexOcxApiEvents_OnOrderRecvEventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DLormemexOcxApiEvents_OnErrorRecvEventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DLormemexOcxApiEvents_OnOrderRecv2EventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvType, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvLoginId, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string RecvOrderData);
}
