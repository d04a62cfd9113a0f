/*
 * Edits a tool path that a COM object holds as an indexed sequence of ToolPathItem records. Items
 * can be read, added, inserted or replaced one at a time by ref struct, or in blocks through the
 * Array methods, which move a SAFEARRAY of ToolPathItem records in one call. ItemCopy is the
 * default member, so languages that honour DefaultMember can index the object directly.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Reflection;
    using EspritConstants;

    [DefaultMember("ItemCopy")]
    [Guid("397911DC-BF58-45AD-B302-23D37D18EABA")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public partial class ToolPathClass : IToolPath, ToolPath
    {
        /// <summary>
        /// Dispatch id 0 is the value slot, which matches the DefaultMember attribute. The item
        /// returns by value, so edits to the copy stay local until they are passed back through
        /// Replace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        public virtual extern ToolPathItem ItemCopy([In] int Index);
        /// <summary>
        /// The struct is passed by ref but marked In. Because the struct holds an array and an
        /// object reference, the marshaller does not copy changes back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Add([In] ref ToolPathItem pToolPathItem);
        /// <summary>
        /// NumberOfItems defaults to 1, so Remove(i) deletes a single item at index i.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In] int Index, [In, Optional, DefaultParameterValue(1)] int NumberOfItems);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Insert([In] int Index, [In] ref ToolPathItem pToolPathItem);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Replace([In] int Index, [In] ref ToolPathItem pToolPathItem);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void Close();
        /// <summary>
        /// Copies NumberOfItems items, starting at Index, into a new SAFEARRAY of ToolPathItem
        /// records.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))]
        public virtual extern Array ItemCopyArray([In] int Index, [In] int NumberOfItems);
        /// <summary>
        /// The array must hold ToolPathItem values to match the declared record subtype. The same
        /// rule applies to InsertArray and ReplaceArray.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void AddArray([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void InsertArray([In] int Index, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] ref Array pVal);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void ReplaceArray([In] int Index, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] ref Array pVal);
    }
}
