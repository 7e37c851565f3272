/*
 * Declares the creatable COM class for one factory division record. Its extern Post and Delete run
 * inside the COM object, and each returns a success flag as a bool.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("4E8B4610-CEA1-437C-85BB-A4806345E5A8"), ComImport]
    public class FactoryDivisionClass : IFactoryDivision, FactoryDivision
    {
        [DispId(6)]
        public virtual extern bool Post();
        [DispId(7)]
        public virtual extern bool Delete();
    }
}
