// Stand-in for the host's type library EspritGraphicsIO, which can't be had here. It declares only
// the types the interop parts use, and only the member they implement explicitly (IDisplay.Plot).
// The GUIDs are this stand-in's own.
using System.Runtime.InteropServices;

namespace EspritGraphicsIO
{
    [ComImport, Guid("D88591B2-F12E-43BD-BC35-4C6C3C5A118E"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDisplayOutput { }

    [ComImport, Guid("7BCD7EF7-4E2A-416E-8D10-15A89B152EA9"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPlot { }

    [ComImport, Guid("AD985711-AF5C-45D0-B433-BB79DCB407F8"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDisplay
    {
        [DispId(1)] void Plot([MarshalAs(UnmanagedType.Interface)] IDisplayOutput __MIDL__IPlot0000);
    }

    [ComImport, Guid("DE3F91D4-A4B5-4073-9F5C-C67EE042941D"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDigitize { }

    [ComImport, Guid("A4DD8C50-70A3-4341-8398-426EE9CBD2BB"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface GraphicObjectMasks { }

    [StructLayout(LayoutKind.Sequential)]
    public struct DIGITIZEITEM { }

    [StructLayout(LayoutKind.Sequential)]
    public struct MASK128 { }
}
