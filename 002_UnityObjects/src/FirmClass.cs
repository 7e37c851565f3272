namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the creatable COM class for one Firm record. Besides Post and Delete, it can create
    /// its tables and create or update its custom tables, all inside the COM object.
    /// </summary>
    [ComImport, Guid("5EB01DD4-FA91-47AB-8FB8-3CAD837D63A7"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FirmClass : IFirm, Firm
    {
        [DispId(0x38)]
        public virtual extern bool Post();
        [DispId(0x39)]
        public virtual extern bool Delete();
        [DispId(0x3a)]
        public virtual extern bool CreateTables();
        /// <summary>
        /// CreateCustomTables and UpdateCustomTables return void, unlike CreateTables, so their
        /// return value carries no success flag.
        /// </summary>
        [DispId(0x12d)]
        public virtual extern void CreateCustomTables();
        [DispId(0x12e)]
        public virtual extern void UpdateCustomTables();
    }
}
