#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "ISpindles" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IEnumerable object = "Spindles" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("C7CC35CD-A784-431F-84B9-47E3995034B0")]
    public partial interface ISpindles : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>Function Add As Spindle</para>
        /// <para>Add new Item to Collection. Set Heads as parent</para>
        /// </summary>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Spindle Add();
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove an Item from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Number or Pos of element in Collection</para>
        /// </param>
        [DispId(0x00000003)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// <para>Function GetEnumerator() As Enumerator</para>
        /// <para>Get the enumerator</para>
        /// <para>GetEnumerator</para>
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [TypeLibFunc((short)(0x0001))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
