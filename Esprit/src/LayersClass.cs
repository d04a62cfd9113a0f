/*
 * Declares the creatable COM class behind the layer collection. Add makes a Layer with the given
 * name, and Remove takes an index boxed as a VARIANT. GetEnumerator returns the server's
 * enumerator wrapped so that foreach can walk the layers.
 */
namespace Esprit {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2A621102-A428-4C7B-B806-A5DFB7B2088B")]
    [TypeLibType(2)]
    [ComImport()]
    public partial class LayersClass : ILayers, Layers, System.Collections.IEnumerable {
        
        /// <summary>
        /// The extern InternalCall members have no managed body, and the runtime forwards each call
        /// to the COM object. Their DispIds must match the server's for late-bound calls to reach
        /// the right member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        public virtual extern Layer Add([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
