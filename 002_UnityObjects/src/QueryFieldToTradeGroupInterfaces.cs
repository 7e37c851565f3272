/*
 * Declares COM interop interfaces that let managed code drive objects held by a COM server: item
 * interfaces (query field, role, table, terminal, trade group), their collections, and a few list
 * and rights interfaces. Each interface is ComImport with a fixed GUID, so casting a runtime
 * callable wrapper to it performs QueryInterface for that IID. Every member is InternalCall, so
 * its work runs inside the COM object rather than in managed code. DispIds serve late-bound
 * IDispatch callers, and MarshalAs hints fix the BSTR, VARIANT and interface-pointer conversions.
 * Every interface deriving from ICollection declares Delete at DispId 503 and Clear at DispId 504.
 */
namespace UnityObjects {
    /// <summary>
    /// Dual and dispatchable, so a caller can bind early through the vtable or late through
    /// IDispatch. Within a ComImport interface the declaration order of members fixes their vtable
    /// slots, so inserting or reordering members here shifts every later slot and breaks
    /// early-bound calls. Changing the GUID makes the cast fail with InvalidCastException, because
    /// the server no longer recognises the IID.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("BE9E3572-BD9E-4D50-B1E7-D6910C76C7D0")]
    public interface IQueryField : ICollectionItem {
        
        /// <summary>
        /// The int is passed by value and only inward; its meaning is defined by the server. No
        /// member in these interfaces sets PreserveSig, so a failing HRESULT from the server is
        /// raised as an exception rather than returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        void InternalLoad([System.Runtime.InteropServices.In()] int FieldInfo);
        
        /// <summary>
        /// As DispId 0 this is the default member, so a late-bound read of the field object itself
        /// yields its value. The VARIANT is unpacked into object: VT_EMPTY becomes null, VT_NULL
        /// becomes DBNull.Value, and a VT_I4 arrives as a boxed int, so callers must test for both
        /// null and DBNull.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        object Value { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] get; }
    }

    /// <summary>
    /// Collection of QueryField items, with the shared Delete and Clear DispIds and default-member
    /// indexing.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("86EBAB1B-629C-4D6A-BFB1-748E67B0AD1C")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IQueryFields : ICollection {
        /// <summary>
        /// The bool result is marshaled from a VARIANT_BOOL, the default for bool in COM
        /// interfaces, so any nonzero value reads as true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Takes and returns nothing; any failure arrives only as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// DispId 0 is the COM default member, so late-bound callers can index the collection
        /// directly, and early-bound callers reach it as the indexed property Item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        UnityObjects.QueryField this[[System.Runtime.InteropServices.In()] int index] {
            // The returned interface pointer is wrapped in a runtime callable wrapper for
            // QueryField; a null pointer from the server comes back as null.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get; }
    }

    /// <summary>
    /// Does not derive from ICollection and declares no item accessor, only add and delete by
    /// position at DispIds 3 and 4.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("B482B67A-A5DE-4699-BD9D-C9E9D350C3FB")]
    public interface IRealizedSlips {
        
        /// <summary>
        /// Takes no arguments and returns nothing, so this call gives the caller no handle to the
        /// entry it adds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void Add();
        
        /// <summary>
        /// Unlike the collection Delete methods, this returns void, so the outcome is seen only
        /// through an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        void Delete([System.Runtime.InteropServices.In()] int index);
    }

    /// <summary>
    /// Same member shape and DispIds as IRealizedSlips but a different IID, so each must be queried
    /// separately; an object answering one cast may refuse the other.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("718945A0-9A37-40A7-B5A3-16F56C95EAA3")]
    public interface IRefLists {
        
        /// <summary>
        /// Adds with no arguments and no return value, as on IRealizedSlips.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void Add();
        
        /// <summary>
        /// Removes by int position; there is no bool result to check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        void Delete([System.Runtime.InteropServices.In()] int index);
    }

    /// <summary>
    /// Collection of Relation items, with the shared Delete and Clear DispIds.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("C330810A-0C2B-4421-B9A1-50E7A9A04259")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRelations : ICollection {
        /// <summary>
        /// Returns the server's bool, marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Same DispId 504 as Clear on the other collections.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// Declared as a plain method rather than a C# indexer, so C# callers write
        /// get_Item(index); DispId 0 still makes it the default member for late-bound callers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.Relation get_Item([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Parameterless load at DispId 2, distinct from the int-taking InternalLoad members on the
        /// item interfaces.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void InternalLoad();
    }

    /// <summary>
    /// Same add and delete shape as IRefLists but at DispIds 1 and 2, so late-bound callers must
    /// use these numbers here.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("BC4FF6F6-BB4B-45C5-B05C-DDB5701BF98F")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRightTreeLists {
        /// <summary>
        /// Takes no arguments and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void Add();
        
        /// <summary>
        /// Removes by int position with no result value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void Delete([System.Runtime.InteropServices.In()] int index);
    }

    /// <summary>
    /// Pairs lookups by name or number with indexed reads and writes of boolean entries and a final
    /// Update, all as separate COM calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("3EA46C41-74CF-48B4-9D9E-2416F627F7AF")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRights {
        /// <summary>
        /// The name goes out as a BSTR, and a null string becomes a null BSTR. Both short arguments
        /// are 16-bit, so callers holding an int must cast explicitly, and a value such as 40000
        /// wraps to -25536 under unchecked conversion.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        bool GetRightsByName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string AName, [System.Runtime.InteropServices.In()] short ARightType, [System.Runtime.InteropServices.In()] short AOwner);
        
        /// <summary>
        /// Same two trailing shorts as the name lookup, with the number itself also limited to the
        /// 16-bit range.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        bool GetRightsByNumber([System.Runtime.InteropServices.In()] short ANumber, [System.Runtime.InteropServices.In()] short ARightType, [System.Runtime.InteropServices.In()] short AOwner);
        
        /// <summary>
        /// Reads one boolean entry by int index; the bool comes back from a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        bool Get([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// The bool is sent as VARIANT_BOOL, -1 for true and 0 for false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        void Set([System.Runtime.InteropServices.In()] int index, [System.Runtime.InteropServices.In()] bool Value);
        
        /// <summary>
        /// Parameterless and returns the server's bool, marshaled like the others.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        bool Update();
    }

    /// <summary>
    /// Item interface for a role; its own Post and Delete act on this item, apart from the
    /// positional Delete on IRoles.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("46486FA7-A276-4309-90CD-6C8D670BB9B9")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRole : ICollectionItem {
        /// <summary>
        /// DispIds 304 and 305 differ from the collection's 503, so late-bound callers reach this
        /// item-level method only through the item.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(304)]
        bool Post();
        
        /// <summary>
        /// Parameterless; its bool result is marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(305)]
        bool Delete();
        
        /// <summary>
        /// The returned Objects interface pointer is wrapped in a runtime callable wrapper; a null
        /// pointer comes back as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(306)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        UnityObjects.Objects CollectObjects();
    }

    /// <summary>
    /// Collection of Role items that can also create and refresh its contents.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("BD56A8BB-C910-433E-88F7-A05D50EBBEF3")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IRoles : ICollection {
        
        /// <summary>
        /// Positional delete at the shared DispId 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Clears the collection at the shared DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// Unlike most collections here, the item getter sits at DispId 301 rather than 0, so it is
        /// not the default member and late-bound callers must name it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(301)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.Role get_Item([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Returns a Role interface through a runtime callable wrapper; the call takes no
        /// arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(302)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        UnityObjects.Role NewRole();
        
        /// <summary>
        /// Parameterless and void, so its effect can only be seen by reading the collection again.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(303)]
        void Refresh();
    }

    /// <summary>
    /// Collection of SelectField items, with a New method that takes a field name and an alias.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("E1F9B457-A617-4BBD-B612-0671377F3A45")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ISelectClause : ICollection {
        /// <summary>
        /// Returns the server's bool, marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Same DispId 504 as Clear on the other collections.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// Declared as a method, so C# callers use get_Item(index); DispId 0 keeps it the
        /// late-bound default member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.SelectField get_Item([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Both strings are passed as BSTRs, and a null string becomes a null BSTR. The result is a
        /// SelectField interface wrapped for managed use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        UnityObjects.SelectField New([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fieldName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldAlias);
    }

    /// <summary>
    /// Declares only an Add method, at DispId 203.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("D67B6036-CF21-4D2B-9DAB-F3B76F586E35")]
    public interface IStLnInfoList {
        /// <summary>
        /// FHidden hides the member from type-library browsers but does not stop callers from
        /// invoking it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(203)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void Add();
    }

    /// <summary>
    /// Uses the same DispId 203 for Add as IStLnInfoList; DispIds are scoped to each interface, so
    /// the two do not clash.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("BD120D81-F2B6-4F4E-8DC3-BE0F41890CBA")]
    public interface ISuppInfoList {
        /// <summary>
        /// Hidden from browsing tools, still callable, and takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(203)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void Add();
    }

    /// <summary>
    /// Item interface for a table, with a name lookup and an internal load keyed by an index and a
    /// TableType.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("349A85CC-47FE-4138-AFCC-F59945A941F8")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITable : ICollectionItem {
        /// <summary>
        /// Both shorts are 16-bit and passed inward; the result is converted from a BSTR, so a null
        /// BSTR from the server arrives as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetTableName([System.Runtime.InteropServices.In()] short FirmNr, [System.Runtime.InteropServices.In()] short PeriodNr);
        
        /// <summary>
        /// The TableType enum travels as its underlying integer, so any value the enum can hold,
        /// named or not, reaches the server unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void InternalLoad([System.Runtime.InteropServices.In()] int index, [System.Runtime.InteropServices.In()] UnityObjects.TableType TblType);
    }

    /// <summary>
    /// Collection of Table items, with the shared Delete and Clear DispIds.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("3EEC2FA7-A2EC-4583-BA00-049073BB92B0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITables : ICollection {
        /// <summary>
        /// Returns the server's bool, marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Same DispId 504 as Clear on the other collections.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// Declared as a method, so C# callers use get_Item(index); DispId 0 makes it the
        /// late-bound default member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.Table get_Item([System.Runtime.InteropServices.In()] int index);
    }

    /// <summary>
    /// Item interface for a terminal, with its own Post and Delete at DispIds 12 and 13.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("BBA56F1D-33BD-49A0-842C-999AA3B6EB84")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITerminal : ICollectionItem {
        /// <summary>
        /// Returns the server's bool, marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        bool Post();
        
        /// <summary>
        /// Acts on this item, unlike the positional Delete on ITerminals.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        bool Delete();
    }

    /// <summary>
    /// Collection of Terminal items that can also create and refresh its contents.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("8C98F29C-2708-487A-8E23-A8A6BDD66BFD")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITerminals : ICollection {
        /// <summary>
        /// Positional delete at the shared DispId 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Clears the collection at the shared DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// The item getter sits at DispId 1, not 0, so it is not the default member and late-bound
        /// code must call Item by name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.Terminal get_Item([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Returns a Terminal interface through a runtime callable wrapper; the call takes no
        /// arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        UnityObjects.Terminal NewTerminal();
        
        /// <summary>
        /// Parameterless and void, so its effect can only be seen by reading the collection again.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void Refresh();
    }

    /// <summary>
    /// Item interface for a trade group; beyond what ICollectionItem provides it adds only Post.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("B9BF0030-C3BA-4194-98E2-4EB22657C837")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITradeGroup : ICollectionItem {
        /// <summary>
        /// Post at DispId 5 returns the server's bool, marshaled from VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        bool Post();
    }

    /// <summary>
    /// Carries two delete and two clear members, each pair under separate DispIds.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("50BB5935-DCB8-4EFF-A621-E34053261EE1")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITradeGroups : ICollection {
        
        /// <summary>
        /// Positional delete at the shared DispId 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(503)]
        bool Delete([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// Clears the collection at the shared DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(504)]
        void Clear();
        
        /// <summary>
        /// Declared as a method, so C# callers use get_Item(index); DispId 0 makes it the
        /// late-bound default member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.SpecialName()]
        UnityObjects.TradeGroup get_Item([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// A separate member at DispId 1 that returns void. C# cannot overload on return type
        /// alone, so the trailing underscore is what keeps this name apart from the bool-returning
        /// Delete(int).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void Delete_([System.Runtime.InteropServices.In()] int index);
        
        /// <summary>
        /// A separate member at DispId 2; the underscore keeps its name apart from Clear, and each
        /// dispatches to its own DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void Clear_();
        
        /// <summary>
        /// Returns a TradeGroup interface through a runtime callable wrapper; the call takes no
        /// arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        UnityObjects.TradeGroup New();
    }
}
