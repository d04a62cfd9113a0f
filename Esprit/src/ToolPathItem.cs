/*
 * Lays out one tool path entry for COM: a type code, an auxiliary code, fifteen doubles of element
 * data and an IDispatch object.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;
    using EspritConstants;    

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    [Guid("8995AAF4-60D7-4CFD-A4F3-E7E341E34536")]
    public struct ToolPathItem
    {
        public espToolPathItemType Type;
        public int AuxCode;
        /// <summary>
        /// ByValArray embeds the fifteen doubles inline in the native struct instead of pointing to
        /// them.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=15, ArraySubType=UnmanagedType.R8)]
        public double[] ElementData;
        [MarshalAs(UnmanagedType.IDispatch)]
        public object data;
    }
}
