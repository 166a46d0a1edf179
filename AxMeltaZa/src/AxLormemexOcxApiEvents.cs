/*
 * Carries events from the COM control into .NET code. The control calls a method on
 * AxLormemexOcxApiEventMulticaster, which wraps its ref string arguments in an event object and
 * passes that object to the parent AxLormemexOcxApi through the matching RaiseOnOn method.
 * Afterwards it copies the object's fields back into the ref arguments. The three delegate types
 * take a sender and one of these event objects.
 */
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Runtime.InteropServices;
namespace AxMeltaZa 
{
public class _DLormemexOcxApiEvents_OnOrderRecvEvent {
    /// <summary>
    /// Public and writable, so code receiving the event can change the value that goes back to the
    /// control.
    /// </summary>
    public string recvType;
    public _DLormemexOcxApiEvents_OnOrderRecvEvent (string recvType) {
        this.recvType = recvType;
    }
}

public class _DLormemexOcxApiEvents_OnErrorRecvEvent {
    public string recvType;
    public _DLormemexOcxApiEvents_OnErrorRecvEvent (string recvType) {
        this.recvType = recvType;
    }
}

public class _DLormemexOcxApiEvents_OnOrderRecv2Event {
    public string recvType;
    public string recvLoginId;
    public string recvOrderData;
    public _DLormemexOcxApiEvents_OnOrderRecv2Event (string recvType, string recvLoginId, string recvOrderData) {
        this.recvType = recvType;
        this.recvLoginId = recvLoginId;
        this.recvOrderData = recvOrderData;
    }
}

/// <summary>
/// ClassInterfaceType.None exposes no generated class interface to COM, so the control reaches this
/// sink only through the _DLormemexOcxApiEvents members it implements.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public class AxLormemexOcxApiEventMulticaster : MeltaZa._DLormemexOcxApiEvents
{
    /// <summary>
    /// Set once in the constructor and used by every callback, so a null parent makes each callback
    /// throw.
    /// </summary>
    AxLormemexOcxApi parent;
    public AxLormemexOcxApiEventMulticaster(AxLormemexOcxApi parent)
    {
        this.parent = parent;
    }

    public virtual void OnOrderRecv(ref string recvType)
	{
	    _DLormemexOcxApiEvents_OnOrderRecvEvent e_OnOrderRecv = new _DLormemexOcxApiEvents_OnOrderRecvEvent(recvType);
		this.parent.RaiseOnOnOrderRecv(this.parent, e_OnOrderRecv);
		// Copies the possibly changed value back, so the control sees it through the ref argument
		// once the call returns.
		recvType = e_OnOrderRecv.recvType;
	}
    public virtual void OnErrorRecv(ref string recvType)
    {
        _DLormemexOcxApiEvents_OnErrorRecvEvent e_OnErrorRecv = new _DLormemexOcxApiEvents_OnErrorRecvEvent(recvType);
        this.parent.RaiseOnOnErrorRecv(this.parent, e_OnErrorRecv);
        recvType = e_OnErrorRecv.recvType;
    }
    public virtual void OnOrderRecv2(ref string recvType, ref string recvLoginId, ref string recvOrderData)
    {
        _DLormemexOcxApiEvents_OnOrderRecv2Event e_OnOrderRecv2 = new _DLormemexOcxApiEvents_OnOrderRecv2Event(recvType, recvLoginId, recvOrderData);
        this.parent.RaiseOnOnOrderRecv2(this.parent, e_OnOrderRecv2);
        // Each field is written back even if unchanged, so the control gets the event object's
        // current values.
        recvType = e_OnOrderRecv2.recvType;
        recvLoginId = e_OnOrderRecv2.recvLoginId;
        recvOrderData = e_OnOrderRecv2.recvOrderData;
    }
}

public delegate void _DLormemexOcxApiEvents_OnOrderRecvEventHandler(object sender, _DLormemexOcxApiEvents_OnOrderRecvEvent e);
public delegate void _DLormemexOcxApiEvents_OnErrorRecvEventHandler(object sender, _DLormemexOcxApiEvents_OnErrorRecvEvent e);
public delegate void _DLormemexOcxApiEvents_OnOrderRecv2EventHandler(object sender, _DLormemexOcxApiEvents_OnOrderRecv2Event e);

} //end of root namespace
