namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDivision interface
    /// </summary>
    [Guid("E82A3C32-35BB-429C-AED2-3457D659668D")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDivision : ICollectionItem
    {
        /// <summary>
        /// Post
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Post();

        /// <summary>
        /// Delete
        /// </summary>
        /// <returns>boolean</returns>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete();
    }
}
