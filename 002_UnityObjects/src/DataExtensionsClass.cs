/*
 * Wraps a COM collection of DataExtension items that supports indexed reads, removal by index and
 * clearing, all forwarded to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace UnityObjects
{
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("6AD0328D-0999-49D2-A345-57B4524B5930")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class DataExtensionsClass : IDataExtensions, DataExtensions
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(503)]
		public virtual extern bool Delete([In] int index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(504)]
		public virtual extern void Clear();

		/// <summary>
		/// DispId 0 makes this get-only indexer the default dispatch member, so late-bound callers
		/// can index the object directly.
		/// </summary>
		[DispId(0)]
		public virtual extern DataExtension this[[In] int index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}
}
