/*
 * Declares a COM-imported parameter object with one Add call forwarded to the component.
 * ProductionApplicationClass returns this type from NewProdParams and GetProdParams and accepts it
 * in ProdOrderAutomaticGenerateWithParams.
 */
namespace UnityObjects {
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("0CD5B09F-6F87-47C9-94F1-6D4E5CA9A165")]
    public class ProdParamsClass : IProdParams, ProdParams {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(203)]
        public virtual extern void Add();
    }
}
