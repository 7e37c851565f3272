namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDepartment interface
    /// </summary>
    [Guid("62D294C9-3AB5-4F92-83C6-0B70EAFFDD56")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDepartment : ICollectionItem
    {
        /// <summary>
        /// Post
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Post();

        /// <summary>
        /// Delete
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete();
    }
}
