/*
 * Wraps a single COM division object with Post and Delete, both returning bool. Their DispIds are
 * 21 and 22, not the 4 and 5 used by DepartmentClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("5A2FC532-C4BC-4765-BA0C-8B9AA6D0A8DD")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class DivisionClass : IDivision, Division
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(21)]
		public virtual extern bool Post();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(22)]
		public virtual extern bool Delete();
	}
}
