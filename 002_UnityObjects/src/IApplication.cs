/*
 * Declares the COM interface for an application session. It connects and disconnects, logs a user
 * in by id or name, logs into a company and period, and sets a terminal. It also reads and writes
 * strings, and reads error text and indexed setup and connection flags.
 */
namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// A dual, dispatchable interface: DispIds must match the type
    /// library.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("48A98301-F08D-11D3-A342-EA164C867CD8")]
    public interface IApplication
    {
        /// <summary>
        /// Both user login methods take the role id as an int and return an int result from the COM
        /// object.
        /// </summary>
        [DispId(9)]
        int LoginUserById([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string pwd, [In] int roleId);
        [DispId(10)]
        int LoginUserByName([In, MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.BStr)] string pwd, [In] int roleId);
        [DispId(11)]
        int LoginCompany([In] int fNr, [In] int perdNr);
        [DispId(0x11)]
        void Connect();
        [DispId(1)]
        void Disconnect();
        [DispId(15)]
        int SetTerminal([In] int nr, [In, MarshalAs(UnmanagedType.BStr)] string code, [In] short task);
        /// <summary>
        /// strObj is marshaled as a VARIANT and passed by reference, so the COM object can replace
        /// it and the caller sees the new value after the call.
        /// </summary>
        [DispId(13)]
        void ReadStrings([In] int typ, [In] int @ref, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object strObj);
        /// <summary>
        /// Here the VARIANT is passed in only, so the COM object's changes to it are not copied
        /// back to the caller.
        /// </summary>
        [DispId(0x12)]
        void WriteStrings([In] int typ, [In] int @ref, [In, MarshalAs(UnmanagedType.Struct)] object strObj);
        [DispId(0x10), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ErrStr([In] int nodeNr);
        /// <summary>
        /// get_SetupFlag and set_SetupFlag share DispId 2 because they are the get and put halves
        /// of one property indexed by an int. ConnFlag pairs the same way at DispId 12.
        /// </summary>
        [DispId(2), SpecialName]
        int get_SetupFlag([In] int index);
        [DispId(2), SpecialName]
        void set_SetupFlag([In] int index, [In] int Value);
        [DispId(12), SpecialName]
        int get_ConnFlag([In] int index);
        [SpecialName, DispId(12)]
        void set_ConnFlag([In] int index, [In] int Value);
    }
}
