/*
 * Declares managed wrappers for COM coclasses and enums, so C# code can create and call the COM
 * objects directly. Each class is marked ComImport with a Guid, so `new` asks COM to create the
 * object registered under that CLSID. Every member is extern with InternalCall and
 * MethodCodeType.Runtime, so the runtime makes the call into the COM object and there is no C#
 * body. Each DispId is the dispatch number that late-bound callers use, and the MarshalAs
 * attributes fix how strings, interfaces and variants cross the boundary. The enums pass to COM as
 * their integer values.
 */
namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so members are reached only
    /// through the implemented interfaces. Execute and OpenDirect take no arguments, so whatever
    /// they run must already be held by the object, for example through Statement. First, Next,
    /// Previous and Last then report their outcome as bool, and fields are read through FieldByName
    /// or QueryFields.
    /// </summary>
    [ComImport, Guid("93E3B481-6018-4C56-901E-9D1459C3A256"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class QueryClass : IQuery, Query
    {
        /// <summary>
        /// The name goes over as a BSTR, and the field comes back as a COM interface pointer
        /// wrapped as QueryField. The result for an unknown name is up to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern QueryField FieldByName([In, MarshalAs(UnmanagedType.BStr)] string fieldName);
        /// <summary>
        /// PreserveSig is not set, so a failing HRESULT surfaces as a COMException. The bool is
        /// therefore the COM method's own result value, separate from whether the call itself
        /// failed.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Execute();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool OpenDirect();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Close();
        /// <summary>
        /// First has DispId 1 while the other navigation members use 9, 11 and 12. Dispatch numbers
        /// need not follow declaration order, and late-bound callers depend on them, so none may be
        /// renumbered.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern bool First();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Next();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Previous();
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Last();
        /// <summary>
        /// Without MarshalAs, a DateTime parameter marshals as an OLE Automation DATE, a double.
        /// The formatted text comes back as a BSTR and is converted to a managed string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        public virtual extern string GetDateString([In] System.DateTime ADate);
        /// <summary>
        /// Both accessors are extern. The setter's In BStr marshalling copies the managed string
        /// into a BSTR for the call only.
        /// </summary>
        [DispId(2)]
        public virtual extern string Statement { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// QueryFields is get-only; callers cannot replace the collection, only read and change it
        /// through its own members.
        /// </summary>
        [DispId(3)]
        public virtual extern QueryFields QueryFields { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Value has DispId 0, so late-bound code that reads a field object directly gets its value.
    /// UnmanagedType.Struct means a VARIANT, so the object's runtime type follows the variant type.
    /// For example, VT_I4 arrives as int, VT_BSTR as string and VT_NULL as DBNull.
    /// </summary>
    [ComImport, Guid("A57D4C46-DE7E-4CD5-A6A0-4108F1919658"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class QueryFieldClass : IQueryField, QueryField
    {
        /// <summary>
        /// FieldInfo crosses as a plain 32-bit integer, because no other marshalling is declared
        /// for it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void InternalLoad([In] int FieldInfo);
        [DispId(0)]
        public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; }
    }

    /// <summary>
    /// Delete at 0x1f7 and Clear at 0x1f8 recur with the same numbers in Relations, Roles,
    /// SelectClause, Tables, Terminals and TradeGroups. Late-bound code can therefore use one
    /// DispId for them on any of these collections. Delete returns bool and Clear returns nothing.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("8CE59C1B-12FD-40C9-B9C5-880A15494FE2")]
    public class QueryFieldsClass : IQueryFields, QueryFields
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// DispId 0 makes the indexer Item the default member, so late-bound callers can index the
        /// collection directly. Roles and Terminals use nonzero DispIds for get_Item, so for them
        /// this shortcut does not apply.
        /// </summary>
        [DispId(0)]
        public virtual extern QueryField this[[In] int index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// Add takes no arguments and returns nothing, so it hands no new entry back to the caller.
    /// Delete here returns void, unlike the bool Delete in the 0x1f7 collections, so only an
    /// exception signals its failure.
    /// </summary>
    [ComImport, Guid("D3770F7D-CE06-4827-8652-C0E9038B1210"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RealizedSlipsClass : IRealizedSlips, RealizedSlips
    {
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Delete([In] int index);
    }

    /// <summary>
    /// This class has the same members and DispIds 3 and 4 as RealizedSlipsClass; the two differ
    /// only in CLSID and interfaces.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("B537F14D-8652-46B1-A333-35E9FC0CB688")]
    public class RefListsClass : IRefLists, RefLists
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void Add();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public virtual extern void Delete([In] int index);
    }

    /// <summary>
    /// The members are listed out of numeric order, but only the numbers cross to COM. For example,
    /// roGreaterThanOrEqual is passed as 4. roNone is 0, so a default-initialized field or variable
    /// of this type holds roNone.
    /// </summary>
    [Guid("D1336C53-FD32-4E8F-AF7B-82644DF16FFD")]
    public enum RelationalOperator
    {
        roEqual = 1,
        roGreaterThan = 3,
        roGreaterThanOrEqual = 4,
        roLessThan = 5,
        roLessThanOrEqual = 6,
        roNone = 0,
        roNotEqual = 2
    }

    /// <summary>
    /// get_Item is an ordinary method marked SpecialName rather than a C# indexer, so C# code calls
    /// get_Item(i). DispId 0 still makes it the default member for late binding. InternalLoad takes
    /// no arguments and returns nothing.
    /// </summary>
    [ComImport, Guid("A161095A-FF6E-4EA4-9933-B0B6761D01CD"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RelationsClass : IRelations, Relations
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f8)]
        public virtual extern void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Relation get_Item([In] int index);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InternalLoad();
    }

    /// <summary>
    /// Add and Delete use DispIds 1 and 2 here, not 3 and 4 as in RealizedSlips and RefLists.
    /// Late-bound code therefore cannot reuse one dispatch number for Add across these list types.
    /// </summary>
    [ComImport, Guid("586F5BAC-94D5-425A-AC24-B2CD315AA03C"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RightTreeListsClass : IRightTreeLists, RightTreeLists
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add();
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Delete([In] int index);
    }

    /// <summary>
    /// GetRightsByName and GetRightsByNumber take the right type and owner, and the number, as
    /// short. An int argument needs an explicit cast, and values outside -32768..32767 do not fit.
    /// Get and Set read and write one bool per int index, and Update returns bool.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("752D7223-A515-4D1A-9BEA-E1CFB3715039"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RightsClass : IRights, Rights
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern bool GetRightsByName([In, MarshalAs(UnmanagedType.BStr)] string AName, [In] short ARightType, [In] short AOwner);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetRightsByNumber([In] short ANumber, [In] short ARightType, [In] short AOwner);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern bool Get([In] int index);
        /// <summary>
        /// Value has no MarshalAs, so it uses the COM interop default for bool, which is
        /// VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern void Set([In] int index, [In] bool Value);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Update();
    }

    /// <summary>
    /// Post and Delete act on this single role without arguments and return bool. CollectObjects
    /// returns an Objects interface pointer. The DispIds 0x130 to 0x132 follow Roles' 0x12d to
    /// 0x12f.
    /// </summary>
    [Guid("AF565802-35B7-44C9-9D66-0DB7271B9D5C"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class RoleClass : IRole, Role
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x130)]
        public virtual extern bool Post();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x131)]
        public virtual extern bool Delete();
        [DispId(0x132), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Objects CollectObjects();
    }

    [ComImport, Guid("F56E2F2E-CF60-4D6E-9E7C-54542922F548"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class RolesClass : IRoles, Roles
    {
        [DispId(0x1f7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        [SpecialName, DispId(0x12d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Role get_Item([In] int index);
        /// <summary>
        /// NewRole takes no arguments and returns the Role interface. get_Item returns the same
        /// interface type, but uses DispId 0x12d rather than 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x12e)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Role NewRole();
        [DispId(0x12f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
    }

    /// <summary>
    /// get_Item has DispId 0, so it is the default member for late binding.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("B2777557-57E8-40D6-969C-95ECBA9398BB"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class SelectClauseClass : ISelectClause, SelectClause
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SelectField get_Item([In] int index);
        /// <summary>
        /// The field name and its alias both go over as BSTRs. The SelectField comes back as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SelectField New([In, MarshalAs(UnmanagedType.BStr)] string fieldName, [In, MarshalAs(UnmanagedType.BStr)] string FieldAlias);
    }

    /// <summary>
    /// soAsc is 0, so a default-initialized SortOrderType means ascending.
    /// </summary>
    [Guid("B3BA15C6-150D-440C-937E-76AE36A78026")]
    public enum SortOrderType
    {
        soAsc = 0,
        soDesc = 1
    }

    /// <summary>
    /// FHidden hides Add from type-library browsers, but it stays callable through DispId 0xcb.
    /// SuppInfoListClass declares the same member with the same DispId.
    /// </summary>
    [ComImport, Guid("32F99727-10B6-4CCB-B597-6965D105D62C"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class StLnInfoListClass : IStLnInfoList, StLnInfoList
    {
        [DispId(0xcb), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add();
    }

    [ComImport, Guid("1124792F-224A-495A-BB0F-A6C69E5E6CDE"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class SuppInfoListClass : ISuppInfoList, SuppInfoList
    {
        [DispId(0xcb), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add();
    }

    /// <summary>
    /// GetTableName takes the firm and period numbers as short and returns a BSTR. InternalLoad
    /// passes TblType as its integer value, for example ttPeriod as 2.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("64A14634-1310-476D-BEFC-FE3E826BDAB8")]
    public class TableClass : ITable, Table
    {
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTableName([In] short FirmNr, [In] short PeriodNr);
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InternalLoad([In] int index, [In] TableType TblType);
    }

    [Guid("6D4C6395-3407-46C8-A3FB-FF0F30574033")]
    public enum TableJoinType
    {
        /// <summary>
        /// jtNone is 0, so a default-initialized TableJoinType means no join type is set.
        /// </summary>
        jtLeftOuter = 1,
        jtNone = 0,
        jtRightOuter = 2
    }

    [Guid("2A5CE56A-FD8D-4486-B371-958D3D145782")]
    public enum TableType
    {
        /// <summary>
        /// Only these three integer values cross to COM through TableClass.InternalLoad. A cast
        /// integer outside them is not rejected on the managed side.
        /// </summary>
        ttGlobal = 0,
        ttMaster = 1,
        ttPeriod = 2
    }

    /// <summary>
    /// get_Item has DispId 0, so it is the default member for late binding.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("70DF9284-9BFB-4461-B318-0FE0193D67AA"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class TablesClass : ITables, Tables
    {
        [DispId(0x1f7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0)]
        public virtual extern Table get_Item([In] int index);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("2EF1C8B0-A3ED-4929-9622-AC3B6AB52A03")]
    public class TerminalClass : ITerminal, Terminal
    {
        /// <summary>
        /// Post and Delete take no arguments and return bool. They use DispIds 12 and 13, unlike
        /// Role's 0x130 and 0x131, so late-bound code cannot share these numbers across the two
        /// types.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Post();
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Delete();
    }

    /// <summary>
    /// The collection uses DispIds 1 to 3 for get_Item, NewTerminal and Refresh. The 0x1f7 and
    /// 0x1f8 numbers for Delete and Clear still match the other collections.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("B0CF3C0B-099A-4A16-A9DE-95A3C4DC2F5D"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class TerminalsClass : ITerminals, Terminals
    {
        [DispId(0x1f7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Delete([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f8)]
        public virtual extern void Clear();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Terminal get_Item([In] int index);
        [return: MarshalAs(UnmanagedType.Interface)] [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Terminal NewTerminal();
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
    }

    [ComImport, Guid("109B6A69-0960-48EC-9425-E3238E8BC3AD"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class TradeGroupClass : ITradeGroup, TradeGroup
    {
        /// <summary>
        /// Post takes no arguments and returns bool; it is the only member declared here, at DispId
        /// 5.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern bool Post();
    }

    /// <summary>
    /// Delete and Clear at 0x1f7 and 0x1f8 return bool and nothing, while Delete_ and Clear_ at
    /// DispIds 1 and 2 are separate dispatch members that both return nothing. The trailing
    /// underscores are needed because C# rejects two methods that differ only in return type.
    /// </summary>
    [ComImport, Guid("0DFB3A4A-D1C1-460C-AD8F-872B434CEF37"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class TradeGroupsClass : ITradeGroups, TradeGroups
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern TradeGroup get_Item([In] int index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern void Delete_([In] int index);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear_();
        /// <summary>
        /// New takes no arguments and returns the TradeGroup interface pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern TradeGroup New();
    }
}
