/*
 * Declares the creatable COM class for a collection of Factory objects. Each extern method runs
 * inside the COM object, which looks up items by position, creates new ones, deletes them, clears
 * the list and reloads it.
 */
namespace UnityObjects
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("ACD6FBBF-BD59-4C12-8F88-44446B35ED44"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FactoriesClass : IFactories, Factories
    {
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Factory get_Item([In] int index);
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Factory NewFactory();
        /// <summary>
        /// Delete and Clear use DispIds 0x1f7 and 0x1f8, the same numbers ICollection gives them.
        /// </summary>
        [DispId(0x1f7)]
        public virtual extern bool Delete([In] int index);
        [DispId(0x1f8)]
        public virtual extern void Clear();
        [DispId(2)]
        public virtual extern void Refresh();
    }
}
