#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "IStations" 'Rev:"6.2 Rel. 10" Level "1"</para>
    /// <para>Implements IEnumerable object = "Stations" 'Rev:"6.2 Rel. 10" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("5F98EC29-7850-46D4-B86F-3B8BE8C3D8E0")]
    public interface IStations : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>Function Add As Station</para>
        /// <para>Add new Station to Stations collection. Stations Parent is the Head.</para>
        /// </summary>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Station Add();
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove a Station from Stations collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Can be a number of Station Pos in Collection</para>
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
