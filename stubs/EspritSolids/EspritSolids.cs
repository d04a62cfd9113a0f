// Stand-in for the host's type library EspritSolids (the topology of solid bodies), which can't be
// had here. Only the types and members the add-in calls are declared, in the COM interop style;
// the host stand-in implements them.
namespace EspritSolids
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritGeometryBase;

    public enum SolidEntityType
    {
        espSolidVertex = 1
    }

    /// <summary>
    /// Any topological entity of a solid; Type tells which one it is.
    /// </summary>
    [ComImport, Guid("1E66D4DC-3675-433C-AD12-38A16E91C9CC"), TypeLibType(4288)]
    public interface SolidEntity
    {
        [DispId(1)]
        SolidEntityType Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    [ComImport, Guid("610FD7F9-A8B8-473D-B4B1-42409EE44687"), TypeLibType(4288)]
    public interface SolidVertex : SolidEntity
    {
        /// <summary>
        /// The position of the vertex.
        /// </summary>
        [DispId(101)]
        IComPoint Geometry { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("47715957-C981-41B9-82B5-44FB017EA156"), TypeLibType(4288)]
    public interface SolidBody
    {
        /// <summary>
        /// Identifies the body: two objects with the same Tag are the same body.
        /// </summary>
        [DispId(1)]
        int Tag { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// The box enclosing the body, measured along the axes of Matrix: MinPoint and MaxPoint
        /// receive its lowest and highest corners.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        void Box([In, MarshalAs(UnmanagedType.Interface)] IComMatrix Matrix, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IComPoint MinPoint, [In, Out, MarshalAs(UnmanagedType.Interface)] ref IComPoint MaxPoint);
    }

    [ComImport, Guid("4AC6785A-387E-477E-9543-7D52D5A668E4"), TypeLibType(4288)]
    public interface SolidFace
    {
        [DispId(1)]
        SolidBody SolidBody { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// The face's boundary loops, the outer one and one per hole.
        /// </summary>
        [DispId(2)]
        SolidLoops SolidLoops { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, Guid("B9FD3ABE-700E-4C92-B3AD-49F1968E695A"), TypeLibType(4288)]
    public interface SolidLoop
    {
        [DispId(1)]
        SolidEdges SolidEdges { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// An edge between two faces; each face sees it through one fin.
    /// </summary>
    [ComImport, Guid("EEA857AE-E32A-41FC-A421-B4209C3764FC"), TypeLibType(4288)]
    public interface SolidEdge
    {
        /// <summary>
        /// Identifies the edge: the same edge reached from two faces has the same Identity.
        /// </summary>
        [DispId(1)]
        int Identity { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(2)]
        SolidFins SolidFins { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// The curve of an edge as one face sees it, parametrised from LowerInterval to UpperInterval.
    /// </summary>
    [ComImport, Guid("D2022450-2EB4-49CD-9315-7F9335FC12B0"), TypeLibType(4288)]
    public interface SolidFin
    {
        [DispId(1)]
        double LowerInterval { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(2)]
        double UpperInterval { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IComPoint PointAlong([In] double Parameter);

        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IComVector TangentAlong([In] double Parameter);
    }

    // The collections are indexed from 1.

    [ComImport, Guid("9FCFBFCC-FB62-4E4F-B0E6-FF7394374091"), TypeLibType(4288)]
    public interface SolidLoops
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SolidLoop Item([In] int Index);
    }

    [ComImport, Guid("54809BBD-431E-41A1-B535-C98E29CF4E84"), TypeLibType(4288)]
    public interface SolidEdges
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SolidEdge Item([In] int Index);
    }

    [ComImport, Guid("3E855529-1AD8-4E17-B7B5-373FA03D4699"), TypeLibType(4288)]
    public interface SolidFins
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        SolidFin Item([In] int Index);
    }
}
