/*
 * Declares .NET views of COM types so managed code can drive a COM object model: dual interfaces
 * for users, user options, warehouses and work order lists; creatable classes for lines, objects,
 * order clauses, periods and PrdDispLines; a hidden helper class with value, min/max and in-place
 * calls; and one enum. No method has a managed body. Each is marked InternalCall, and the runtime
 * forwards the call to the COM object behind the wrapper. Constructing one of the ComImport
 * classes with new asks COM to create the object registered under that class's GUID. Six
 * collection types put Delete(index) at DispId 503 and Clear at 504, and five of them put their
 * item getter at DispId 0.
 */
namespace UnityObjects {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Every interface marked FDual and FDispatchable can be called
    /// through both the vtable and IDispatch, so the member order and the DispIds must both match
    /// the type library.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("CDD576F5-EF42-4182-9474-4E9CD432D60E")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IUser : ICollectionItem {
        
        /// <summary>
        /// DispId 15 here, while IWareHouse.Post uses 10 and PeriodClass.Post uses 5. Late-bound
        /// code must look up Post by name for each type rather than reuse one number. The bool
        /// result is produced entirely by the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        bool Post();
        
        /// <summary>
        /// This parameterless Delete acts on the item itself, whereas IUsers.Delete takes an index
        /// into the collection. They are separate members with separate DispIds (16 and 503).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        bool Delete();
        
        /// <summary>
        /// Roles is an indexed property. C# cannot declare a named property with a parameter, so it
        /// appears as get_Roles and set_Roles, marked SpecialName as accessors. From C#, call them
        /// directly: user.get_Roles(2) reads the short at index 2, and user.set_Roles(2, 1) writes
        /// 1 there. The index is passed through with no managed-side check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        short get_Roles([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Shares DispId 301 with get_Roles. IDispatch tells the two apart by invoke kind (property
        /// get versus property put), so both must keep the same DispId for late-bound callers to
        /// reach one property.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        void set_Roles([System.Runtime.InteropServices.InAttribute()] int index, [System.Runtime.InteropServices.InAttribute()] short Value);
    }
    
    /// <summary>
    /// Both members are keyed by the same short uNr, so a read and a later update aimed at one user
    /// pass the same value. No managed state links the two calls.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("5C5ABF50-FFDF-4EEC-A006-D15CB0AFAFE9")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IUserOptions {
        
        /// <summary>
        /// Returns void, so whatever it loads is not handed back through this call. A failing
        /// HRESULT from the COM side reaches the caller as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(247)]
        void ReadUserOptions([System.Runtime.InteropServices.InAttribute()] short uNr);
        
        /// <summary>
        /// DispId 248 follows ReadUserOptions' 247. Like it, this returns nothing, so success is
        /// not reported through a return value; a failing HRESULT becomes an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        void UpdateUserOptions([System.Runtime.InteropServices.InAttribute()] short uNr);
    }
    
    /// <summary>
    /// Collection of users: items are fetched by index through get_Item and created through
    /// NewUser, while Delete(index) and Clear remove them.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B041414A-5D06-416D-AEF4-25C083A74F66")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IUsers : ICollection {
        
        /// <summary>
        /// Removes by position and returns the COM side's bool. DispId 503 is shared with the
        /// Delete(index) of IWareHouses, LinesClass, ObjectsClass, OrderClauseClass and
        /// PeriodsClass, so late-bound code calling by that number reaches the indexed delete on
        /// any of them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// DispId 504, the same number Clear uses in each collection type that has it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        void Clear();
        
        /// <summary>
        /// DispId 0 makes this the default member, so late-bound callers can write users(3) for
        /// users.Item(3). MarshalAs Interface means the COM side returns an interface pointer,
        /// which the runtime wraps as User. From C#, call users.get_Item(3), since the indexed
        /// property shows up as an accessor method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        User get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Returns the created item through the same interface-pointer marshaling as get_Item.
        /// Calling Post on the returned item is a separate step that nothing here performs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        User NewUser();
        
        /// <summary>
        /// Takes and returns nothing, so any reload happens inside the COM object. Item wrappers
        /// obtained earlier stay the same managed objects after this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Refresh();
    }
    
    /// <summary>
    /// Item type for IWareHouses, with the same two actions as IUser but at DispIds 10 and 11.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A32AB9DF-8A65-4128-99BE-E9AE2F3EBB66")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IWareHouse : ICollectionItem {
        
        /// <summary>
        /// DispId 10. The bool result comes from the COM object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        bool Post();
        
        /// <summary>
        /// DispId 11 removes this item itself. Compare IWareHouses.Delete(index) at 503, which
        /// removes by position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        bool Delete();
    }
    
    /// <summary>
    /// Same member layout and DispIds as IUsers (503, 504, 0, 1, 2), with WareHouse in place of
    /// User. Code written against one can be adapted to the other by swapping the item and factory
    /// names.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("49BA2103-5177-4AEB-ADE3-62ADEE0B9117")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IWareHouses : ICollection {
        
        /// <summary>
        /// Indexed delete at DispId 503, returning the COM side's bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Clear at DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        void Clear();
        
        /// <summary>
        /// Default member at DispId 0, returned as an interface pointer wrapped as WareHouse.
        /// Late-bound code can write warehouses(i).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        WareHouse get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Factory at DispId 1, the same slot NewUser and NewPeriod use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        WareHouse NewWareHouse();
        
        /// <summary>
        /// Refresh at DispId 2, as in IUsers and PeriodsClass.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Refresh();
    }
    
    /// <summary>
    /// A lighter collection with only Add and Delete: no item getter, Clear or Refresh, and its
    /// DispIds start at 1. It declares no base interface.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E2A9B02C-F8AF-4368-8FBA-B9244DCFC359")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IWorkOrdLists {
        
        /// <summary>
        /// Takes no arguments and returns nothing, so the added entry is not handed back by this
        /// call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void Add();
        
        /// <summary>
        /// Returns void rather than bool, unlike the Delete(index) members at 503. Success is not
        /// reported through a return value; a failing HRESULT becomes an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void Delete([System.Runtime.InteropServices.InAttribute()] int index);
    }
    
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated,
    /// so callers must go through ILines or Lines.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("2CEC70DC-2946-4BAB-8906-8C601391BEAB")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class LinesClass : ILines, Lines {
        
        /// <summary>
        /// Indexed delete at DispId 503, separate from DeleteLine at DispId 1. Both take an index
        /// and return bool, and each reaches its own COM method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        public virtual extern bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Clear at DispId 504, as in the other collections.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Default member (DispId 0) returning one line's DataFields as an interface pointer. In
        /// late-bound code, lines(0) is the same call as lines.get_Item(0) here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern DataFields get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Takes a line index and returns bool, at DispId 1. It is distinct from Delete(index) at
        /// 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern bool DeleteLine([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Takes no index, unlike AddLine(index) at DispId 301. The bool result comes back from the
        /// COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern bool AppendLine();
        
        /// <summary>
        /// slCode and locCode go across as BSTRs and amount as a double. locCode and lOMtd are C#
        /// optional parameters, so a call such as AddSeriLots("A1", 5.0) is compiled with the
        /// defaults filled in at the call site. Changing a default here reaches callers only once
        /// they are recompiled.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern bool AddSeriLots([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string slCode, [System.Runtime.InteropServices.InAttribute()] double amount, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string locCode = "", [System.Runtime.InteropServices.InAttribute()] short lOMtd = -1);
        
        /// <summary>
        /// prcTyp is passed as a 16-bit short. The result arrives in two parts: the int return
        /// value and price through the out parameter, which C# treats as assigned after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern int GetStockLinePrice([System.Runtime.InteropServices.InAttribute()] short prcTyp, out double price);
        
        /// <summary>
        /// Takes an index, unlike AppendLine, and opens the run of DispIds 301 to 304 for members
        /// specific to this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        public virtual extern bool AddLine([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// DispId 302. It returns nothing, unlike the bool-returning line edits around it, so a
        /// failing HRESULT shows up only as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(302)]
        public virtual extern void RefreshContent();
        
        /// <summary>
        /// Same parameters as AddSeriLots plus an int Indx placed before the two optional ones,
        /// since C# requires optional parameters to come last. Passing by name, for example lOMtd:
        /// 2, skips locCode and leaves its default in place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(303)]
        public virtual extern bool AppendSeriLots([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string slCode, [System.Runtime.InteropServices.InAttribute()] double amount, [System.Runtime.InteropServices.InAttribute()] int Indx, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string locCode = "", [System.Runtime.InteropServices.InAttribute()] short lOMtd = -1);
        
        /// <summary>
        /// Takes a line index and returns bool. DispId 304 closes the 301 to 304 run.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(304)]
        public virtual extern bool EqualizeBalance([System.Runtime.InteropServices.InAttribute()] int index);
    }
    
    /// <summary>
    /// The enum crosses the COM boundary as its underlying 32-bit integer, so each member's number,
    /// not just its name, must match the type library's value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E0AD4797-7D2F-4BF7-84B0-35482E0B9D6B")]
    public enum LogicalOperator {
        
        /// <summary>
        /// loNone is 0, which is also default(LogicalOperator): the value any unset field or array
        /// element of this type holds.
        /// </summary>
        loNone = 0,
        
        /// <summary>
        /// Values are written out explicitly, so reordering or inserting members does not shift the
        /// numbers sent to COM.
        /// </summary>
        loAND = 1,
        
        loOR = 2,
        
        /// <summary>
        /// loNOT is the highest named value. Nothing here stops a cast such as (LogicalOperator)7
        /// from producing a value outside the named members.
        /// </summary>
        loNOT = 3,
    }
    
    /// <summary>
    /// The class can be created, but type browsers hide
    /// it. Its DispIds start at 1 and run without gaps, unlike the collection classes.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("89CCA981-208B-11D2-A4E4-008048EE323D")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public class MLibProxyClass : IMLibProxy, MLibProxy {
        
        /// <summary>
        /// Takes the text as a BSTR and returns a VARIANT (UnmanagedType.Struct), which surfaces as
        /// object. Its runtime type depends on what the COM side puts in the VARIANT; a VARIANT
        /// holding a double arrives as a boxed double.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object ValueOf([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text);
        
        /// <summary>
        /// Takes two ints but returns object, not int, because the COM method returns a VARIANT.
        /// Unboxing with (int) throws InvalidCastException if the VARIANT holds another numeric
        /// type, whereas Convert.ToInt32 accepts any convertible number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Min([System.Runtime.InteropServices.InAttribute()] int a, [System.Runtime.InteropServices.InAttribute()] int b);
        
        /// <summary>
        /// Same shape as Min, at DispId 3. The result is likewise a boxed VARIANT value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Max([System.Runtime.InteropServices.InAttribute()] int a, [System.Runtime.InteropServices.InAttribute()] int b);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object MinFloat([System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b);
        
        /// <summary>
        /// Double counterpart of Max, at DispId 5, with the same boxed result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object MaxFloat([System.Runtime.InteropServices.InAttribute()] double a, [System.Runtime.InteropServices.InAttribute()] double b);
        
        /// <summary>
        /// The argument is an in/out VARIANT passed by ref: the value goes in, and the COM side
        /// writes its result back into the same variable. After object v = 2.5; proxy.Round(ref v);
        /// v holds whatever value and type the COM object wrote, which need not be a double.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Round([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object a);
        
        /// <summary>
        /// Same in/out pattern as Round, at DispId 7. Pass a variable, not a value, and read the
        /// result from it after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void Trunc([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object a);
    }
    
    /// <summary>
    /// Collection class whose item getter is at DispId 301 rather than 0, so late-bound callers
    /// reach items through the Item name, not as the default member. Its other own members run from
    /// 302 to 304.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C0EA3CB4-DC77-4ED4-93F0-92AE2CCF8243")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ObjectsClass : IObjects, Objects {
        
        /// <summary>
        /// Indexed delete at DispId 503, returning the COM side's bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        public virtual extern bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Clear at DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Returns one ObjItem as a wrapped interface pointer. Call objects.get_Item(i) from C#.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ObjItem get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Returns nothing, so the added object is not handed back here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(302)]
        public virtual extern void AddObject();
        
        /// <summary>
        /// DispId 303. The bool result comes from the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(303)]
        public virtual extern bool SaveObjects();
        
        /// <summary>
        /// DispId 304. It takes and returns nothing, so any list it builds stays inside the COM
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(304)]
        public virtual extern void CollectObjectList();
    }
    
    /// <summary>
    /// Collection of OrderField items that creates them through New at DispId 2. It has no member
    /// at DispId 1 and no Refresh.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("9E583CAC-8FB5-4828-BA30-AD26345472B6")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class OrderClauseClass : IOrderClause, OrderClause {
        
        /// <summary>
        /// Indexed delete at DispId 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        public virtual extern bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Clear at DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Default member at DispId 0, returning an OrderField as a wrapped interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern OrderField get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// fieldName goes across as a BSTR and OrderType as the SortOrderType enum's integer value.
        /// The created OrderField comes back as an interface pointer. The name New is legal in C#
        /// because it differs in case from the new keyword.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern OrderField New([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fieldName, [System.Runtime.InteropServices.InAttribute()] SortOrderType OrderType);
    }
    
    /// <summary>
    /// Single period object, creatable directly. Its bool-returning actions sit at DispIds 5 to 8,
    /// and two void members sit at 301 and 302.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("5E3F272A-389B-43E8-9E85-38945F89B24A")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class PeriodClass : IPeriod, Period {
        
        /// <summary>
        /// DispId 5. The bool result comes from the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern bool Post();
        
        /// <summary>
        /// DispId 6 removes this period itself, with no index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern bool Delete();
        
        /// <summary>
        /// DispId 7, returning bool. No managed code here enforces an order between this and
        /// CreateTriggers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern bool CreateTables();
        
        /// <summary>
        /// DispId 8, returning bool, like CreateTables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern bool CreateTriggers();
        
        /// <summary>
        /// Unlike CreateTables, this returns nothing, so there is no result to check; a failing
        /// HRESULT surfaces as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        public virtual extern void CreateCustomTables();
        
        /// <summary>
        /// DispId 302. It is void, like CreateCustomTables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(302)]
        public virtual extern void UpdateCustomTables();
    }
    
    /// <summary>
    /// Same member layout and DispIds as IUsers and IWareHouses, with Period as the item type,
    /// exposed as a creatable class.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("6C321BCA-6C16-4B2E-B88A-0D917EB91F29")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class PeriodsClass : IPeriods, Periods {
        
        /// <summary>
        /// Indexed delete at DispId 503.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        public virtual extern bool Delete([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Clear at DispId 504.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Default member at DispId 0, returning Period as a wrapped interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Period get_Item([System.Runtime.InteropServices.InAttribute()] int index);
        
        /// <summary>
        /// Factory at DispId 1, matching NewUser and NewWareHouse.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern Period NewPeriod();
        
        /// <summary>
        /// Refresh at DispId 2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Refresh();
    }
    
    /// <summary>
    /// Creatable class with only Add and Delete, like IWorkOrdLists, but at DispIds 3 and 4 instead
    /// of 1 and 2.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("25C0BCA8-F96F-460A-B444-976061370BC0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class PrdDispLinesClass : IPrdDispLines, PrdDispLines {
        
        /// <summary>
        /// Takes no arguments and returns nothing, so the added entry is not handed back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void Add();
        
        /// <summary>
        /// Takes an index and returns void. A failing HRESULT becomes an exception rather than a
        /// false result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void Delete([System.Runtime.InteropServices.InAttribute()] int index);
    }
}
