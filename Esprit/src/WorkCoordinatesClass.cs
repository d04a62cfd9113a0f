/*
 * Wraps the host's collection of work coordinates. Add takes a name and returns a WorkCoordinate,
 * Remove takes its key packed in a VARIANT, and GetEnumerator supports foreach. Open takes a file
 * name and returns a SAFEARRAY-backed Array. Save takes such an Array by reference plus a file
 * name, so the result of Open can be handed to Save unchanged.
 */
namespace Esprit
{
    using Marshal = System.Runtime.InteropServices.Marshal;
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    [Guid("3CCE675C-F24B-4F3C-BD7D-BE6776A83170")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WorkCoordinatesClass : IWorkCoordinates,
                                        WorkCoordinates,
                                        IEnumerable
    {

        #region Methods (5) 

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern WorkCoordinate Add([In, MarshalAs(UnmanagedType.BStr)] string Name);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object NameOrIndex);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Array Open([In, MarshalAs(UnmanagedType.BStr)] string File);
        
        /// <summary>
        /// pVal goes by reference as a SAFEARRAY. The ref matches the native signature even though
        /// the parameter is marked [In] only.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In] ref Array pVal, [In, MarshalAs(UnmanagedType.BStr)] string File);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        #endregion Methods 

    }
}
