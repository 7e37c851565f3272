/*
 * Declares a COM-imported dual interface through which managed code drives an application object:
 * connecting, user and company login, creating child objects, and running document, date, table,
 * mail and list operations. No member has a managed body, because each is marked InternalCall with
 * MethodCodeType.Runtime and the CLR forwards every call to the wrapped COM object through its
 * vtable, while the DispId values name the same members for IDispatch clients. Strings cross as
 * BSTRs, object parameters as VARIANTs and DateTime values as OLE DATEs. Many members return
 * further COM interfaces for follow-up work. The interface keeps no state and enforces no call
 * order; any session state that links Connect, the login members and later calls lives in the COM
 * object.
 */
namespace UnityObjects
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  
  
  /// <summary>
  /// FDual plus FDispatchable make the interface reachable both by vtable and by IDispatch.
  /// ComImport with this Guid makes the runtime use the Guid as the IID it queries for when a COM
  /// object is cast to this type, so changing it makes that cast throw InvalidCastException. For a
  /// ComImport interface the declaration order of members defines the vtable slots, so members must
  /// not be reordered, inserted or removed, even though the DispIds below are not in ascending
  /// order.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
  [Guid("2CA7467C-17A1-414C-ABA5-262D8B8ABD38")]
  [ComImport()]
  public interface IUnityApplication
  {
    
    /// <summary>
    /// The COM VARIANT_BOOL result is converted to bool, and a false result carries no further
    /// detail by itself.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool Connect();
    
    /// <summary>
    /// This member sits in the second vtable slot although its DispId is 6. Vtable-bound calls use
    /// the slot position, while late-bound callers use the DispId.
    /// </summary>
    [DispId(6)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void Disconnect();
    
    /// <summary>
    /// Both arguments are marshaled as BSTRs allocated for the duration of the call. A null managed
    /// string is sent as a null BSTR, not as an empty one.
    /// </summary>
    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool UserLogin([In()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [MarshalAs(UnmanagedType.BStr)] string Password);
    
    [DispId(10)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void UserLogout();
    
    /// <summary>
    /// PeriodNr is optional for C# callers: CompanyLogin(12) compiles to CompanyLogin(12, 0),
    /// because DefaultParameterValue(0) supplies the constant at the call site.
    /// </summary>
    [DispId(11)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool CompanyLogin([In()] int FirmNr, [Optional()] [DefaultParameterValue(0)] [In()] int PeriodNr);
    
    [DispId(14)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void CompanyLogout();
    
    /// <summary>
    /// Although its DispId is 1, this member occupies a later vtable slot. The returned BSTR is
    /// copied into a managed string and then freed by the marshaler.
    /// </summary>
    [DispId(1)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string Version();
    
    [DispId(5)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int GetLastError();
    
    /// <summary>
    /// Its parameters combine those of UserLogin and CompanyLogin in one call, and PeriodNr again
    /// defaults to 0 when omitted.
    /// </summary>
    [DispId(17)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool Login([In()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [MarshalAs(UnmanagedType.BStr)] string Password, [In()] int FirmNr, [Optional()] [DefaultParameterValue(0)] [In()] int PeriodNr);
    
    /// <summary>
    /// Returned interfaces arrive wrapped in runtime callable wrappers. Each wrapper holds a COM
    /// reference until it is finalized or released with Marshal.ReleaseComObject.
    /// </summary>
    [DispId(3)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    Query NewQuery();
    
    /// <summary>
    /// The DataObjectType enum is marshaled as its underlying integer value, so the COM side only
    /// sees the number.
    /// </summary>
    [DispId(2)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    Data NewDataObject([In()] DataObjectType DataObject);
    
    [DispId(20)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    Data NewCustomDataObject([In()] [MarshalAs(UnmanagedType.BStr)] string TableName, [In()] [MarshalAs(UnmanagedType.BStr)] string ClassName, [In()] int XMLResID);
    
    [DispId(21)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    Rights NewRightsObject([In()] int ARightsType);
    
    [DispId(23)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string GetLastErrorString();
    
    /// <summary>
    /// The COM DATE result is converted to DateTime. When brNr is omitted it defaults to -1, so
    /// GetApprovalDate(3) sends ModuleNr 3 and brNr -1. The (short) cast in the attribute is
    /// required: DefaultParameterValue must match the parameter type exactly, or the compiler
    /// rejects it.
    /// </summary>
    [DispId(24)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    System.DateTime GetApprovalDate([In()] int ModuleNr, [Optional()] [DefaultParameterValue((short)-1)] [In()] short brNr);
    
    /// <summary>
    /// NewDate crosses as an OLE DATE, which has no DateTimeKind, so the Kind of the passed value
    /// is not transmitted. As in GetApprovalDate, brNr defaults to -1.
    /// </summary>
    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool SetApprovalDate([In()] int ModuleNr, [In()] System.DateTime NewDate, [Optional()] [DefaultParameterValue((short)-1)] [In()] short brNr);
    
    /// <summary>
    /// h, m and s are in/out VARIANTs. The caller passes object variables by ref, each is boxed
    /// into a VARIANT going in, and each is read back as whatever type the COM object stores.
    /// Convert results with Convert.ToInt32, because a direct (int) cast throws if the VARIANT held
    /// a different integer type.
    /// </summary>
    [DispId(57)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void UPackTime([In()] int tm, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object h, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object m, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object s);
    
    /// <summary>
    /// The three inputs are plain ints and only the packed result is a VARIANT, so tm must be an
    /// assignable variable, for example object tm = null; PackTime(10, 30, 0, ref tm).
    /// </summary>
    [DispId(58)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void PackTime([In()] int h, [In()] int m, [In()] int s, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object tm);
    
    /// <summary>
    /// Eight out parameters: the BSTR outs are converted to managed strings and freed, and the ints
    /// are copied directly. If the COM side leaves a BSTR null, the managed string is null rather
    /// than empty.
    /// </summary>
    [DispId(26)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GetDBConnInfo([Out()] [MarshalAs(UnmanagedType.BStr)] out string UserName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string Password, out int DBType, [Out()] [MarshalAs(UnmanagedType.BStr)] out string serverName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string DBName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string DBOwner, out int trnSup, [Out()] [MarshalAs(UnmanagedType.BStr)] out string cnfgPassW);
    
    [DispId(27)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool UpgradeFirmTables([In()] int FirmNr);
    
    [DispId(28)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GenerateDocNumbers([In()] int FirmNr, [In()] int PeriodNr);
    
    /// <summary>
    /// The result comes back through out short instead of a return value, so this call gives no
    /// success flag.
    /// </summary>
    [DispId(29)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GetCurrID([In()] [MarshalAs(UnmanagedType.BStr)] string CurrName, out short CurrID);
    
    [DispId(30)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void ApplyAvaragePayment([In()] short modNr, [In()] int lref);
    
    /// <summary>
    /// The bool result and two out BSTRs come back together. Check the bool before relying on
    /// either string.
    /// </summary>
    [DispId(31)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool GetCurrName([In()] short CurrID, [Out()] [MarshalAs(UnmanagedType.BStr)] out string CurrName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string CurrSymbol);
    
    [DispId(32)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool GetAuthCode([In()] int UserNr, [In()] int FirmNr, [In()] short AuthType, [In()] [MarshalAs(UnmanagedType.BStr)] string AuthCode);
    
    [DispId(33)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    AuthCodes NewAuthCodesObject([In()] short UserType);
    
    [DispId(34)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void SetDistOrderStatus([In()] int lref, [In()] short stat, [In()] System.DateTime procDate);
    
    /// <summary>
    /// invRef is in/out: the caller's value goes in and the COM object's value is written back.
    /// Because it is optional with default 0, C# allows it to be omitted on this COM interface, and
    /// the compiler then passes a temporary holding 0 and discards the returned value. Named
    /// arguments let a caller set eInv or vatExceptReason without supplying opTrans and refs.
    /// </summary>
    [DispId(35)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool DispatchBilling([In()] int dRef, [In()] [MarshalAs(UnmanagedType.BStr)] string iFicheNo, [In()] int iDate, [In()] [MarshalAs(UnmanagedType.BStr)] string iDoCode, [In()] [MarshalAs(UnmanagedType.BStr)] string iSpeCode, [In()] [MarshalAs(UnmanagedType.BStr)] string iCyphCode, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp1, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp2, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp3, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp4, [In()] bool chkRight, [Optional()] [DefaultParameterValue(0)] [In()] [Out()] ref int invRef, [Optional()] [DefaultParameterValue(true)] [In()] bool opTrans, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string refs, [Optional()] [DefaultParameterValue(false)] [In()] bool eInv, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string vatExceptReason);
    
    /// <summary>
    /// This member uses the same VARIANT in/out pattern as UPackTime, so d, m and y need
    /// Convert-based reads after the call.
    /// </summary>
    [DispId(36)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void UPackDate([In()] int dateVal, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object d, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object m, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object y);
    
    [DispId(37)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void PackDate([In()] int d, [In()] int m, [In()] int y, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object dateVal);
    
    /// <summary>
    /// The three amounts are doubles that default to 0d when omitted, so DebtClose(a, b) sends 0
    /// for DebtAmount, DebtRate and PayRate.
    /// </summary>
    [DispId(38)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool DebtClose([In()] int pTrFRecRef, [In()] int pTrSRecRef, [Optional()] [DefaultParameterValue(0d)] [In()] double DebtAmount, [Optional()] [DefaultParameterValue(0d)] [In()] double DebtRate, [Optional()] [DefaultParameterValue(0d)] [In()] double PayRate);
    
    /// <summary>
    /// The index is passed as a plain int, and the QTableProxy comes back as an interface wrapper
    /// with the same release rules as NewQuery.
    /// </summary>
    [DispId(39)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    QTableProxy CustTables([In()] int index);
    
    [DispId(40)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int GetLastTableErr();
    
    [DispId(42)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void LGSetup([In()] [MarshalAs(UnmanagedType.BStr)] string goldPath, [In()] [MarshalAs(UnmanagedType.BStr)] string dataPath, [In()] int TaskNumber, [In()] int Language);
    
    [DispId(43)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    CrmIntApplication NewMbsCrmIntObj();
    
    /// <summary>
    /// FHidden only hides the member from type-library browsers. It stays callable and keeps its
    /// own vtable slot, so its position still matters.
    /// </summary>
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [DispId(44)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool LoginEx([In()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [MarshalAs(UnmanagedType.BStr)] string Password, [In()] int FirmNr, [In()] [MarshalAs(UnmanagedType.BStr)] string key);
    
    [DispId(45)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    ProductionApplication NewProductionApplication();
    
    [DispId(46)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int GetPID();
    
    [DispId(47)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int GetMemUsageKB();
    
    [DispId(48)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ExtFirmTableProc([In()] int idFirm, [In()] int cOpt);
    
    [DispId(49)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ExtPeriodTableProc([In()] int idFirm, [In()] int idPeriod, [In()] int cOpt);
    
    [DispId(50)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ExtGlobalTableProc([In()] int cOpt);
    
    [DispId(51)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ExtensionTablesProc([In()] int idFirm, [In()] int idPeriod, [In()] int cOpt);
    
    [DispId(52)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    EntegCodes NewEntegCodes();
    
    /// <summary>
    /// RghtTree is passed in as an interface pointer and the bool is the only direct result.
    /// NewRghtsTree, declared next, is the member here that produces a RightTreeLists to pass.
    /// </summary>
    [DispId(53)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool GetRghtsTree([In()] [MarshalAs(UnmanagedType.Interface)] RightTreeLists RghtTree);
    
    [DispId(54)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    RightTreeLists NewRghtsTree();
    
    /// <summary>
    /// The return is a VARIANT surfaced as object, so callers must inspect or convert its runtime
    /// type. VATInc comes back separately through an out bool.
    /// </summary>
    [DispId(55)]
    [return: MarshalAs(UnmanagedType.Struct)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    object GetStockPrice([In()] int iItemRef, [In()] int iVrntRef, [In()] int iDate, [In()] int iTime, [In()] int iCostGrpNr, [In()] int iPrType, [In()] double dAmount, [In()] int uomRef, [In()] short branch, [In()] [MarshalAs(UnmanagedType.BStr)] string clCode, [In()] [MarshalAs(UnmanagedType.BStr)] string fTrdGrp, out bool VATInc);
    
    /// <summary>
    /// All four arguments are in-only, so the bool result is the only value returned.
    /// </summary>
    [DispId(56)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool DoIntegration([In()] int modNr, [In()] int invRef, [In()] bool MergeLine, [In()] int EmptyAccLine);
    
    [DispId(60)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool DebtCloseFIFO([In()] int payTrRef, [In()] System.DateTime begDate, [In()] System.DateTime endDate);
    
    [DispId(62)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void LogoDB([In()] [MarshalAs(UnmanagedType.BStr)] string fName);
    
    [DispId(63)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool RollBackDebtClose([In()] int transRef);
    
    /// <summary>
    /// FirmNr is the only input, and the three strings come back as out BSTRs converted to managed
    /// strings.
    /// </summary>
    [DispId(64)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GetFirmDBConnInfo([In()] int FirmNr, [Out()] [MarshalAs(UnmanagedType.BStr)] out string DBName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string UserName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string Password);
    
    [DispId(65)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string GetAppPath();
    
    [DispId(66)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool AutoBOMRevisionUpdate([In()] int engChgRef);
    
    /// <summary>
    /// When msg is omitted, an empty string is sent as an empty BSTR, not a null one.
    /// </summary>
    [DispId(67)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ForceReLogin([In()] int grpUser, [In()] int nr, [In()] bool blocked, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string msg);
    
    /// <summary>
    /// The DispIds jump to the 200 range here. Vtable order still follows declaration order, so new
    /// members can only be appended after the last slot.
    /// </summary>
    [DispId(201)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string GetTableName([In()] int tNr, [In()] int fNr, [In()] int pNr);
    
    [DispId(202)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string GetCustTableName([In()] int tNr, [In()] int fNr, [In()] int pNr);
    
    [DispId(203)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    UserOptions NewUserOptions();
    
    [DispId(204)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool GetFlag([In()] short nr);
    
    [DispId(205)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int GetValue([In()] short nr);
    
    [DispId(206)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    RefLists NewRefLists();
    
    /// <summary>
    /// This member returns nothing, so err is the only result; the caller must supply an int
    /// variable for it.
    /// </summary>
    [DispId(207)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void SendMail([In()] [MarshalAs(UnmanagedType.BStr)] string recps, [In()] [MarshalAs(UnmanagedType.BStr)] string cc, [In()] [MarshalAs(UnmanagedType.BStr)] string subject, [In()] [MarshalAs(UnmanagedType.BStr)] string msg, [In()] [MarshalAs(UnmanagedType.BStr)] string attch, [In()] int showDlg, out int err);
    
    [DispId(208)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool SendSMS([In()] [MarshalAs(UnmanagedType.BStr)] string msg, [In()] [MarshalAs(UnmanagedType.BStr)] string telNo, [Out()] [MarshalAs(UnmanagedType.BStr)] out string ErrStr);
    
    [DispId(209)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    StLnInfoList NewStLnInfoList();
    
    /// <summary>
    /// stInfos goes in as an interface and a StLnInfoList comes back. The signature allows the
    /// returned object to differ from the one passed, so callers should use the return value.
    /// </summary>
    [DispId(210)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    StLnInfoList GetStLnInfoList([In()] int dispref, [In()] [MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
    
    /// <summary>
    /// Thirteen in-only arguments end with the stInfos list interface, and the int return is the
    /// only value produced.
    /// </summary>
    [DispId(211)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int ShredDispatch([In()] int dispref, [In()] [MarshalAs(UnmanagedType.BStr)] string ficheNo, [In()] int dateVal, [In()] int time, [In()] [MarshalAs(UnmanagedType.BStr)] string doCode, [In()] [MarshalAs(UnmanagedType.BStr)] string speCode, [In()] [MarshalAs(UnmanagedType.BStr)] string cyphCode, [In()] [MarshalAs(UnmanagedType.BStr)] string slsmanCode, [In()] [MarshalAs(UnmanagedType.BStr)] string projCode, [In()] [MarshalAs(UnmanagedType.BStr)] string shipClCode, [In()] [MarshalAs(UnmanagedType.BStr)] string shipAddr, [In()] [MarshalAs(UnmanagedType.BStr)] string docTrNo, [In()] [MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
    
    /// <summary>
    /// Unlike DispatchBilling, invRef is required and sits before the optional eInv and
    /// vatExceptReason, so every argument up to and including invRef must be supplied.
    /// </summary>
    [DispId(212)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool OrderBilling([In()] int ordRef, [In()] [MarshalAs(UnmanagedType.BStr)] string ficheNo, [In()] int dateVal, [In()] [MarshalAs(UnmanagedType.BStr)] string doCode, [In()] [MarshalAs(UnmanagedType.BStr)] string speCode, [In()] [MarshalAs(UnmanagedType.BStr)] string cyphCode, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp1, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp2, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp3, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp4, [In()] bool chkRight, [In()] short fcType, [In()] bool opTrans, [In()] [Out()] ref int invRef, [Optional()] [DefaultParameterValue(false)] [In()] bool eInv, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string vatExceptReason);
    
    [DispId(213)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void CreateGlobalCustTables();
    
    [DispId(214)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void UpdateGlobalCustTables();
    
    [DispId(215)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    SuppInfoList NewSuppInfoList();
    
    [DispId(216)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    SuppInfoList ReadSupplierTrans([In()] int @ref, [In()] [MarshalAs(UnmanagedType.Interface)] SuppInfoList suppInfos);
    
    [DispId(217)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool UpdateSupplierTrans([In()] int @ref, [In()] [MarshalAs(UnmanagedType.Interface)] SuppInfoList suppInfos);
    
    [DispId(218)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool AddDocument([In()] int folderRef, [In()] [MarshalAs(UnmanagedType.BStr)] string document, [In()] int lref, [In()] int doctype);
    
    [DispId(219)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    StLnInfoList GetEntStLnInfoList([In()] int clientRef, [In()] [MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
    
    [DispId(220)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool ShipEntrustedItems([In()] [MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
    
    [DispId(221)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool AddInstalmentTransaction([In()] short fType, [In()] int sourceRef, [In()] int instRef, [In()] short lackType, [In()] int newInstDate, [In()] short payType, [In()] int payDate, [In()] double total, [In()] short trCurr, [In()] double trRate, [In()] short opStat, [In()] int bankPayDate, [In()] short calcType, [In()] double posComm, [In()] double pointComm, [In()] double dueDiffComm, [In()] [MarshalAs(UnmanagedType.BStr)] string lnAccCode, [In()] [MarshalAs(UnmanagedType.BStr)] string rePayPlanCode);
    
    [DispId(222)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int CheckAddinStatus([In()] [MarshalAs(UnmanagedType.BStr)] string addinFile);
    
    [DispId(223)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int LogoStoreConnect([In()] [MarshalAs(UnmanagedType.BStr)] string UserName, [In()] [MarshalAs(UnmanagedType.BStr)] string Password, [In()] int FirmNr, [In()] int PeriodNr);
    
    [DispId(224)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    string GetViewName([In()] int ID, [In()] int fNr, [In()] int pNr);
    
    [DispId(225)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void DeleteStrings([In()] int typ, [In()] int @ref);
    
    [DispId(226)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void WriteStrings([In()] int typ, [In()] int @ref, [In()] [MarshalAs(UnmanagedType.BStr)] string Str);
    
    /// <summary>
    /// Str is an in/out BSTR: the caller's string is sent and replaced by the COM object's string
    /// on return, so a variable, possibly null, must be passed.
    /// </summary>
    [DispId(227)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void ReadStrings([In()] int typ, [In()] int @ref, [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Str);
    
    /// <summary>
    /// Same outs as GetDBConnInfo plus a trailing in-only key. It has its own DispId and slot
    /// rather than being an overload, since COM interfaces have no overloading.
    /// </summary>
    [DispId(228)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GetDBConnInfoEx([Out()] [MarshalAs(UnmanagedType.BStr)] out string UserName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string Password, out int DBType, [Out()] [MarshalAs(UnmanagedType.BStr)] out string serverName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string DBName, [Out()] [MarshalAs(UnmanagedType.BStr)] out string DBOwner, out int trnSup, [Out()] [MarshalAs(UnmanagedType.BStr)] out string cnfgPassW, [In()] [MarshalAs(UnmanagedType.BStr)] string key);
    
    /// <summary>
    /// Four trailing parameters are optional: the three strings default to empty and printCnt
    /// defaults to (short)1, so PrintDoc(t, r) asks for one copy.
    /// </summary>
    [DispId(229)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void PrintDoc([In()] short doctype, [In()] int docRef, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string termCode, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string designTitle, [Optional()] [DefaultParameterValue("")] [In()] [MarshalAs(UnmanagedType.BStr)] string printerCode, [Optional()] [DefaultParameterValue((short)1)] [In()] short printCnt);
    
    /// <summary>
    /// Results come back through fourteen ref parameters: three bytes, nine doubles and two shorts.
    /// Because they are ref and not out, C# requires each to be an initialized variable, and its
    /// value is also sent in. includeFiche alone is optional and defaults to false.
    /// </summary>
    [DispId(230)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void GetOrderFicheApproveControlInfo([In()] int ordFicheRef, [In()] bool readFromClCard, [In()] [Out()] ref byte cRisk, [In()] [Out()] ref byte cDueDate, [In()] [Out()] ref byte cAging, [In()] [Out()] ref double ageDay, [In()] [Out()] ref short payProc, [In()] [Out()] ref double rTotal, [In()] [Out()] ref double rLimit, [In()] [Out()] ref double mxLateDay, [In()] [Out()] ref double avLateDay, [In()] [Out()] ref double mxLateTotal, [In()] [Out()] ref double avLateTotal, [In()] [Out()] ref double avAgingDay, [In()] [Out()] ref double AgingTotal, [In()] [Out()] ref short currType, [Optional()] [DefaultParameterValue(false)] [In()] bool includeFiche);
    
    /// <summary>
    /// Every parameter is required, and dispref is in/out, so the caller supplies a variable and
    /// reads back the COM object's value.
    /// </summary>
    [DispId(231)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool OrderShipping([In()] int ordRef, [In()] [MarshalAs(UnmanagedType.BStr)] string ficheNo, [In()] int dateVal, [In()] [MarshalAs(UnmanagedType.BStr)] string doCode, [In()] [MarshalAs(UnmanagedType.BStr)] string speCode, [In()] [MarshalAs(UnmanagedType.BStr)] string cyphCode, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp1, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp2, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp3, [In()] [MarshalAs(UnmanagedType.BStr)] string genExp4, [In()] bool chkRight, [In()] short fcType, [In()] bool opTrans, [In()] [Out()] ref int dispref);
    
    /// <summary>
    /// This read-only property's getter occupies the last vtable slot. Each read is a fresh COM
    /// call and is not cached on the managed side.
    /// </summary>
    [DispId(8)]
    bool Connected { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
  }
}
