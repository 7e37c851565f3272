/*
 * Exposes a hidden COM helper that turns text into a value and does min, max, rounding and
 * truncation. Every result comes back as a VARIANT boxed in object, so callers must unbox or
 * convert it themselves. Min and Max take ints, while MinFloat and MaxFloat take doubles.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("89CCA980-208B-11D2-A4E4-008048EE323D"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IMLibProxy
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ValueOf([MarshalAs(UnmanagedType.BStr), In] string text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Min([In] int a, [In] int b);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Max([In] int a, [In] int b);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object MinFloat([In] double a, [In] double b);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object MaxFloat([In] double a, [In] double b);
        /// <summary>
        /// Round returns nothing; the VARIANT passed by reference is both input and output, so the
        /// caller reads the result from the variable it passed in.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Round([In, Out, MarshalAs(UnmanagedType.Struct)] ref object a);
        /// <summary>
        /// Trunc works the same way as Round, writing its result back into the referenced VARIANT.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Trunc([In, Out, MarshalAs(UnmanagedType.Struct)] ref object a);
    }
}
