/*
 * Declares a COM-imported class whose Add and Delete have no managed bodies. Each call is
 * forwarded through COM interop to the component registered under the class's Guid. The
 * production-order generators take objects of the PrdItmClsLines type as ItemClsLines.
 */
namespace UnityObjects {
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("BFBC9BD6-CA8C-4185-BD7D-5EB19F41C4CD")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class PrdItmClsLinesClass : IPrdItmClsLines, PrdItmClsLines {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern void Add();

        /// <summary>
        /// The index goes straight to the component; no bounds check is made in managed code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern void Delete([System.Runtime.InteropServices.In] int index);
    }
}
