namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the creatable COM class for a firm's parameter set. Its one extern method, Post,
    /// runs inside the COM object and returns a bool success flag.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("A8C6A251-9508-4923-8B98-0CCD6E9BDC79"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FirmParametersClass : IFirmParameters, FirmParameters
    {
        [DispId(0x3f)]
        public virtual extern bool Post();
    }
}
