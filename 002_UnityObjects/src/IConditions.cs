namespace UnityObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the COM interface for a collection of Condition objects. Items are read by
    /// position, built with New, deleted or cleared.
    /// </summary>
    [ComImport, Guid("4BF6BC4C-7A10-4969-800B-07AD4087FA1B"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IConditions : ICollection
    {
        /// <summary>
        /// Delete and Clear are redeclared with new because a COM interop interface must repeat its
        /// inherited members to keep its vtable layout. Their DispIds match ICollection.
        /// </summary>
        [DispId(0x1f7)]
        new bool Delete([In] int index);
        [DispId(0x1f8)]
        new void Clear();
        [DispId(0), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        Condition get_Item([In] int index);
        /// <summary>
        /// New passes a left value, a relational operator, a right value and a logical operator,
        /// and returns the Condition the COM object builds from them.
        /// </summary>
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Condition New([In, MarshalAs(UnmanagedType.BStr)] string LeftValue, [In] RelationalOperator CondOperator, [In, MarshalAs(UnmanagedType.BStr)] string RightValue, [In] LogicalOperator LogOperator);
    }
}
