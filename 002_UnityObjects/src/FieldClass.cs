/*
 * Declares the creatable COM class for one Field. Its only extern member, InternalLoad, passes an
 * int FieldInfo value to the COM object and returns nothing.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("08747AFA-D5FF-4F2D-B7D3-B3CA9B698619"), ClassInterface(ClassInterfaceType.None)]
    public class FieldClass : IField, Field
    {
        [DispId(2)]
        public virtual extern void InternalLoad([In] int FieldInfo);
    }
}
