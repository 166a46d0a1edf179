/*
 * Presents the broker's COM order control as a Windows Forms control. EndInit creates the COM
 * object by its ProgId and joins a multicaster to its three events. Each public method and the
 * ActiveReportType property passes its arguments unchanged to that object through the Ocx guard,
 * which throws while no object exists. The internal Raise methods re-raise an event to this
 * wrapper's own subscribers. The only shared state is the ocx field, which a successful EndInit
 * sets once and this code never clears.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxMeltaZa
{
/// <summary>
/// Windows Forms wrapper of the broker's order control. Mono's AxHost cannot host an ActiveX control, so the
/// wrapper is a plain Control that gets the control by its ProgId through VB's CreateObject once the designer
/// has initialised it, and joins the event multicaster to the control's events.
/// </summary>
public class AxLormemexOcxApi : Control, ISupportInitialize
{
    /// <summary>
    /// EndInit passes this to CreateObject. The class registered under it must implement
    /// MeltaZa.LormemexOcxApi, or the cast fails and the wrapper stays without a control.
    /// </summary>
    public const string ProgId = "LORMEMEXOCXAPI.LormemexOcxApiCtrl.1";

    /// <summary>
    /// Stays null until EndInit succeeds; the forwarding members read it only through Ocx.
    /// </summary>
    private MeltaZa.LormemexOcxApi ocx;
    private AxLormemexOcxApiEventMulticaster eventMulticaster;

    public event _DLormemexOcxApiEvents_OnOrderRecvEventHandler OnOrderRecv;
    public event _DLormemexOcxApiEvents_OnErrorRecvEventHandler OnErrorRecv;
    public event _DLormemexOcxApiEvents_OnOrderRecv2EventHandler OnOrderRecv2;

    /// <summary>The designer's persisted control state; a created control keeps its own state.</summary>
    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public AxHost.State OcxState { get; set; }

    /// <summary>
    /// Nothing is prepared here. The control is created only in EndInit, so members used between
    /// the two calls throw.
    /// </summary>
    public void BeginInit()
    {
    }

    public void EndInit()
    {
        // A second EndInit after a success returns here, so the three handlers are never joined
        // twice.
        if (ocx != null)
        {
            return;
        }
        try
        {
            // An empty server name asks CreateObject for a local instance. The cast is inside the
            // try, so a class that lacks the interface counts as a failed creation.
            ocx = (MeltaZa.LormemexOcxApi)Microsoft.VisualBasic.Interaction.CreateObject(ProgId, "");
        }
        catch (Exception)
        {
            // Any failure leaves ocx null with nothing subscribed. A later EndInit tries again,
            // and until then every member throws from Ocx.
            ocx = null;
            return;
        }
        eventMulticaster = new AxLormemexOcxApiEventMulticaster(this);
        // LormemexOcxApi derives from _DLormemexOcxApiEvents_Event, so the reference converts
        // without a cast. Adding handlers through it makes the event provider advise the control's
        // connection point.
        MeltaZa._DLormemexOcxApiEvents_Event events = ocx;
        events.OnOrderRecv += new MeltaZa._DLormemexOcxApiEvents_OnOrderRecvEventHandler(eventMulticaster.OnOrderRecv);
        events.OnErrorRecv += new MeltaZa._DLormemexOcxApiEvents_OnErrorRecvEventHandler(eventMulticaster.OnErrorRecv);
        events.OnOrderRecv2 += new MeltaZa._DLormemexOcxApiEvents_OnOrderRecv2EventHandler(eventMulticaster.OnOrderRecv2);
    }

    /// <summary>
    /// Returns the control, or throws InvalidActiveXStateException naming the member and its access
    /// kind. The one-argument overload reports MethodInvoke.
    /// </summary>
    private MeltaZa.LormemexOcxApi Ocx(string member, AxHost.ActiveXInvokeKind kind)
    {
        if (ocx == null)
        {
            throw new AxHost.InvalidActiveXStateException(member, kind);
        }
        return ocx;
    }

    private MeltaZa.LormemexOcxApi Ocx(string member)
    {
        return Ocx(member, AxHost.ActiveXInvokeKind.MethodInvoke);
    }

    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public int ActiveReportType
    {
        get { return Ocx("ActiveReportType", AxHost.ActiveXInvokeKind.PropertyGet).ActiveReportType; }
        set { Ocx("ActiveReportType", AxHost.ActiveXInvokeKind.PropertySet).ActiveReportType = value; }
    }

    /// <summary>
    /// Each method returns the control's reply string as is; this wrapper neither parses nor checks
    /// it.
    /// </summary>
    public virtual string Login(string login_id, string login_pass, string login_type) { return Ocx("Login").Login(login_id, login_pass, login_type); }
    public virtual string Logout() { return Ocx("Logout").Logout(); }
    public virtual string AddUserInfo(string idno, string password, string capath) { return Ocx("AddUserInfo").AddUserInfo(idno, password, capath); }
    public virtual string ShowAccountList() { return Ocx("ShowAccountList").ShowAccountList(); }
    public virtual string FutureOrder(string firm, string actno, string order_string) { return Ocx("FutureOrder").FutureOrder(firm, actno, order_string); }
    public virtual string OptionOrder(string firm, string actno, string order_string) { return Ocx("OptionOrder").OptionOrder(firm, actno, order_string); }
    public virtual string FFutureOrder(string firm, string actno, string order_string) { return Ocx("FFutureOrder").FFutureOrder(firm, actno, order_string); }
    public virtual string FutureQuery(string firm, string actno) { return Ocx("FutureQuery").FutureQuery(firm, actno); }
    public virtual string OptionQuery(string firm, string actno) { return Ocx("OptionQuery").OptionQuery(firm, actno); }
    public virtual string FutureDealQuery(string firm, string actno) { return Ocx("FutureDealQuery").FutureDealQuery(firm, actno); }
    public virtual string OptionDealQuery(string firm, string actno) { return Ocx("OptionDealQuery").OptionDealQuery(firm, actno); }
    public virtual string FFutureQuery(string firm, string actno) { return Ocx("FFutureQuery").FFutureQuery(firm, actno); }
    public virtual string FFutureDealQuery(string firm, string actno) { return Ocx("FFutureDealQuery").FFutureDealQuery(firm, actno); }
    public virtual bool isLogin() { return Ocx("isLogin").isLogin(); }
    public virtual string isConnect() { return Ocx("isConnect").isConnect(); }

    /// <summary>
    /// Passes the sender and the event object to OnOrderRecv as given, and does nothing when no
    /// handler is attached. The other two Raise methods work the same way.
    /// </summary>
    internal void RaiseOnOnOrderRecv(object sender, _DLormemexOcxApiEvents_OnOrderRecvEvent e)
    {
        if (OnOrderRecv != null)
        {
            OnOrderRecv(sender, e);
        }
    }

    internal void RaiseOnOnErrorRecv(object sender, _DLormemexOcxApiEvents_OnErrorRecvEvent e)
    {
        if (OnErrorRecv != null)
        {
            OnErrorRecv(sender, e);
        }
    }

    internal void RaiseOnOnOrderRecv2(object sender, _DLormemexOcxApiEvents_OnOrderRecv2Event e)
    {
        if (OnOrderRecv2 != null)
        {
            OnOrderRecv2(sender, e);
        }
    }
}
}
