namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the COM interface for authorization codes. A user's codes for a firm are loaded by
    /// user number or by user name. Entries are then found, read, set or deleted by list id, and
    /// Update returns a bool.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("791F35B9-9E93-4C35-A431-0369E45F1BB8")]
    public interface IAuthCodes
    {
        [DispId(1)]
        bool GetAuthCodesByNr([In] int UserNr, [In] int FirmNr);
        [DispId(2)]
        bool GetAuthCodesByNm([In, MarshalAs(UnmanagedType.BStr)] string UserNm, [In] int FirmNr);
        /// <summary>
        /// GetListID maps an auth type and code to a short list id. The other accessors take the
        /// list id as an int, and a short widens to it implicitly.
        /// </summary>
        [DispId(8)]
        short GetListID([In] short AuthType, [In, MarshalAs(UnmanagedType.BStr)] string AuthCode);
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAuthCode([In] int ListID);
        [DispId(10)]
        short GetAuthType([In] int ListID);
        [DispId(11)]
        void SetAuthCode([In] int ListID, [In] short AuthType, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(12)]
        bool DelAuthCode([In] int ListID);
        [DispId(13)]
        bool Update();
    }
}
