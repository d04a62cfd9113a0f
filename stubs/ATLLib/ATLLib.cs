// Stand-in for the host's type library ATLLib, which can't be had here: only the interface that
// EspritProperties.IAmbientDispatch names as its base (which declares the members again itself).
// The GUID is this stand-in's own.
using System.Runtime.InteropServices;

namespace ATLLib
{
    [ComImport, Guid("48D4D18E-5EFE-4FEE-B012-8C0ECCB58E79"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IAxWinAmbientDispatch { }
}
