namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IExtensionFields interface
    /// </summary>
    [Guid("8C011D49-F5B6-4C52-8D66-55F58F100F34")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IExtensionFields : ICollection
    {
        /// <summary>
        /// IExtensionFields
        /// </summary>
        /// <param name="index">index int</param>
        /// <returns>IExtensionField</returns>
        [DispId(0)]
        ExtensionField this[[In] int index]
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
        }

        /// <summary>
        /// FieldByName
        /// </summary>
        /// <param name="fieldName">fieldName string</param>
        /// <returns>IExtensionField</returns>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        ExtensionField FieldByName([In, MarshalAs(UnmanagedType.BStr)] string fieldName);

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
