namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass WareHousesClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("D06ECBFE-8D6E-426B-8AD1-92531E2DB6BF")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class WareHousesClass : IWareHouses, WareHouses
    {
        
        // Method declaration
        [DispIdAttribute(503)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Delete([InAttribute()] int index);
        
        // Method declaration
        [DispIdAttribute(504)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        // Method declaration
        [DispIdAttribute(0)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern WareHouse get_Item([InAttribute()] int index);
        
        // Method declaration
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern WareHouse NewWareHouse();
        
        // Method declaration
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();
    }
}
