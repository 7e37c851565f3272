namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IDataExtensions interface
    /// </summary>
    [Guid("99C9FEF8-3955-4DDE-AB6A-6C4D4B8CD017")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IDataExtensions : ICollection
    {
        /// <summary>
        /// IDataExtensions
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>IDataExtension</returns>
        [DispId(0)]
        DataExtension this[[In] int index]
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
        }

        /// <summary>
        /// Delete
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>boolean</returns>
        [DispId(503)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete([In] int index);

        /// <summary>
        /// Clear
        /// </summary>
        [DispId(504)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
    }
}
