/*
 * Declares a managed wrapper for a COM class. Because the type is ComImport and every member is
 * extern with InternalCall, the runtime sends each call to the COM object created from the class
 * Guid, and no managed body runs. ClassInterfaceType.None stops the runtime from generating a
 * class interface, so the members are reached through IData and Data. Most operations report
 * success as a bool. Error details are read back through the get-only ErrorCode, ErrorDesc,
 * DBErrorDesc and ValidateErrors properties.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace UnityObjects
{
	/// <summary>
	/// The Guid must match the registered COM class, because constructing the wrapper creates that
	/// class; if nothing is registered under it, creation throws a COMException. DefaultMember
	/// names DataFields as the default member for late-bound callers, and FCanCreate marks the
	/// class as creatable.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("6ED990A5-8D16-4750-828F-AE256B3D2696")]
	[DefaultMember("DataFields")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class DataClass : IData, Data
	{
		/// <summary>
		/// The DispIds run out of order (1, 8, 9, 10, 11, 14, 15, 18, 12, 19, …). Each value must
		/// stay paired with its own member, since late-bound callers dispatch by number;
		/// renumbering them by position would break those callers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern void Init([In] DataObjectType ADataObjectType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		public virtual extern bool Read([In] int Reference);

		/// <summary>
		/// When the caller omits Reference, the compiler passes -1; the COM method receives that
		/// value like any other argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		public virtual extern bool Delete([In] int Reference = -1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		public virtual extern void New();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(11)]
		public virtual extern bool Post();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		public virtual extern bool ExportToXML([In] [MarshalAs(UnmanagedType.BStr)] string RootKey, [In] [MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(15)]
		public virtual extern bool ImportFromXMLFile([In] [MarshalAs(UnmanagedType.BStr)] string RootKey, [In] [MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(18)]
		public virtual extern void InitEx([In] [MarshalAs(UnmanagedType.BStr)] string TableName, [In] int ClassName, [In] int XMLResID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(12)]
		public virtual extern void CreateCompositeLines();

		/// <summary>
		/// Omitting lOMtd passes -1 as a 16-bit short.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(19)]
		public virtual extern int FormSeriLotLines([In] short lOMtd = -1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(24)]
		public virtual extern bool ApplyCampaign();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		public virtual extern bool ApplyRePayPln([In] int lineNr, [In] [MarshalAs(UnmanagedType.BStr)] string rePayPCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(27)]
		public virtual extern bool ApplyRePayPlnForInv([In] [MarshalAs(UnmanagedType.BStr)] string rePayCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(28)]
		public virtual extern bool ImportFromXmlStr([In] [MarshalAs(UnmanagedType.BStr)] string RootKey, [In] [MarshalAs(UnmanagedType.BStr)] string XmlStr);

		/// <summary>
		/// XmlStr is an out parameter, so the COM method allocates the BSTR. The marshaller turns
		/// it into a managed string and frees the BSTR after the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(30)]
		public virtual extern bool ExportToXmlStr([In] [MarshalAs(UnmanagedType.BStr)] string RootKey, [MarshalAs(UnmanagedType.BStr)] out string XmlStr);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(31)]
		public virtual extern bool ApplyCondition();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(32)]
		public virtual extern bool ExportImage([In] [MarshalAs(UnmanagedType.BStr)] string ImgPath, [In] byte Indx);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(33)]
		public virtual extern void ReCalculate();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(34)]
		public virtual extern bool FillAccCodes();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(37)]
		public virtual extern bool ApplyADiscount([In] [MarshalAs(UnmanagedType.BStr)] string discCode);

		/// <summary>
		/// fType and fSz are 16-bit shorts and Value is a 32-bit int, so a caller holding int
		/// variables must cast the first two down to match this signature.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		public virtual extern void SetDefIntValue([In] [MarshalAs(UnmanagedType.BStr)] string fldName, [In] short fType, [In] short fSz, [In] int Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		public virtual extern bool EqualizePayAmnt();

		/// <summary>
		/// IOMtd defaults to -1 when omitted, just like lOMtd on FormSeriLotLines.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		public virtual extern bool AddSeriLotsForKs([In] [MarshalAs(UnmanagedType.BStr)] string slCode, [In] double amount, [In] short IOMtd = -1);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(204)]
		public virtual extern bool FillSMMACCCodes();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(205)]
		public virtual extern bool AttachADespatchByLRef([In] int dispref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(206)]
		public virtual extern bool AttachADespatchByFicheNo([In] [MarshalAs(UnmanagedType.BStr)] string dispFicheNo);

		/// <summary>
		/// DispId 0 together with DefaultMember makes DataFields the object's default property. Its
		/// result comes back as a COM interface pointer wrapped for managed use, and an extern
		/// property carries InternalCall on its accessor.
		/// </summary>
		[DispId(0)]
		public virtual extern DataFields DataFields { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// None of the error properties has a setter, so callers can only read what the COM object
		/// reports.
		/// </summary>
		[DispId(2)]
		public virtual extern int ErrorCode { [MethodImpl(MethodImplOptions.InternalCall)] get; }

		[DispId(3)]
		public virtual extern string ErrorDesc { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(4)]
		public virtual extern string DBErrorDesc { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(5)]
		public virtual extern ValidateErrors ValidateErrors { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
	}
}
