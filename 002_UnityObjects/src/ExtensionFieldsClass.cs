/*
 * Wraps a COM collection of ExtensionField items that can be read by index or by name, and emptied
 * one entry at a time through Delete or all at once through Clear.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace UnityObjects
{
	[ComImport]
	[Guid("5E24FCCB-8C42-454D-BCE2-F85631D50EF4")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ExtensionFieldsClass : IExtensionFields, ExtensionFields
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(503)]
		public virtual extern bool Delete([In] int index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(504)]
		public virtual extern void Clear();

		[DispId(0)]
		public virtual extern ExtensionField this[[In] int index]
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// This FieldByName reuses DispId 2 from DataFieldsClass. That causes no clash, because
		/// each class dispatches on its own interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ExtensionField FieldByName([In] [MarshalAs(UnmanagedType.BStr)] string fieldName);
	}
}
