/*
 * Declares the COM collection of VisualAttribute objects held by the server. Items are added with
 * Add or placed at a position with Insert. They are located with IndexOf, Contains or Find, and
 * removed one at a time or all at once with RemoveAll. GetEnumerator lets foreach walk them.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("4193520B-2C22-43A0-96A8-FE722136731A")]
    [TypeLibType(4288)]
    public interface IVisualAttributes : System.Collections.IEnumerable {
        
        [DispId(1)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] VisualAttribute pVal);
        
        /// <summary>
        /// The argument is boxed into a VARIANT, so either a number or an object reference can be
        /// passed, and its runtime type travels with it.
        /// </summary>
        [DispId(3)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object IndexOrObject);
        
        [DispId(-4)]
        [TypeLibFunc(1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Find takes its argument as IDispatch, so it must be a COM-visible object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6)]
        VisualAttribute Find([In()] [MarshalAs(UnmanagedType.IDispatch)] object TheObject);
        
        [DispId(7)]
        int IndexOf([In()] [MarshalAs(UnmanagedType.Interface)] VisualAttribute VisualAttribute);
        
        [DispId(8)]
        bool Contains([In()] [MarshalAs(UnmanagedType.Interface)] VisualAttribute VisualAttribute);
        
        [DispId(9)]
        void RemoveAll();
        
        [DispId(10)]
        void Insert([In()] int Index, [In()] [MarshalAs(UnmanagedType.Interface)] VisualAttribute pVal);
    }
}
