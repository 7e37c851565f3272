/*
 * Declares the creatable COM class for one Factory record. Its extern Post and Delete run inside
 * the COM object, and each returns a bool telling whether it succeeded.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("8AEEF37B-2080-4CD6-9C6C-125AA3302DE0"), ClassInterface(ClassInterfaceType.None)]
    public class FactoryClass : IFactory, Factory
    {
        [DispId(7)]
        public virtual extern bool Post();
        [DispId(8)]
        public virtual extern bool Delete();
    }
}
