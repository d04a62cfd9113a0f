#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "ISteadyRests" 'Rev:"6.2 Rel. 8" Level "3"</para>
    /// <para>Implements IEnumerable object = "SteadyRests" 'Rev:"6.2 Rel. 8" Level "3"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("A9FBC204-8337-49FA-A27E-F97FFF7D50D3")]
    public interface ISteadyRests : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>Function Add As SteadyRest</para>
        /// <para>add new SteadyRest to collection</para>
        /// </summary>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SteadyRest Add();
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>remove SteadyRest from collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Number or Pos of Element in Collection</para>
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
        [TypeLibFunc((short)(0x0001))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
