#pragma warning disable 1591

namespace EspritGeometry
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EspritGeometryBase;

    // Declarations of this type library that only the add-in uses and that were not written out:
    // the complex arc (a helical or elliptical arc piece of a tool path), which the add-in creates
    // with New and fills in.

    /// <summary>
    /// An arc around CenterPoint in the plane of U and V, from StartParameter to EndParameter
    /// (angles), with radii MajorRadius along U and MinorRadius along V, rising by DeltaZ along
    /// the plane's normal over its length.
    /// </summary>
    [ComImport, Guid("6A10AA68-3499-41CA-8CBE-99DBAD92A8BF"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IComComplexArc
    {
        /// <summary>
        /// DispIds 10 to 17 must stay equal to those on the class members below, because late-bound
        /// callers find each property by its number, not its name.
        /// </summary>
        [DispId(10)]
        IComPoint CenterPoint { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// U and V are passed as COM interface references, not as values, so no managed check makes
        /// sure they are perpendicular or of unit length.
        /// </summary>
        [DispId(11)]
        IComVector U { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(12)]
        IComVector V { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// Both parameters are plain doubles passed by value, and no managed code checks their
        /// order or range.
        /// </summary>
        [DispId(13)]
        double StartParameter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(14)]
        double EndParameter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(15)]
        double MajorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(16)]
        double MinorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// DeltaZ is a plain double like the radii, and setting it to zero adds no rise to the arc.
        /// </summary>
        [DispId(17)]
        double DeltaZ { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }

    /// <summary>
    /// This interface shares the GUID of IComComplexArc, so a cast between the two refers to the
    /// same COM interface. The CoClass attribute is what lets C# call new on it.
    /// </summary>
    [ComImport, Guid("6A10AA68-3499-41CA-8CBE-99DBAD92A8BF"), CoClass(typeof(ComComplexArcClass))]
    public interface ComComplexArc : IComComplexArc
    {
    }

    /// <summary>
    /// This GUID is the class id used to create the object, and FCanCreate marks the class as
    /// creatable. ClassInterfaceType.None means the runtime generates no separate class interface.
    /// </summary>
    [ComImport, Guid("1C217389-DEB3-4CED-BF42-7221F4615D4D"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ComComplexArcClass : IComComplexArc, ComComplexArc
    {
        /// <summary>
        /// Each member repeats the interface's DispId and marshalling. InternalCall on a virtual
        /// extern member makes the runtime send the call to the native object.
        /// </summary>
        [DispId(10)]
        public virtual extern IComPoint CenterPoint { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(11)]
        public virtual extern IComVector U { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(12)]
        public virtual extern IComVector V { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [DispId(13)]
        public virtual extern double StartParameter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(14)]
        public virtual extern double EndParameter { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(15)]
        public virtual extern double MajorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(16)]
        public virtual extern double MinorRadius { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(17)]
        public virtual extern double DeltaZ { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }
}
