namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass WareHouseClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("4ACDC2C3-13CC-4BC9-97C6-5860E3F329AE")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class WareHouseClass : IWareHouse, WareHouse
    {
        
        // Method declaration
        [DispIdAttribute(10)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Post();
        
        // Method declaration
        [DispIdAttribute(11)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Delete();
    }
}
