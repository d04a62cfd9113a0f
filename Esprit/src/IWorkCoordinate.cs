/*
 * Declares a COM work coordinate: a graphic object whose element data is exchanged as a fixed
 * 15-double array. It can be activated, saved to a file and given a work plane.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("83D594E5-4DC1-4E82-8B9E-4395D8D69CA5")]
    [TypeLibType(4288)]
    public partial interface IWorkCoordinate : IGraphicObject {
        
        /// <summary>
        /// Pass an array of 15 doubles for the server to fill; SetElement sends an array of the
        /// same size back.
        /// </summary>
        [DispId(1610743820)]
        [TypeLibFunc(64)]
        void GetElement([Out()] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        
        [DispId(1610743821)]
        [TypeLibFunc(64)]
        void SetElement([In()] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        
        [DispId(25)]
        void FireProgrammableEvent();
        
        [DispId(113)]
        void Activate();
        
        [DispId(115)]
        void Save([In()] [MarshalAs(UnmanagedType.BStr)] string File);
        
        /// <summary>
        /// WorkPlane is one property with get and set, DispId 116.
        /// </summary>
        [DispId(116)]
        ESPPLANE WorkPlane { get; [param: In()] set; }
    }
}
