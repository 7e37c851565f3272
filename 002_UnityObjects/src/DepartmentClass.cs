/*
 * Wraps a single COM department object with two members, Post and Delete. Each reports success as
 * a bool and takes no arguments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[Guid("50DA121B-C733-432C-84AD-0971335179A7")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class DepartmentClass : IDepartment, Department
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		public virtual extern bool Post();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern bool Delete();
	}
}
