/*
 * Mirrors a native record of twelve doubles in declaration order, a point X, Y, Z followed by the
 * U, V and W triples, 96 bytes with no padding; Vx, the seventh field, sits at offset 6×8 = 48.
 */
using System.Runtime.InteropServices;

namespace Esprit
{
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct ESPPLANE
    {
        
        
        public double X;
        
        public double Y;
        
        public double Z;
        
        public double Ux;
        
        public double Uy;
        
        public double Uz;
        
        public double Vx;
        
        public double Vy;
        
        public double Vz;
        
        public double Wx;
        
        public double Wy;
        
        public double Wz;
    }
}
