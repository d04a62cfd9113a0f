#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "ISyncCodes" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IEnumerable object = "SyncCodes" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("118E50A7-F47D-401F-B552-791E3C65BD28")]
    public interface ISyncCodes : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>Function Add As SyncCode</para>
        /// <para>Add new SyncCode to collection.</para>
        /// </summary>
        /// <param name="Name">
        /// <para>[in] String: Name of SyncCode</para>
        /// </param>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SyncCode Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove a SyncCode from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Can be a number of Syncs Pos in Collection</para>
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
