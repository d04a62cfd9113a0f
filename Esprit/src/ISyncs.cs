#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices.CustomMarshalers;
    
    /// <summary>
    /// <para>Interface object = "ISyncs" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IEnumerable object = "Syncs" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("83402AF0-15A3-4534-9652-6286D64FAA58")]
    public interface ISyncs : System.Collections.IEnumerable
    {
        /// <summary>
        /// <para>Function GetEnumerator() As Enumerator</para>
        /// <para>Get the enumerator</para>
        /// <para>GetEnumerator</para>
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(EnumeratorToEnumVariantMarshaler))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// <para>Sub Remove(Index As Variant)</para>
        /// <para>Remove an Sync from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Variant: Can be a number of Syncs Pos in Collection</para>
        /// </param>
        [DispId(0x00000005)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// <para>Function Add(SyncCodeID As Long, pNodes As Variant) As Sync</para>
        /// <para>Add new Sync Item to Collection. Set Machine as parent</para>
        /// </summary>
        /// <param name="SyncCodeID">
        /// <para>[in] Long: ID number of the SyncCode that will define the way the operation (if exists) will be synchronized with this Sync.</para>
        /// </param>
        /// <param name="pNodes">
        /// <para>[in] Variant: An array containing ESPSYNCNODE structures defining the node (points). The array shouldnt reference more than two nodes.</para>
        /// </param>
        /// <remarks>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x00000006)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Sync Add([In] int SyncCodeID, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ESPSYNCNODE))] 
                 ref Array pNodes);
        
        /// <summary>
        /// <para>Sub AddSync(Sync As Sync)</para>
        /// <para>Adds an existing Sync to the collection. Used by the GUI to add a new Sync.</para>
        /// </summary>
        /// <param name="Sync">
        /// <para>[in] Sync: The newly created sync.</para>
        /// </param>
        [DispId(0x00000007)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc((short)(0x0040))]
        void AddSync([In, MarshalAs(UnmanagedType.Interface)] Sync Sync);
        
        /// <summary>
        /// <para>Sub Validate()</para>
        /// <para>Validates the handling of all syncs. Validated syncs will be visible in the GUI, otherwise they will not be visible.</para>
        /// </summary>
        [DispId(0x00000008)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc((short)(0x0040))]
        void Validate();
    }
}
