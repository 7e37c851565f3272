namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass UsersClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("BF37354A-32BF-41B6-BD0B-D55593373842")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class UsersClass : IUsers, Users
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
        public virtual extern User get_Item([InAttribute()] int index);
        
        // Method declaration
        [DispIdAttribute(1)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        public virtual extern User NewUser();
        
        // Method declaration
        [DispIdAttribute(2)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();
    }
}
