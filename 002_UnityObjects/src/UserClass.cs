namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass UserClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("B76ED740-C3F5-4197-B053-2236C547FE3C")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class UserClass : IUser, User
    {
        
        // Method declaration
        [DispIdAttribute(15)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Post();
        
        // Method declaration
        [DispIdAttribute(16)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool Delete();
        
        // Method declaration
        [DispIdAttribute(301)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern short get_Roles([InAttribute()] int index);
        
        // Method declaration
        [DispIdAttribute(301)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern void set_Roles([InAttribute()] int index, [InAttribute()] short Value);
    }
}
