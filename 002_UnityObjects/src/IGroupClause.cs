/*
 * Declares a dual COM collection interface whose items are GroupField interface pointers. Besides
 * lookup, deletion by index and Clear, it offers New, which takes a field name.
 */
namespace UnityObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using UnityObjects;

    [ComImport, Guid("390AB44C-C6BD-4AB9-8A7F-5D9A669A5881"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IGroupClause : ICollection
    {
        [DispId(0x1f7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Delete([In] int index);
        [DispId(0x1f8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        GroupField get_Item([In] int index);
        /// <summary>
        /// The field name goes out as a BSTR, and the resulting GroupField returns as an interface
        /// pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        GroupField New([In, MarshalAs(UnmanagedType.BStr)] string fieldName);
    }
}
