/*
 * Mirrors a native 4×4 matrix of doubles field for field, so the declaration order fixes the
 * memory layout: sixteen 8-byte values, 128 bytes, with no padding.
 */
using System.Runtime.InteropServices;

namespace Esprit
{
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct ESPMATRIX4
    {
        
        
        /// <summary>
        /// For example, M23 sits at offset (1×4+2)×8 = 48 bytes.
        /// </summary>
        public double M11;
        
        public double M12;
        
        public double M13;
        
        public double M14;
        
        public double M21;
        
        public double M22;
        
        public double M23;
        
        public double M24;
        
        public double M31;
        
        public double M32;
        
        public double M33;
        
        public double M34;
        
        public double M41;
        
        public double M42;
        
        public double M43;
        
        public double M44;
    }
}
