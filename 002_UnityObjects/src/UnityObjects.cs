/*
 * Declares managed wrappers for a COM type library. Each ComImport class is bound to a registered
 * coclass by its Guid, and its extern methods have no body, so the runtime sends every call to the
 * COM object using the DispId and marshaling attributes. Strings cross as BSTRs and object
 * parameters as VARIANTs. The enums give numeric codes that start at zero in declaration order.
 * Application events use a connection-point pair: the provider looks up a connection point on a
 * container object, and each sink helper carries a cookie field that starts at zero.
 */
namespace UnityObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Marked hidden in the type library and given no class interface, so COM clients reach it only
    /// through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IApplicationEvents_SinkHelper : IApplicationEvents
    {
        /// <summary>
        /// Public cookie slot for this sink; the constructor sets it to zero, so a new helper
        /// starts with no cookie.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code inside this assembly can create sink helpers.
        /// </summary>
        internal IApplicationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("48A98305-F08D-11D3-A342-EA164C867CD8")]
    [ComSourceInterfaces("UnityObjects.IApplicationEvents\0\0")]
    public class ApplicationClass : IApplication, Application, IApplicationEvents_Event
    {
        /// <summary>
        /// As with every extern member here, there is no managed body: the call goes to the COM
        /// object, and the password is sent as a BSTR.
        /// </summary>
        [DispId(9)]
        public virtual extern int LoginUserById([In] int ID, [MarshalAs(UnmanagedType.BStr), In] string pwd, [In] int roleId);
        [DispId(10)]
        public virtual extern int LoginUserByName([In, MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.BStr)] string pwd, [In] int roleId);
        [DispId(11)]
        public virtual extern int LoginCompany([In] int fNr, [In] int perdNr);
        /// <summary>
        /// Connect is 0x11 (17) and Disconnect is 1, so DispIds do not follow declaration order;
        /// each one must match the type library entry.
        /// </summary>
        [DispId(0x11)]
        public virtual extern void Connect();
        [DispId(1)]
        public virtual extern void Disconnect();
        [DispId(15)]
        public virtual extern int SetTerminal([In] int nr, [MarshalAs(UnmanagedType.BStr), In] string code, [In] short task);
        /// <summary>
        /// The VARIANT is passed in and out, so the object the caller supplies may be replaced by
        /// the one the COM side returns.
        /// </summary>
        [DispId(13)]
        public virtual extern void ReadStrings([In] int typ, [In] int @ref, [MarshalAs(UnmanagedType.Struct), In, Out] ref object strObj);
        [DispId(0x12)]
        public virtual extern void WriteStrings([In] int typ, [In] int @ref, [MarshalAs(UnmanagedType.Struct), In] object strObj);
        [DispId(0x10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_ErrStr([In] int nodeNr);
        /// <summary>
        /// The getter and setter share DispId 2, so IDispatch treats them as one indexed property
        /// chosen by index; ConnFlag does the same with DispId 12.
        /// </summary>
        [DispId(2)]
        public virtual extern int get_SetupFlag([In] int index);
        [DispId(2)]
        public virtual extern void set_SetupFlag([In] int index, [In] int Value);
        [DispId(12)]
        public virtual extern int get_ConnFlag([In] int index);
        [DispId(12)]
        public virtual extern void set_ConnFlag([In] int index, [In] int Value);
    }

    /// <summary>
    /// FCanCreate together with ComImport lets managed code use new on this class, which creates
    /// the COM object registered under the Guid.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("1B149C72-ED28-476A-AA3E-6A284AD474A9")]
    public class AuthCodesClass : IAuthCodes, AuthCodes
    {
        [DispId(1)]
        public virtual extern bool GetAuthCodesByNr([In] int UserNr, [In] int FirmNr);
        [DispId(2)]
        public virtual extern bool GetAuthCodesByNm([In, MarshalAs(UnmanagedType.BStr)] string UserNm, [In] int FirmNr);
        /// <summary>
        /// Returns a short list id, but GetAuthCode, GetAuthType, SetAuthCode and DelAuthCode take
        /// an int, so callers widen the value before passing it.
        /// </summary>
        [DispId(8)]
        public virtual extern short GetListID([In] short AuthType, [In, MarshalAs(UnmanagedType.BStr)] string AuthCode);
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAuthCode([In] int ListID);
        [DispId(10)]
        public virtual extern short GetAuthType([In] int ListID);
        [DispId(11)]
        public virtual extern void SetAuthCode([In] int ListID, [In] short AuthType, [MarshalAs(UnmanagedType.BStr), In] string Value);
        [DispId(12)]
        public virtual extern bool DelAuthCode([In] int ListID);
        [DispId(13)]
        public virtual extern bool Update();
    }

    /// <summary>
    /// Delete and Clear use DispIds 0x1f7 (503) and 0x1f8 (504), the same pair declared on
    /// ConditionsClass and CurrenciesClass.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("074B9B75-75CD-4B42-9C0E-7D24466E927D")]
    public class CollectionClass : ICollection, Collection
    {
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
    }

    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport, Guid("47B9DAE2-73C6-41C5-AFB3-B72D9AF6B78B")]
    public class ConditionsClass : IConditions, Conditions
    {
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
        /// <summary>
        /// DispId 0 is DISPID_VALUE, the default member, so late-bound clients can index a
        /// Conditions object directly. CurrenciesClass uses DispId 1 for its Item, so its Item is
        /// not the default member.
        /// </summary>
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Condition get_Item([In] int index);
        /// <summary>
        /// Builds a Condition from two string operands joined by a RelationalOperator, plus a
        /// LogicalOperator, and returns it as a COM interface.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Condition New([MarshalAs(UnmanagedType.BStr), In] string LeftValue, [In] RelationalOperator CondOperator, [MarshalAs(UnmanagedType.BStr), In] string RightValue, [In] LogicalOperator LogOperator);
    }

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("6351B7A3-A221-46FB-B4FD-E7CD5F74731F")]
    public class CrmIntApplicationClass : ICrmIntApplication, CrmIntApplication
    {
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1)]
        public virtual extern string LogoVersion();
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(2)]
        public virtual extern string CrmVersion();
        [DispId(4)]
        public virtual extern int GetLogoId([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In] int recordType);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(5)]
        public virtual extern string GetCrmGuid([In] int LogoId, [In] int recordType);
        [DispId(13)]
        public virtual extern bool TestCrmConnection();
        /// <summary>
        /// The CRM guid string is passed in and the COM side may write a new value back into the
        /// caller's variable; the bool gives the outcome.
        /// </summary>
        [DispId(7)]
        public virtual extern bool SaveProductToCrm([In] int LogoId, [MarshalAs(UnmanagedType.BStr), In, Out] ref string MbsCrmGuid);
        [DispId(9)]
        public virtual extern bool SaveServiceToCrm([In] int LogoId, [MarshalAs(UnmanagedType.BStr), In, Out] ref string MbsCrmGuid);
        [DispId(10)]
        public virtual extern bool SavePriceListToCrm([In] int LogoId, [MarshalAs(UnmanagedType.BStr), In, Out] ref string MbsCrmGuid);
        [DispId(15)]
        public virtual extern bool SaveInvoiceToCrm([In] int LogoOrderId, [MarshalAs(UnmanagedType.BStr), In, Out] ref string MbsCrmGuid);
        /// <summary>
        /// LogoId is in and out, so the caller's int may hold a new id after the call.
        /// </summary>
        [DispId(6)]
        public virtual extern bool SaveAccountToLogo([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In] bool withAddresses, [In, Out] ref int LogoId);
        [DispId(11)]
        public virtual extern bool SaveAccountAdrToLogo([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In, Out] ref int LogoId);
        /// <summary>
        /// Late-bound calls match arguments by position, so these eight parameters must stay in
        /// this order.
        /// </summary>
        [DispId(14)]
        public virtual extern bool SaveOrderToLogo([In, MarshalAs(UnmanagedType.BStr)] string MbsCrmGuid, [In] bool CrmOwnerToSalesman, [In] int LogoOrderStat, [In, Out] ref int LogoId, [In] int LogoDivisionNr, [In] int LogoDepartmentNr, [In] int LogoFactoryNr, [In] int LogoWarehouseNr);
        [DispId(0x10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CrmQueryResult GetAccountGuidsFromCrm([In] CrmUpdateTypes qryType);
        [DispId(0x11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CrmQueryResult GetOrderGuidsFromCrm([In] CrmUpdateTypes qryType, [In, MarshalAs(UnmanagedType.BStr)] string OwnerFullName, [In] bool State0, [In] bool State2);
    }

    /// <summary>
    /// typSalesInventory is 0 and typServices is 1.
    /// </summary>
    [Guid("0327DAC3-C9E3-4F12-A52F-AF59FDCA8280")]
    public enum CrmProductTypes
    {
        typSalesInventory,
        typServices
    }

    /// <summary>
    /// Numbered from typProduct = 0 through typSalesMan = 11.
    /// </summary>
    [Guid("FE6A6713-3D94-48DE-89DE-4DBD804C9068")]
    public enum CrmRecordTypes
    {
        typProduct,
        typService,
        typUnitSetPrd,
        typPriceList,
        typAccount,
        typShipAdr,
        typOrderSlip,
        typInvoice,
        typUnitSetLinePrd,
        typUnitSetSrv,
        typUnitSetLineSrv,
        typSalesMan
    }

    /// <summary>
    /// Passed as qryType to GetAccountGuidsFromCrm and GetOrderGuidsFromCrm: typAll = 0, typNew =
    /// 1, typUpdated = 2.
    /// </summary>
    [Guid("A67DB1D0-BEFD-4946-8912-0C53825DDB59")]
    public enum CrmUpdateTypes
    {
        typAll,
        typNew,
        typUpdated
    }

    [Guid("385FC26A-2B10-4160-A843-DAB3D49307AA"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class CurrenciesClass : ICurrencies, Currencies
    {
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        public virtual extern Currency get_Item([In] int index);
    }

    [Guid("AFF9F402-27C5-11D2-A4E4-008048EE323D"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class DBLibProxyClass : IDBLibProxy, DBLibProxy
    {
        /// <summary>
        /// get_CustTables and set_CustTables share DispId 5, forming one indexed property whose
        /// values are VARIANTs.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(5)]
        public virtual extern object get_CustTables([In] int index);
        [DispId(5)]
        public virtual extern void set_CustTables([In] int index, [MarshalAs(UnmanagedType.Struct), In] object Value);
        /// <summary>
        /// obj is a VARIANT passed in and out, so the COM side can hand back a different object.
        /// </summary>
        [DispId(6)]
        public virtual extern void EditDBRecord([MarshalAs(UnmanagedType.BStr), In] string objName, [In] int ID, [In] int tNr, [In] int @ref, [In] int viewOpt, [In] int sizeOpt, [MarshalAs(UnmanagedType.Struct), In, Out] ref object obj);
    }

    internal sealed partial class IApplicationEvents_EventProvider : IApplicationEvents_Event, IDisposable
    {
        /// <summary>
        /// Remains null until Init runs.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPointContainer m_ConnectionPointContainer;
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            // The byte array builds the interface id that is passed to FindConnectionPoint, and
            // the connection point found is stored for later use.
            IConnectionPoint ppCP = null;
            Guid riid = new Guid(new byte[] { 3, 0x83, 0xa9, 0x48, 0x8d, 0xf0, 0xd3, 0x11, 0xa3, 0x42, 0xea, 0x16, 0x4c, 0x86, 0x7c, 0xd8 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = (IConnectionPoint) ppCP;
            // The list is created only after the lookup succeeds; if FindConnectionPoint throws,
            // m_aEventSinkHelpers stays null.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Only casts and stores the container, throwing InvalidCastException if it is not an
        /// IConnectionPointContainer; no connection point is looked up until Init runs.
        /// </summary>
        public IApplicationEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        /// <summary>
        /// Runs the class's Finalize cleanup directly, then suppresses finalization so the garbage
        /// collector does not run it a second time.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
