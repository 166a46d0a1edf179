/*
 * Declares the late-bound dispatch interface through which managed code drives an ActiveX control.
 * Every member is reached by its DispId through IDispatch rather than by a vtable slot. Nearly
 * every method takes and returns BSTR-marshaled strings, so quantities, dates, prices and packed
 * order records all travel as text that the caller formats and parses. The methods form parallel
 * Future, Option and FFuture families for placing, changing, deleting, batching and querying.
 * Alongside them sit session calls (InitAPIOrder, Login, Logout, isLogin, isConnect), lookup
 * queries keyed by exhno and comno, GetColumnName, and the standard AboutBox entry.
 */
namespace MeltaZa {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport means the runtime never constructs this type itself; an existing control object is
    /// cast to it, and the Guid must match what the control exposes for that cast to succeed.
    /// InterfaceIsIDispatch routes every call through IDispatch::Invoke using the DispId on each
    /// member. Editing a DispId therefore makes a call land on a different member or fail at run
    /// time, with nothing flagged at compile time, while reordering the declarations changes
    /// nothing. FHidden only hides the interface from type-library browsers.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("7AB272AB-07E3-4659-B061-654D098F9D34")]
    public interface _DLormemexOcxApi {
        
        /// <summary>
        /// Which report kind the control pushes through OnOrderRecv2.
        /// </summary>
        [DispId(1)]
        int ActiveReportType { [DispId(1)] get; [DispId(1)] set; }
        
        /// <summary>
        /// Takes no input and returns its outcome only as text, so the caller has to inspect the
        /// returned string to learn whether initialisation took effect.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string InitAPIOrder();
        
        /// <summary>
        /// All three arguments cross as BSTRs, including login_type, so the values it accepts are
        /// set by the control and not by any enum or constant in this interface.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Login([MarshalAs(UnmanagedType.BStr)] string login_id, [MarshalAs(UnmanagedType.BStr)] string login_pass, [MarshalAs(UnmanagedType.BStr)] string login_type);
        
        /// <summary>
        /// Takes no account or session argument and reports its result as a string; isLogin, which
        /// returns a real bool, is the member to read when a yes/no state is needed.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Logout();
        
        /// <summary>
        /// capath is an ordinary string; any path it names is resolved on the control's side, in
        /// whatever working directory that process has.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string AddUserInfo([MarshalAs(UnmanagedType.BStr)] string idno, [MarshalAs(UnmanagedType.BStr)] string password, [MarshalAs(UnmanagedType.BStr)] string capath);
        
        /// <summary>
        /// ShowServerIp, ShowApiVersion and ShowAccountList take no arguments and return plain
        /// text, which leaves all parsing to the caller.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ShowServerIp();
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ShowApiVersion();
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ShowAccountList();
        
        /// <summary>
        /// Uses the firm and actno pair that most account-level calls below also take, plus an idno
        /// string.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CustomerInfoQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string idno);
        
        /// <summary>
        /// Takes no arguments; whatever PubmsgQuery reports comes back as a single string.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string PubmsgQuery();
        
        /// <summary>
        /// Takes no arguments and, like the rest, returns a string rather than a success flag.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TerminatePushClientExe();
        
        /// <summary>
        /// The whole order is a single order_string, so its field layout and separators are fixed
        /// by the control and not checked here; a malformed string still compiles and is only
        /// rejected, if at all, through the returned text.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string order_string);
        
        /// <summary>
        /// Same firm, actno and packed-string shape as FutureOrder, but dispatched under its own
        /// DispId, so the two are not interchangeable even though their signatures match.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string order_string);
        
        /// <summary>
        /// The delete request is packed into delete_string in the same way orders are packed into
        /// order_string.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureDeleteOrder([MarshalAs(UnmanagedType.BStr)] string firm, 
                                 [MarshalAs(UnmanagedType.BStr)] string actno, 
                                 [MarshalAs(UnmanagedType.BStr)] string delete_string);
        
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionDeleteOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string delete_string);
        
        /// <summary>
        /// change_string is kept apart from the price change handled by FutureChgPriceOrder, which
        /// has its own DispId and its own chgprice_string argument.
        /// </summary>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureChangeOrder([MarshalAs(UnmanagedType.BStr)] string firm, 
                                 [MarshalAs(UnmanagedType.BStr)] string actno, 
                                 [MarshalAs(UnmanagedType.BStr)] string change_string);
        
        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionChangeOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string change_string);
        
        /// <summary>
        /// FutureQuery, OptionQuery and the two deal queries that follow take only firm and actno
        /// and return their rows as one string.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        [DispId(22)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        [DispId(23)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureDealQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        [DispId(24)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionDealQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// Takes no firm or actno and no other argument, so it cannot be narrowed to one account
        /// through this signature.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureGetOrderRecv();
        
        [DispId(26)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionGetOrderRecv();
        
        /// <summary>
        /// Unlike FutureOrder it has no firm or actno parameters; everything for the batch travels
        /// inside batchorderdata.
        /// </summary>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureBatchOrder([MarshalAs(UnmanagedType.BStr)] string batchorderdata);
        
        [DispId(28)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionBatchOrder([MarshalAs(UnmanagedType.BStr)] string batchorderdata);
        
        /// <summary>
        /// Same firm and actno signature as FutureQuery, but dispatched under a separate DispId.
        /// </summary>
        [DispId(29)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureUnoffsetQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        [DispId(30)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionUnoffsetQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// currency is free text, so the accepted codes are whatever the control recognises.
        /// </summary>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureMarginQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string currency);
        
        /// <summary>
        /// Nine positional strings where two trddt and ordno pairs sit side by side; because every
        /// parameter is a string, swapping trddt1 with trddt2 or qty with ordno2 still compiles and
        /// silently sends the wrong value.
        /// </summary>
        [DispId(32)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureCopt([MarshalAs(UnmanagedType.BStr)] string firm, 
                          [MarshalAs(UnmanagedType.BStr)] string actno, 
                          [MarshalAs(UnmanagedType.BStr)] string trddt1, 
                          [MarshalAs(UnmanagedType.BStr)] string ordno1, 
                          [MarshalAs(UnmanagedType.BStr)] string trddt2, 
                          [MarshalAs(UnmanagedType.BStr)] string ordno2, 
                          [MarshalAs(UnmanagedType.BStr)] string qty, 
                          [MarshalAs(UnmanagedType.BStr)] string comno, 
                          [MarshalAs(UnmanagedType.BStr)] string comym);
        
        /// <summary>
        /// Extends the FutureCopt argument list with stkprc and cp, appended at the end, so the
        /// first nine positions line up with FutureCopt.
        /// </summary>
        [DispId(33)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionCopt([MarshalAs(UnmanagedType.BStr)] string firm, 
                          [MarshalAs(UnmanagedType.BStr)] string actno, 
                          [MarshalAs(UnmanagedType.BStr)] string trddt1, 
                          [MarshalAs(UnmanagedType.BStr)] string ordno1, 
                          [MarshalAs(UnmanagedType.BStr)] string trddt2, 
                          [MarshalAs(UnmanagedType.BStr)] string ordno2, 
                          [MarshalAs(UnmanagedType.BStr)] string qty, 
                          [MarshalAs(UnmanagedType.BStr)] string comno, 
                          [MarshalAs(UnmanagedType.BStr)] string comym, 
                          [MarshalAs(UnmanagedType.BStr)] string stkprc, 
                          [MarshalAs(UnmanagedType.BStr)] string cp);
        
        /// <summary>
        /// type comes first here, ahead of firm and actno, unlike every other account call; a
        /// single trddt covers both ordno1 and ordno2.
        /// </summary>
        [DispId(34)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureSlipt([MarshalAs(UnmanagedType.BStr)] string type, 
                           [MarshalAs(UnmanagedType.BStr)] string firm, 
                           [MarshalAs(UnmanagedType.BStr)] string actno, 
                           [MarshalAs(UnmanagedType.BStr)] string trddt, 
                           [MarshalAs(UnmanagedType.BStr)] string ordno1, 
                           [MarshalAs(UnmanagedType.BStr)] string ordno2, 
                           [MarshalAs(UnmanagedType.BStr)] string qty);
        
        /// <summary>
        /// Takes no arguments; its result is the starting point for the exhno-keyed lookups below.
        /// </summary>
        [DispId(35)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureExchangeQuery();
        
        /// <summary>
        /// Takes only exhno, the same key FutureYmQuery takes as its first argument.
        /// </summary>
        [DispId(36)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureCommodityQuery([MarshalAs(UnmanagedType.BStr)] string exhno);
        
        [DispId(37)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionCommodityQuery([MarshalAs(UnmanagedType.BStr)] string exhno);
        
        /// <summary>
        /// Needs both exhno and comno; comno is the same parameter name FutureCopt and OptionCopt
        /// use.
        /// </summary>
        [DispId(38)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureYmQuery([MarshalAs(UnmanagedType.BStr)] string exhno, [MarshalAs(UnmanagedType.BStr)] string comno);
        
        /// <summary>
        /// Mirrors FutureYmQuery's exhno and comno arguments under the option DispId.
        /// </summary>
        [DispId(39)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionYmQuery([MarshalAs(UnmanagedType.BStr)] string exhno, [MarshalAs(UnmanagedType.BStr)] string comno);
        
        /// <summary>
        /// The FFuture family reuses the Future signatures under separate DispIds; mixing a Future
        /// call into an FFuture flow reaches a different member with identical parameters.
        /// </summary>
        [DispId(40)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string order_string);
        
        /// <summary>
        /// change_string here is routed through the FFuture family's own DispId.
        /// </summary>
        [DispId(41)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureChangeOrder([MarshalAs(UnmanagedType.BStr)] string firm, 
                                  [MarshalAs(UnmanagedType.BStr)] string actno, 
                                  [MarshalAs(UnmanagedType.BStr)] string change_string);
        
        /// <summary>
        /// delete_string is routed through the FFuture family's own DispId.
        /// </summary>
        [DispId(42)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureDeleteOrder([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string delete_string);
        
        /// <summary>
        /// FFutureQuery takes only firm and actno.
        /// </summary>
        [DispId(43)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// FFutureDealQuery takes only firm and actno.
        /// </summary>
        [DispId(44)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureDealQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// Like the other GetOrderRecv members, it takes no argument at all.
        /// </summary>
        [DispId(45)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureGetOrderRecv();
        
        /// <summary>
        /// Carries everything in batchorderdata, with no firm or actno arguments, as in
        /// FutureBatchOrder.
        /// </summary>
        [DispId(46)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureBatchOrder([MarshalAs(UnmanagedType.BStr)] string batchorderdata);
        
        /// <summary>
        /// Same firm and actno signature as FutureUnoffsetQuery, dispatched separately.
        /// </summary>
        [DispId(47)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureUnoffsetQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// FFuturePositionIndexQuery has no counterpart in the Future or Option families.
        /// </summary>
        [DispId(48)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFuturePositionIndexQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// Takes the same currency string as FutureMarginQuery.
        /// </summary>
        [DispId(49)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureMarginQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string currency);
        
        /// <summary>
        /// FFutureOffsetQuery also has no Future or Option counterpart.
        /// </summary>
        [DispId(50)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureOffsetQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno);
        
        /// <summary>
        /// startdate and enddate are plain strings, so their format and whether the range is
        /// inclusive are decided by the control, and a reversed range is not caught here.
        /// </summary>
        [DispId(51)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureDepositQuery([MarshalAs(UnmanagedType.BStr)] string firm, [MarshalAs(UnmanagedType.BStr)] string actno, [MarshalAs(UnmanagedType.BStr)] string startdate, [MarshalAs(UnmanagedType.BStr)] string enddate);
        
        /// <summary>
        /// FFutureExchangeQuery takes no arguments, like FutureExchangeQuery.
        /// </summary>
        [DispId(52)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureExchangeQuery();
        
        /// <summary>
        /// FFutureCommodityQuery is keyed by exhno alone.
        /// </summary>
        [DispId(53)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureCommodityQuery([MarshalAs(UnmanagedType.BStr)] string exhno);
        
        /// <summary>
        /// FFutureYmQuery needs both exhno and comno.
        /// </summary>
        [DispId(54)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FFutureYmQuery([MarshalAs(UnmanagedType.BStr)] string exhno, [MarshalAs(UnmanagedType.BStr)] string comno);
        
        /// <summary>
        /// Takes one string argument, FunctionName, and returns a string, the same as most members.
        /// </summary>
        [DispId(55)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetColumnName([MarshalAs(UnmanagedType.BStr)] string FunctionName);
        
        /// <summary>
        /// isLogin returns a bool instead of a string, so callers can branch on it directly without
        /// parsing text.
        /// </summary>
        [DispId(56)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool isLogin();
        
        /// <summary>
        /// Despite the "is" prefix it returns a string and not a bool, so its result has to be
        /// compared as text.
        /// </summary>
        [DispId(57)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string isConnect();
        
        /// <summary>
        /// Takes its own chgprice_string, separate from change_string, under a different DispId
        /// from FutureChangeOrder.
        /// </summary>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureChgPriceOrder([MarshalAs(UnmanagedType.BStr)] string firm, 
                                   [MarshalAs(UnmanagedType.BStr)] string actno, 
                                   [MarshalAs(UnmanagedType.BStr)] string chgprice_string);
        
        /// <summary>
        /// The option counterpart of FutureChgPriceOrder, with the same three-string signature.
        /// </summary>
        [DispId(59)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionChgPriceOrder([MarshalAs(UnmanagedType.BStr)] string firm, 
                                   [MarshalAs(UnmanagedType.BStr)] string actno, 
                                   [MarshalAs(UnmanagedType.BStr)] string chgprice_string);
        
        /// <summary>
        /// Replaces FutureSlipt's seven positional arguments with firm, actno and one packed
        /// slipt_string, so ordering mistakes move into the string layout.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureSlipt2([MarshalAs(UnmanagedType.BStr)] string firm, 
                    [MarshalAs(UnmanagedType.BStr)] string actno, 
                    [MarshalAs(UnmanagedType.BStr)] string slipt_string);
        
        /// <summary>
        /// The packed-string form of FutureCopt; copt_string carries what FutureCopt takes as
        /// separate arguments after firm and actno.
        /// </summary>
        [DispId(61)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string FutureCopt2([MarshalAs(UnmanagedType.BStr)] string firm, 
                   [MarshalAs(UnmanagedType.BStr)] string actno, 
                   [MarshalAs(UnmanagedType.BStr)] string copt_string);
        
        /// <summary>
        /// The packed-string form of OptionCopt, taking firm, actno and copt_string.
        /// </summary>
        [DispId(62)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string OptionCopt2([MarshalAs(UnmanagedType.BStr)] string firm, 
                  [MarshalAs(UnmanagedType.BStr)] string actno, 
                  [MarshalAs(UnmanagedType.BStr)] string copt_string);
        
        /// <summary>
        /// -552 is the standard ActiveX about-box dispatch ID, so this member keeps that fixed
        /// value instead of following the numbering of the members above.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
