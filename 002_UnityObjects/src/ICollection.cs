namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the base COM collection interface: Delete removes an item by int position and
    /// returns a bool, and Clear empties it. The Factories, FactoryDivisions, Fields, Firms and
    /// GroupClause classes reuse these DispIds.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("E1E96613-6420-4846-9EA1-2431D75E3DBE")]
    public interface ICollection
    {
        [DispId(0x1f7)]
        bool Delete([In] int index);
        [DispId(0x1f8)]
        void Clear();
    }
}
