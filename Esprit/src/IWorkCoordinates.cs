/*
 * Declares the COM collection of work coordinates. Add creates a named entry and Remove drops one.
 * Open reads a file into an array, and Save writes an array to a file.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("66DBC31B-F8B3-4F4E-98F3-197354D54BA2")]
    [TypeLibType(4288)]
    public interface IWorkCoordinates : System.Collections.IEnumerable {
        
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(3)]
        WorkCoordinate Add([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// The argument is boxed into a VARIANT, so a string or a number can be passed and its
        /// runtime type goes with it.
        /// </summary>
        [DispId(5)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object NameOrIndex);
        
        /// <summary>
        /// The SAFEARRAY that Open returns arrives as System.Array.
        /// </summary>
        [DispId(6)]
        System.Array Open([In()] [MarshalAs(UnmanagedType.BStr)] string File);
        
        /// <summary>
        /// The array is taken by reference, so the caller must pass a variable, not an expression.
        /// </summary>
        [DispId(7)]
        void Save([In()] ref System.Array pVal, [In()] [MarshalAs(UnmanagedType.BStr)] string File);
    }
}
