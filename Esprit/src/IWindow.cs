/*
 * Declares a COM view window that callers drive directly: fitting, refreshing, zooming, panning,
 * rotating and switching to a named espView. It also reads and writes view mask flags, brackets
 * dynamics with begin and end calls, and attaches a simulation view.
 */
namespace Esprit {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// No InterfaceType attribute is given, so the default dual layout applies. Member order maps
    /// to vtable slots, and reordering members would send calls to the wrong methods.
    /// </summary>
    [ComImport()]
    [Guid("5EA6E570-9CA8-4FA9-8ABE-EE03CBF6F1D8")]
    [TypeLibType(4288)]
    public interface IWindow {
        
        [DispId(10)]
        void Fit();
        
        [DispId(11)]
        void Refresh();
        
        /// <summary>
        /// Center is optional; when a C# caller leaves it out, Type.Missing is passed in the
        /// VARIANT.
        /// </summary>
        [DispId(12)]
        void Zoom([In()] double Scale, [In()] [Optional()] [MarshalAs(UnmanagedType.Struct)] object center);
        
        [DispId(13)]
        void ZoomOut();
        
        [DispId(14)]
        void Pan([In()] [MarshalAs(UnmanagedType.Interface)] Point position1, [In()] [MarshalAs(UnmanagedType.Interface)] Point position2);
        
        [DispId(15)]
        void ZoomArea([In()] [MarshalAs(UnmanagedType.Interface)] Point corner1, [In()] [MarshalAs(UnmanagedType.Interface)] Point corner2);
        
        [DispId(16)]
        void Rotate([In()] double Angle1, [In()] double Angle2, [In()] double Angle3);
        
        [DispId(17)]
        void SetView([In()] EspritConstants.espView View);
        
        [DispId(20)]
        [TypeLibFunc(64)]
        void SetActiveView();
        
        [DispId(23)]
        void AttachSimulationView([In()] [MarshalAs(UnmanagedType.IDispatch)] object SimuView);
        
        /// <summary>
        /// GetMask and SetMask read and write one flag for each espViewMaskType value.
        /// </summary>
        [DispId(25)]
        bool GetMask([In()] EspritConstants.espViewMaskType ViewMask);
        
        [DispId(26)]
        void SetMask([In()] EspritConstants.espViewMaskType ViewMask, [In()] bool newVal);
        
        [DispId(29)]
        void BeginDynamics();
        
        [DispId(30)]
        void EndDynamics();
    }
}
