/*
 * Declares the COM collection of turrets held by the server. Add asks the server to create a
 * Turret and returns it, and Remove takes an index boxed as a VARIANT.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("91E140DE-00E2-469D-B294-D8795244878F")]
    [TypeLibType(4288)]
    public interface ITurrets : System.Collections.IEnumerable {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        Turret Add();
        
        [DispId(3)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// The custom marshaler wraps the server's IEnumVARIANT in a .NET IEnumerator, so foreach
        /// can walk the turrets.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
