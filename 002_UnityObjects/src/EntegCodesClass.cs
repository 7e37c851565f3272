/*
 * Wraps a COM object whose only method, GetBinaryAccFilter, takes an int and returns another
 * EntegCodes object, so calls can be chained on its result.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("E28A1457-87B8-49DC-AF3E-9C926355398A")]
	public class EntegCodesClass : IEntegCodes, EntegCodes
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(20)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern EntegCodes GetBinaryAccFilter([In] int lref);
	}
}
