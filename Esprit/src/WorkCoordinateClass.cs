/*
 * Wraps a single work-coordinate object of the host as a COM class, whose extern methods the
 * runtime forwards to the native object. Its data can be moved in two ways: as a fixed block of 15
 * doubles through GetElement and SetElement, or as a plane struct through WorkPlane. Activate,
 * Save and FireProgrammableEvent act on the native object directly and return nothing.
 */
namespace Esprit
{
    using EspritGeometryBase;
    using Marshal = System.Runtime.InteropServices.Marshal;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    [Guid("E2F02809-1AD9-4EC9-9C4F-3B386CC77ED6")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class WorkCoordinateClass : IWorkCoordinate,
                                       WorkCoordinate
    {

        #region Methods (6) 

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FireProgrammableEvent();
        
        [DispId(113)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Activate();
        
        /// <summary>
        /// The caller allocates the array and the native side writes into it. LPArray passes it as
        /// a plain C array, not a SAFEARRAY. The declared constant size is 15 elements, the same
        /// layout SetElement takes, so an array read here can be edited and passed back through
        /// SetElement.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6003000C)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        [DispId(115)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string File);
        
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x6003000D)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

        #endregion Methods 

        #region Properties (1) 

        /// <summary>
        /// Returns the struct by value, so changing the result has no effect until it is set
        /// back through WorkPlane.
        /// </summary>
        [DispId(0x74)]
        public virtual extern ESPPLANE WorkPlane { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        #endregion Properties 

    }
}
