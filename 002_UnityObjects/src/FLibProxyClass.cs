/*
 * Wraps a hidden COM object that performs file operations addressed by a handle. OpenFile returns
 * the handle inside a VARIANT, and the other methods take it as an int. Every method returns void,
 * so any output, such as data read, end-of-file state or size, comes back through a ref object
 * parameter marshaled as a VARIANT.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	/// <summary>
	/// FHidden keeps the class out of type-library browsers while FCanCreate still allows it to be
	/// created.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("A81FB521-3AA9-11D2-A896-006097EFAA06")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FHidden)]
	public class FLibProxyClass : IFLibProxy, FLibProxy
	{
		/// <summary>
		/// fHandle is marshaled as a VARIANT in both directions, so the caller must convert the
		/// returned object to an int before passing it to CloseFile or any other method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern void OpenFile([In] [MarshalAs(UnmanagedType.BStr)] string fName, [In] int mode, [In, Out] [MarshalAs(UnmanagedType.Struct)] ref object fHandle);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void CloseFile([In] int fHandle);

		/// <summary>
		/// buf travels as a VARIANT in both directions, so whatever the COM method stores in it
		/// replaces the caller's object after the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void ReadFile([In] int fHandle, [In] int numBytes, [In, Out] [MarshalAs(UnmanagedType.Struct)] ref object buf);

		/// <summary>
		/// Here buf is input only, with no ref, so changes the COM side makes are not copied back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		public virtual extern void WriteFile([In] int fHandle, [In] int numBytes, [In] [MarshalAs(UnmanagedType.Struct)] object buf);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern void ReadText([In] int fHandle, [In] int numBytes, [In, Out] [MarshalAs(UnmanagedType.Struct)] ref object txt);

		/// <summary>
		/// WriteText sends its text as a BSTR, while WriteFile sends a VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		public virtual extern void WriteText([In] int fHandle, [In] int numBytes, [In] [MarshalAs(UnmanagedType.BStr)] string txt);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		public virtual extern void CheckEOF([In] int fHandle, [In, Out] [MarshalAs(UnmanagedType.Struct)] ref object EOF);

		/// <summary>
		/// SeekFile returns nothing, so this call cannot tell the caller the resulting position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		public virtual extern void SeekFile([In] int fHandle, [In] int mode, [In] int pos);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		public virtual extern void FileSize([In] int fHandle, [In, Out] [MarshalAs(UnmanagedType.Struct)] ref object size);
	}
}
