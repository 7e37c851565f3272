/*
 * Declares a COM-imported list whose Add and Delete are forwarded to the registered component.
 * ProductionApplicationClass.NewPlnRltnList returns this type, and ProdOrdPlannedRelations takes
 * it as PlnRltnList.
 */
namespace UnityObjects {
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("2D311CC5-B2C8-4BBC-ABFD-44198A156EE2")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ProdPlnRltnListsClass : IProdPlnRltnLists, ProdPlnRltnLists {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern void Add();

        /// <summary>
        /// The index is handed to the component as a plain int, with no managed bounds check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern void Delete([System.Runtime.InteropServices.In] int index);
    }
}
