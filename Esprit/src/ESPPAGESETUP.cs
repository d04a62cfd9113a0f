/*
 * Mirrors a native record laid out in field order; with Pack=8, ScaleFactor starts on an 8-byte
 * boundary, so padding follows the 2-byte PrintWindow.
 */
using System.Runtime.InteropServices;
using EspritConstants;

namespace Esprit
{
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct ESPPAGESETUP
    {
        
        
        public espPrintOrientation Orientation;
        
        public short PrintWindow;
        
        public double ScaleFactor;
        
        public double Xpo;
        
        public double Ypo;
        
        public espPrintResolution Resolution;
    }
}
