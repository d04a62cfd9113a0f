/*
 * Defines a record that pairs a colour with a curvature value, for exchange with COM.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// With sequential layout and Pack 8, the 4-byte Color is padded to 8 bytes, so Curvature sits
    /// at offset 8 and the struct is 16 bytes.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8), Guid("0D24FEB2-565A-4374-B164-E3376B68302F")]
    public struct COLORVALUEPAIR
    {
        /// <summary>
        /// The type library treats this uint as an OLE_COLOR value.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        public uint Color;
        public double Curvature;
    }
}
