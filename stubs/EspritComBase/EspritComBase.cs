// Stand-in for the host's type library EspritComBase, which can't be had here: only the types
// that the interop parts use (ComFaults, the fault list some geometry methods hand back).
namespace EspritComBase
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("CE3C89F9-724A-44E9-92FA-C665754AF42D")]
    public interface ComFaults
    {
    }
}
