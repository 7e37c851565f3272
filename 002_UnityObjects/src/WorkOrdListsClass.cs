namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass WorkOrdListsClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("C02E5C27-3BBE-4E7C-B157-6D20B40C3BEE")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class WorkOrdListsClass : IWorkOrdLists, WorkOrdLists
    {
        
        // Method declaration
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Add();
        
        // Method declaration
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Delete([InAttribute()] int index);
    }
}
