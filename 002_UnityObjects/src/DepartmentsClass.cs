/*
 * Wraps a COM collection of Department objects. Items are read through a get-only indexer, created
 * through NewDepartment, and removed by index or cleared. Refresh is forwarded with no arguments
 * and no result.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("1FD80422-69EB-4185-BEDC-682099E07930")]
	public class DepartmentsClass : IDepartments, Departments
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(503)]
		public virtual extern bool Delete([In] int index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(504)]
		public virtual extern void Clear();

		/// <summary>
		/// This is the default dispatch member, with DispId 0.
		/// </summary>
		[DispId(0)]
		public virtual extern Department this[[In] int index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The new Department comes back as a COM interface pointer wrapped for managed use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Department NewDepartment();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void Refresh();
	}
}
