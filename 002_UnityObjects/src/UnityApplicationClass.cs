/*
 * Declares a COM object's members as managed signatures with no bodies. Each call goes through COM
 * interop, which converts arguments in and out according to the MarshalAs and In/Out attributes.
 * Strings cross as BSTRs, DateTime values as OLE Automation dates, ref object parameters as
 * VARIANTs, and interface results come back inside runtime callable wrappers. Several factory
 * members create list or tree objects that other members take back as arguments, so a caller gets
 * such an object here first and then passes it in. Nothing in these declarations enforces a call
 * order or checks argument values.
 */
namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;

    /// <summary>
    /// COM-imported coclass: instances are created by the COM runtime from the registered GUID, and
    /// every member is dispatched by its DispId, so the DispId values, not the member order or
    /// names, must match the type library. ClassInterfaceType.None means no class interface is
    /// generated; callers reach members through the implemented interfaces.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("72DB412A-6BF5-4920-A002-2AAC679951DF")]
    [ClassInterface(ClassInterfaceType.None)]
    public class UnityApplicationClass : IUnityApplication, UnityApplication
    {
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime tells the CLR that there is no IL body and that
        /// the runtime supplies the call through COM. A failing HRESULT from the server is
        /// therefore thrown as an exception, typically COMException, rather than arriving as a
        /// false return.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Connect();
        /// <summary>
        /// Nothing comes back from this call, so any status afterwards has to be read through
        /// another member, such as the int-returning GetLastError or the string-returning
        /// GetLastErrorString.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Disconnect();
        /// <summary>
        /// Both strings are [In] BSTRs. The marshaler makes a BSTR copy for the duration of the
        /// call and frees it afterwards, so nothing the server does to the buffer reaches the
        /// managed strings. A null string crosses as a null BSTR.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool UserLogin([In, MarshalAs(UnmanagedType.BStr)] string UserName, [MarshalAs(UnmanagedType.BStr), In] string Password);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        public virtual extern void UserLogout();
        /// <summary>
        /// The default PeriodNr of 0 is stored in metadata and compiled into each caller that omits
        /// it. For example, CompanyLogin(5) sends (5, 0). Changing the default here only affects
        /// callers that are recompiled.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool CompanyLogin([In] int FirmNr, [In] int PeriodNr = 0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        public virtual extern void CompanyLogout();
        /// <summary>
        /// The BSTR the server returns is copied into a managed string, and the marshaler then
        /// frees it. The caller never handles the native buffer.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Version();
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLastError();
        /// <summary>
        /// Takes the arguments of UserLogin and CompanyLogin together in one dispatch, with the
        /// same PeriodNr default of 0 added at the call site.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(17)]
        public virtual extern bool Login([MarshalAs(UnmanagedType.BStr), In] string UserName, [MarshalAs(UnmanagedType.BStr), In] string Password, [In] int FirmNr, [In] int PeriodNr = 0);
        /// <summary>
        /// The returned interface pointer is wrapped in a runtime callable wrapper. The COM
        /// reference stays held until that wrapper is collected or released with
        /// Marshal.ReleaseComObject, so a loop that creates many queries keeps the server objects
        /// alive until then.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        public virtual extern Query NewQuery();
        /// <summary>
        /// The DataObjectType argument crosses as its underlying integer value. An enum value with
        /// no named member is still passed through unchanged.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Data NewDataObject([In] DataObjectType DataObject);
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Data NewCustomDataObject([MarshalAs(UnmanagedType.BStr), In] string TableName, [In, MarshalAs(UnmanagedType.BStr)] string ClassName, [In] int XMLResID);
        /// <summary>
        /// DispIds are written here in a mix of hex and decimal. Only the numeric value has to
        /// match the type library: 0x15 is 21, and 0x17 below is 23.
        /// </summary>
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Rights NewRightsObject([In] int ARightsType);
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLastErrorString();
        /// <summary>
        /// brNr defaults to -1 as a short. The result is converted from an OLE Automation DATE,
        /// which carries no DateTimeKind, so the returned DateTime has Kind Unspecified.
        /// </summary>
        [DispId(0x18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DateTime GetApprovalDate([In] int ModuleNr, [In] short brNr = -1);
        /// <summary>
        /// NewDate is converted to an OLE Automation DATE before the call, so its Kind is dropped.
        /// The time of day travels in the fractional part.
        /// </summary>
        [DispId(0x19)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SetApprovalDate([In] int ModuleNr, [In] DateTime NewDate, [In] short brNr = -1);
        /// <summary>
        /// The three ref object parameters are VARIANTs marshaled in both directions. The caller
        /// must pass assignable object variables. After the call, each one holds whatever boxed
        /// type the server wrote, so read them with Convert.ToInt32 rather than a direct (int)
        /// unbox, which fails if the boxed type is, say, short.
        /// </summary>
        [DispId(0x39)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void UPackTime([In] int tm, [In, MarshalAs(UnmanagedType.Struct), Out] ref object h, [MarshalAs(UnmanagedType.Struct), In, Out] ref object m, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object s);
        /// <summary>
        /// The packed value arrives in tm as a boxed VARIANT, not as a return value. For example,
        /// after object tm = null; PackTime(h, m, s, ref tm); the value Convert.ToInt32(tm) has the
        /// int type that UPackTime takes as its first parameter.
        /// </summary>
        [DispId(0x3a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void PackTime([In] int h, [In] int m, [In] int s, [MarshalAs(UnmanagedType.Struct), Out, In] ref object tm);
        /// <summary>
        /// All eight outputs are out parameters, so any values already in the caller's variables
        /// are not sent. The server allocates each BSTR, and the marshaler copies it into a string
        /// and frees it.
        /// </summary>
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetDBConnInfo([MarshalAs(UnmanagedType.BStr)] out string UserName, [MarshalAs(UnmanagedType.BStr)] out string Password, out int DBType, [MarshalAs(UnmanagedType.BStr)] out string serverName, [MarshalAs(UnmanagedType.BStr)] out string DBName, [MarshalAs(UnmanagedType.BStr)] out string DBOwner, out int trnSup, [MarshalAs(UnmanagedType.BStr)] out string cnfgPassW);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1b)]
        public virtual extern bool UpgradeFirmTables([In] int FirmNr);
        [DispId(0x1c)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GenerateDocNumbers([In] int FirmNr, [In] int PeriodNr);
        /// <summary>
        /// The id is returned only through the out short. GetCurrName takes a short of the same
        /// type, so an id read here can be passed straight to it.
        /// </summary>
        [DispId(0x1d)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetCurrID([In, MarshalAs(UnmanagedType.BStr)] string CurrName, out short CurrID);
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ApplyAvaragePayment([In] short modNr, [In] int lref);
        /// <summary>
        /// Reports success as a bool and returns the name and symbol through out BSTRs. After the
        /// call these strings hold whatever the server wrote, which may be null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1f)]
        public virtual extern bool GetCurrName([In] short CurrID, [MarshalAs(UnmanagedType.BStr)] out string CurrName, [MarshalAs(UnmanagedType.BStr)] out string CurrSymbol);
        [DispId(0x20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetAuthCode([In] int UserNr, [In] int FirmNr, [In] short AuthType, [MarshalAs(UnmanagedType.BStr), In] string AuthCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x21)]
        public virtual extern AuthCodes NewAuthCodesObject([In] short UserType);
        [DispId(0x22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetDistOrderStatus([In] int lref, [In] short stat, [In] DateTime procDate);
        /// <summary>
        /// Parameters after chkRight are mostly optional. invRef is [In, Out] with [Optional] and
        /// [DefaultParameterValue(0)], so 0 is recorded as its default and the variable is
        /// overwritten with the server's value on return. The remaining defaults fill in opTrans =
        /// true, refs = "", eInv = false and vatExceptReason = "" when a caller leaves them out.
        /// </summary>
        [DispId(0x23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool DispatchBilling([In] int dRef, [MarshalAs(UnmanagedType.BStr), In] string iFicheNo, [In] int iDate, [MarshalAs(UnmanagedType.BStr), In] string iDoCode, [MarshalAs(UnmanagedType.BStr), In] string iSpeCode, [MarshalAs(UnmanagedType.BStr), In] string iCyphCode, [MarshalAs(UnmanagedType.BStr), In] string genExp1, [MarshalAs(UnmanagedType.BStr), In] string genExp2, [MarshalAs(UnmanagedType.BStr), In] string genExp3, [MarshalAs(UnmanagedType.BStr), In] string genExp4, [In] bool chkRight, [DefaultParameterValue(0), Optional, In, Out] ref int invRef, [In] bool opTrans = true, [In, MarshalAs(UnmanagedType.BStr)] string refs = "", [In] bool eInv = false, [In, MarshalAs(UnmanagedType.BStr)] string vatExceptReason = "");
        /// <summary>
        /// Works like UPackTime, with three VARIANT in/out slots. The same Convert-based reading
        /// applies to d, m and y after the call.
        /// </summary>
        [DispId(0x24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void UPackDate([In] int dateVal, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object d, [MarshalAs(UnmanagedType.Struct), Out, In] ref object m, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object y);
        /// <summary>
        /// The arguments go in day, month, year order, and the packed result comes back boxed in
        /// dateVal. Its int form matches the dateVal parameter of UPackDate.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x25)]
        public virtual extern void PackDate([In] int d, [In] int m, [In] int y, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object dateVal);
        /// <summary>
        /// The three doubles default to 0.0. For example, DebtClose(a, b) sends (a, b, 0.0, 0.0,
        /// 0.0).
        /// </summary>
        [DispId(0x26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool DebtClose([In] int pTrFRecRef, [In] int pTrSRecRef, [In] double DebtAmount = 0.0, [In] double DebtRate = 0.0, [In] double PayRate = 0.0);
        /// <summary>
        /// index is passed through with no range check on this side. Any rejection of a bad index
        /// shows up only as the server's result or as a COM exception.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x27)]
        public virtual extern QTableProxy CustTables([In] int index);
        /// <summary>
        /// A separate int error query from GetLastError. The two are dispatched under different
        /// ids, 40 and 5.
        /// </summary>
        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLastTableErr();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2a)]
        public virtual extern void LGSetup([MarshalAs(UnmanagedType.BStr), In] string goldPath, [In, MarshalAs(UnmanagedType.BStr)] string dataPath, [In] int TaskNumber, [In] int Language);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x2b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern CrmIntApplication NewMbsCrmIntObj();
        /// <summary>
        /// TypeLibFuncFlags.FHidden hides this member from type-library browsers, but it stays
        /// callable through this declaration. Unlike Login, it has no PeriodNr and takes a key
        /// string in that position.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x2c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool LoginEx([MarshalAs(UnmanagedType.BStr), In] string UserName, [MarshalAs(UnmanagedType.BStr), In] string Password, [In] int FirmNr, [MarshalAs(UnmanagedType.BStr), In] string key);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2d)]
        public virtual extern ProductionApplication NewProductionApplication();
        /// <summary>
        /// Returns a plain int with no marshaling conversion.
        /// </summary>
        [DispId(0x2e)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetPID();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x2f)]
        public virtual extern int GetMemUsageKB();
        /// <summary>
        /// ExtFirmTableProc, ExtPeriodTableProc, ExtGlobalTableProc and ExtensionTablesProc all
        /// pass the int cOpt through unchanged. They differ only in scope: firm alone, firm and
        /// period, or neither.
        /// </summary>
        [DispId(0x30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ExtFirmTableProc([In] int idFirm, [In] int cOpt);
        [DispId(0x31)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ExtPeriodTableProc([In] int idFirm, [In] int idPeriod, [In] int cOpt);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(50)]
        public virtual extern bool ExtGlobalTableProc([In] int cOpt);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x33)]
        public virtual extern bool ExtensionTablesProc([In] int idFirm, [In] int idPeriod, [In] int cOpt);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x34)]
        public virtual extern EntegCodes NewEntegCodes();
        /// <summary>
        /// The RightTreeLists argument is an interface pointer, for example one obtained from
        /// NewRghtsTree. Although it is marked [In], only the pointer is in: the server works on
        /// the same COM object, so any changes it makes are visible through the caller's wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x35)]
        public virtual extern bool GetRghtsTree([MarshalAs(UnmanagedType.Interface), In] RightTreeLists RghtTree);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x36)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RightTreeLists NewRghtsTree();
        /// <summary>
        /// The return is a VARIANT surfaced as object, and its boxed type is chosen by the server.
        /// VATInc comes back separately as an out bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x37)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetStockPrice([In] int iItemRef, [In] int iVrntRef, [In] int iDate, [In] int iTime, [In] int iCostGrpNr, [In] int iPrType, [In] double dAmount, [In] int uomRef, [In] short branch, [MarshalAs(UnmanagedType.BStr), In] string clCode, [MarshalAs(UnmanagedType.BStr), In] string fTrdGrp, out bool VATInc);
        [DispId(0x38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool DoIntegration([In] int modNr, [In] int invRef, [In] bool MergeLine, [In] int EmptyAccLine);
        /// <summary>
        /// Both dates cross as OLE Automation DATEs with their time fraction intact. The marshaler
        /// does not truncate a time-of-day part.
        /// </summary>
        [DispId(60)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool DebtCloseFIFO([In] int payTrRef, [In] DateTime begDate, [In] DateTime endDate);
        [DispId(0x3e)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void LogoDB([In, MarshalAs(UnmanagedType.BStr)] string fName);
        [DispId(0x3f)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool RollBackDebtClose([In] int transRef);
        /// <summary>
        /// The out order here is DBName, UserName, Password, which differs from GetDBConnInfo's
        /// UserName, Password, … order. Named arguments avoid swapping values between the two
        /// calls.
        /// </summary>
        [DispId(0x40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetFirmDBConnInfo([In] int FirmNr, [MarshalAs(UnmanagedType.BStr)] out string DBName, [MarshalAs(UnmanagedType.BStr)] out string UserName, [MarshalAs(UnmanagedType.BStr)] out string Password);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0x41)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetAppPath();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x42)]
        public virtual extern bool AutoBOMRevisionUpdate([In] int engChgRef);
        /// <summary>
        /// msg defaults to "". For example, ForceReLogin(g, n, true) sends an empty message string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x43)]
        public virtual extern bool ForceReLogin([In] int grpUser, [In] int nr, [In] bool blocked, [In, MarshalAs(UnmanagedType.BStr)] string msg = "");
        /// <summary>
        /// GetTableName, GetCustTableName and GetViewName share the (int, fNr, pNr) shape and
        /// return a BSTR converted to a string. Their DispIds jump to 0xc9 (201) and upward after
        /// 0x43 (67).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xc9)]
        public virtual extern string GetTableName([In] int tNr, [In] int fNr, [In] int pNr);
        [DispId(0xca)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCustTableName([In] int tNr, [In] int fNr, [In] int pNr);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0xcb)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern UserOptions NewUserOptions();
        /// <summary>
        /// nr is a short. An in-range int constant converts implicitly, but an int variable needs
        /// an explicit (short) cast, which wraps silently if the value is outside -32768..32767.
        /// </summary>
        [DispId(0xcc)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetFlag([In] short nr);
        [DispId(0xcd)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetValue([In] short nr);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0xce)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern RefLists NewRefLists();
        /// <summary>
        /// There is no return value. The outcome comes back through out int err, and showDlg is
        /// passed as an int rather than a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xcf)]
        public virtual extern void SendMail([MarshalAs(UnmanagedType.BStr), In] string recps, [MarshalAs(UnmanagedType.BStr), In] string cc, [MarshalAs(UnmanagedType.BStr), In] string subject, [MarshalAs(UnmanagedType.BStr), In] string msg, [MarshalAs(UnmanagedType.BStr), In] string attch, [In] int showDlg, out int err);
        /// <summary>
        /// ErrStr is a pure out BSTR, so any value already in the caller's variable is not sent and
        /// is replaced on return.
        /// </summary>
        [DispId(0xd0)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SendSMS([MarshalAs(UnmanagedType.BStr), In] string msg, [MarshalAs(UnmanagedType.BStr), In] string telNo, [MarshalAs(UnmanagedType.BStr), Out] out string ErrStr);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0xd1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern StLnInfoList NewStLnInfoList();
        /// <summary>
        /// Takes a list of the type NewStLnInfoList creates and returns one. The code does not say
        /// whether the returned object is the one passed in, so use the returned reference.
        /// </summary>
        [DispId(210)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern StLnInfoList GetStLnInfoList([In] int dispref, [In, MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
        /// <summary>
        /// Returns an int rather than the bool that the billing and shipping members use. The
        /// StLnInfoList argument is shared by interface pointer, as in GetStLnInfoList.
        /// </summary>
        [DispId(0xd3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int ShredDispatch([In] int dispref, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int dateVal, [In] int time, [In, MarshalAs(UnmanagedType.BStr)] string doCode, [MarshalAs(UnmanagedType.BStr), In] string speCode, [MarshalAs(UnmanagedType.BStr), In] string cyphCode, [In, MarshalAs(UnmanagedType.BStr)] string slsmanCode, [MarshalAs(UnmanagedType.BStr), In] string projCode, [In, MarshalAs(UnmanagedType.BStr)] string shipClCode, [In, MarshalAs(UnmanagedType.BStr)] string shipAddr, [In, MarshalAs(UnmanagedType.BStr)] string docTrNo, [In, MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
        /// <summary>
        /// Unlike DispatchBilling, invRef here is a required ref, and fcType and opTrans have no
        /// defaults. Only eInv = false and vatExceptReason = "" are optional.
        /// </summary>
        [DispId(0xd4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool OrderBilling([In] int ordRef, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int dateVal, [In, MarshalAs(UnmanagedType.BStr)] string doCode, [MarshalAs(UnmanagedType.BStr), In] string speCode, [In, MarshalAs(UnmanagedType.BStr)] string cyphCode, [MarshalAs(UnmanagedType.BStr), In] string genExp1, [MarshalAs(UnmanagedType.BStr), In] string genExp2, [In, MarshalAs(UnmanagedType.BStr)] string genExp3, [In, MarshalAs(UnmanagedType.BStr)] string genExp4, [In] bool chkRight, [In] short fcType, [In] bool opTrans, [In, Out] ref int invRef, [In] bool eInv = false, [In, MarshalAs(UnmanagedType.BStr)] string vatExceptReason = "");
        [DispId(0xd5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CreateGlobalCustTables();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xd6)]
        public virtual extern void UpdateGlobalCustTables();
        [DispId(0xd7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SuppInfoList NewSuppInfoList();
        [DispId(0xd8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern SuppInfoList ReadSupplierTrans([In] int @ref, [MarshalAs(UnmanagedType.Interface), In] SuppInfoList suppInfos);
        /// <summary>
        /// Takes the same SuppInfoList type that NewSuppInfoList creates and ReadSupplierTrans
        /// returns, so a list can be read, edited and passed back here.
        /// </summary>
        [DispId(0xd9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool UpdateSupplierTrans([In] int @ref, [In, MarshalAs(UnmanagedType.Interface)] SuppInfoList suppInfos);
        [DispId(0xda)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool AddDocument([In] int folderRef, [In, MarshalAs(UnmanagedType.BStr)] string document, [In] int lref, [In] int doctype);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xdb)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern StLnInfoList GetEntStLnInfoList([In] int clientRef, [In, MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
        [DispId(220)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool ShipEntrustedItems([In, MarshalAs(UnmanagedType.Interface)] StLnInfoList stInfos);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xdd)]
        public virtual extern bool AddInstalmentTransaction([In] short fType, [In] int sourceRef, [In] int instRef, [In] short lackType, [In] int newInstDate, [In] short payType, [In] int payDate, [In] double total, [In] short trCurr, [In] double trRate, [In] short opStat, [In] int bankPayDate, [In] short calcType, [In] double posComm, [In] double pointComm, [In] double dueDiffComm, [In, MarshalAs(UnmanagedType.BStr)] string lnAccCode, [MarshalAs(UnmanagedType.BStr), In] string rePayPlanCode);
        [DispId(0xde)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int CheckAddinStatus([In, MarshalAs(UnmanagedType.BStr)] string addinFile);
        [DispId(0xdf)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int LogoStoreConnect([MarshalAs(UnmanagedType.BStr), In] string UserName, [In, MarshalAs(UnmanagedType.BStr)] string Password, [In] int FirmNr, [In] int PeriodNr);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(0xe0)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetViewName([In] int ID, [In] int fNr, [In] int pNr);
        [DispId(0xe1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void DeleteStrings([In] int typ, [In] int @ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xe2)]
        public virtual extern void WriteStrings([In] int typ, [In] int @ref, [MarshalAs(UnmanagedType.BStr), In] string Str);
        /// <summary>
        /// Str is an in/out BSTR. The caller's current value is sent, and the variable is replaced
        /// with the server's string on return, so it must be an assignable variable rather than a
        /// literal.
        /// </summary>
        [DispId(0xe3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ReadStrings([In] int typ, [In] int @ref, [MarshalAs(UnmanagedType.BStr), Out, In] ref string Str);
        /// <summary>
        /// Takes the same eight outputs as GetDBConnInfo, in the same order, plus a trailing [In]
        /// key string.
        /// </summary>
        [DispId(0xe4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetDBConnInfoEx([MarshalAs(UnmanagedType.BStr)] out string UserName, [MarshalAs(UnmanagedType.BStr)] out string Password, out int DBType, [MarshalAs(UnmanagedType.BStr)] out string serverName, [MarshalAs(UnmanagedType.BStr)] out string DBName, [MarshalAs(UnmanagedType.BStr)] out string DBOwner, out int trnSup, [MarshalAs(UnmanagedType.BStr)] out string cnfgPassW, [MarshalAs(UnmanagedType.BStr), In] string key);
        /// <summary>
        /// The trailing parameters are optional. PrintDoc(t, r) sends termCode, designTitle and
        /// printerCode as "" and printCnt as 1.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0xe5)]
        public virtual extern void PrintDoc([In] short doctype, [In] int docRef, [In, MarshalAs(UnmanagedType.BStr)] string termCode = "", [MarshalAs(UnmanagedType.BStr), In] string designTitle = "", [MarshalAs(UnmanagedType.BStr), In] string printerCode = "", [In] short printCnt = 1);
        /// <summary>
        /// Every ref parameter is marshaled in both directions, so each must be an initialized
        /// variable. Its starting value is sent to the server before being overwritten. The byte
        /// slots hold 0–255, and includeFiche defaults to false.
        /// </summary>
        [DispId(230)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetOrderFicheApproveControlInfo([In] int ordFicheRef, [In] bool readFromClCard, [In, Out] ref byte cRisk, [In, Out] ref byte cDueDate, [Out, In] ref byte cAging, [In, Out] ref double ageDay, [Out, In] ref short payProc, [Out, In] ref double rTotal, [Out, In] ref double rLimit, [Out, In] ref double mxLateDay, [In, Out] ref double avLateDay, [Out, In] ref double mxLateTotal, [In, Out] ref double avLateTotal, [In, Out] ref double avAgingDay, [Out, In] ref double AgingTotal, [Out, In] ref short currType, [In] bool includeFiche = false);
        /// <summary>
        /// dispref is a required in/out int that is overwritten on return. None of the parameters
        /// are optional.
        /// </summary>
        [DispId(0xe7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool OrderShipping([In] int ordRef, [In, MarshalAs(UnmanagedType.BStr)] string ficheNo, [In] int dateVal, [MarshalAs(UnmanagedType.BStr), In] string doCode, [In, MarshalAs(UnmanagedType.BStr)] string speCode, [MarshalAs(UnmanagedType.BStr), In] string cyphCode, [MarshalAs(UnmanagedType.BStr), In] string genExp1, [In, MarshalAs(UnmanagedType.BStr)] string genExp2, [In, MarshalAs(UnmanagedType.BStr)] string genExp3, [In, MarshalAs(UnmanagedType.BStr)] string genExp4, [In] bool chkRight, [In] short fcType, [In] bool opTrans, [In, Out] ref int dispref);
        /// <summary>
        /// A get-only property under DispId 8. The getter carries the InternalCall attribute
        /// itself, so reading Connected is a COM dispatch, not a field read.
        /// </summary>
        [DispId(8)]
        public virtual extern bool Connected { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
