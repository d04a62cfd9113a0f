#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "IToolBars" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IEnumerable object = "ToolBars" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("6368EAFE-ACE6-4D74-A55F-EF7356C80A21")]
    public partial interface IToolBars : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>function GetEnumerator() As Enumerator</para>
        /// <para>Get the enumerator</para>
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// <para>Function Add(Name As String) As ToolBar</para>
        /// <para>Add new ToolBar Item to Collection</para>
        /// </summary>
        /// <param name="Name">
        /// <para>[in] String: Name of ToolBar as displayed us Tooltip</para>
        /// </param>
        [DispId(0x00000005)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ToolBar Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove a ToolBar from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Number or Pos of element in Collection</para>
        /// </param>
        [DispId(0x00000006)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// <para>Sub ResetAll()</para>
        /// <para>Reset all Toolbars to original Layout</para>
        /// </summary>
        [DispId(0x00000007)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResetAll();
    }
}
