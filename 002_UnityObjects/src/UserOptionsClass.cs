namespace UnityObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <remarks>
    /// The CoClass UserOptionsClass.
    /// </remarks>
    [ComImportAttribute()]
    [GuidAttribute("6BE7D2A1-E415-4C39-A321-D73346E20B60")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class UserOptionsClass : IUserOptions, UserOptions
    {
        
        // Method declaration
        [DispIdAttribute(247)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void ReadUserOptions([InAttribute()] short uNr);
        
        // Method declaration
        [DispIdAttribute(248)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateUserOptions([InAttribute()] short uNr);
    }
}
