/*
 * Declares a COM graphic-object interface that passes element data in and out as a flat array of
 * doubles and can fire a programmable event.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("E7BE0C21-A487-41A4-9A86-4D363098B346")]
    [TypeLibType(4288)]
    public interface IUnknownElement : IGraphicObject {
        
        /// <summary>
        /// The array is declared with a fixed count of 15 doubles, so pass one of that size.
        /// </summary>
        [DispId(1610743820)]
        [TypeLibFunc(64)]
        void GetElement([Out()] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        
        [DispId(1610743821)]
        [TypeLibFunc(64)]
        void SetElement([In()] [MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        
        [DispId(25)]
        void FireProgrammableEvent();
    }
}
