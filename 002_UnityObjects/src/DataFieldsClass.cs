/*
 * Wraps a COM collection of DataField items. Callers can read it by index, look up an item by name
 * through FieldByName or DBFieldByName, or ask for an index with GetFieldIndex. Delete and Clear
 * remove entries, and every call goes straight to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("8FD8FA53-5196-448A-AEFD-6589FDB69618")]
	public class DataFieldsClass : IDataFields, DataFields
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(503)]
		public virtual extern bool Delete([In] int index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(504)]
		public virtual extern void Clear();

		[DispId(0)]
		public virtual extern DataField this[[In] int index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// FieldByName and DBFieldByName take the same string but have separate DispIds 2 and 3, so
		/// they are distinct COM methods and cannot be merged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern DataField FieldByName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern DataField DBFieldByName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);

		/// <summary>
		/// Returns a plain int instead of a DataField, so no interface wrapper is created for the
		/// lookup.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern int GetFieldIndex([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);
	}
}
