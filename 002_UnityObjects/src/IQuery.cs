/*
 * Exposes a native query object to managed code through COM interop, with the runtime supplying
 * every member body. Strings cross as BSTRs and returned objects arrive wrapped as COM interfaces.
 * Callers set Statement, call the bool-returning operations, and reach fields by name or through
 * QueryFields.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace UnityObjects
{
	/// <summary>
	/// These flags mark this a dual, dispatchable interface. Calls go through the vtable in
	/// declaration order, so reordering, adding or removing members misbinds every later call. The
	/// DispIds only govern late-bound calls.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[Guid("3A1DB335-35DB-463B-AF5C-6BA2B143E65A")]
	[ComImport]
	public interface IQuery
	{
		/// <summary>
		/// The name is passed as a BSTR, and the result arrives as a COM interface pointer wrapped
		/// for managed use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(10)]
		[return: MarshalAs(UnmanagedType.Interface)]
		QueryField FieldByName([MarshalAs(UnmanagedType.BStr)] [In] string fieldName);

		/// <summary>
		/// No managed body exists; the runtime routes the call to the native object and converts
		/// its result to bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(6)]
		bool Execute();

		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool OpenDirect();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(8)]
		void Close();

		/// <summary>
		/// First, Next, Previous and Last report their outcome only through the bool result.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool First();

		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool Next();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(11)]
		bool Previous();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(12)]
		bool Last();

		/// <summary>
		/// The DateTime crosses as an OLE Automation date, and the returned BSTR becomes a managed
		/// string.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		string GetDateString([In] DateTime ADate);

		/// <summary>
		/// Both accessors marshal the value as a BSTR.
		/// </summary>
		[DispId(2)]
		string Statement { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		/// <summary>
		/// Only a getter is declared, so the property is read-only.
		/// </summary>
		[DispId(3)]
		QueryFields QueryFields { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
	}
}
