/*
 * Wraps a COM segment collection, the type returned by Hatch.AnnotationSegments, as a creatable
 * class whose Add and Remove the runtime forwards to the COM object under DispIds 4 and 3.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BA9F3C33-9096-45C3-8462-F8057E6F68AE")]
    public class AnnotationSegmentsClass : IAnnotationSegments, AnnotationSegments
    {
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In] int vbIndex);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Add([In][MarshalAs(UnmanagedType.Interface)] Segment Seg);
    }
}
