#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "ISolids" 'Rev:"6.2 Rel. 7" Level "1"</para>
    /// <para>Implements IEnumerable object = "Solids" 'Rev:"6.2 Rel. 7" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("9A7729E4-49FC-48DD-92AD-D5008B925976")]
    public partial interface ISolids : System.Collections.IEnumerable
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
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove Item from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Number or Pos of element in Collection</para>
        /// </param>
        [DispId(0x00000003)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// <para>property SolidEntity(Tag As Long) As Solid</para>
        /// <para>IDispatch: Access element by Tag Number</para>
        /// </summary>
        /// <param name="Tag">
        /// <para>[in] Long: Tag Number of element</para>
        /// </param>
        [DispId(4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        object get_SolidEntity([In] int Tag);
    }
}
