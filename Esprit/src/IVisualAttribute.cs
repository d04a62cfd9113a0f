/*
 * Declares a COM interface that stores an origin point and three vectors, named U, V and W, on the
 * object and reads them back.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("CCB3C0DB-BDCB-440A-B335-836EF98AFF95")]
    [TypeLibType(4288)]
    public interface IVisualAttribute {
        
        /// <summary>
        /// All four arguments cross as COM interface pointers from EspritGeometryBase, so the
        /// caller must pass objects that implement IComPoint and IComVector.
        /// </summary>
        [DispId(1610743821)]
        [TypeLibFunc(64)]
        void SetCacheUVW([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Po, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorU, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorV, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector ComVectorW);
        
        /// <summary>
        /// The return value reports whether stored values exist, so check it before using the four
        /// out parameters.
        /// </summary>
        [DispId(1610743822)]
        [TypeLibFunc(64)]
        bool HasCachedUVW([MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComPoint Po, [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorU, [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorV, [MarshalAs(UnmanagedType.Interface)] out EspritGeometryBase.IComVector ComVectorW);
    }
}
