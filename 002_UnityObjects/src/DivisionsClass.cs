/*
 * Wraps a COM collection of Division objects with the same shape as the department collection: a
 * get-only indexer, Delete by index, Clear, NewDivision and Refresh.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	/// <summary>
	/// DispIds 503 and 504 for Delete and Clear repeat across every collection wrapper here.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("FCF860FB-2C59-4D64-933E-0E56626ADA0D")]
	[ClassInterface(ClassInterfaceType.None)]
	public class DivisionsClass : IDivisions, Divisions
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(503)]
		public virtual extern bool Delete([In] int index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(504)]
		public virtual extern void Clear();

		[DispId(0)]
		public virtual extern Division this[[In] int index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// NewDivision returns its result as a COM interface wrapper.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Division NewDivision();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void Refresh();
	}
}
