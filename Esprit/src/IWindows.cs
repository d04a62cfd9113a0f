/*
 * Declares the COM collection of windows. Add creates a Window with the given name, and Remove
 * takes an index boxed as a VARIANT. Arrange lays out the windows in one espWindowArrangement
 * style.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("0426E912-B61D-42BF-AA6D-A4344CEFFECE")]
    [TypeLibType(4288)]
    public interface IWindows : System.Collections.IEnumerable {
        
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Window Add([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [DispId(3)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// EnumeratorToEnumVariantMarshaler wraps the server's IEnumVARIANT in a .NET IEnumerator,
        /// so foreach works on the collection.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [DispId(6)]
        void Arrange([In()] EspritConstants.espWindowArrangement ArrangeStyle);
    }
}
