/*
 * Wraps a COM element whose raw data can be read or written as fifteen doubles through two hidden
 * calls. The element can also fire a programmable event.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using EspritConstants;

    [ComImport]
    [Guid("E7BE0C22-A487-41A4-9A86-4D363098B346")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public partial class UnknownElementClass : IUnknownElement, UnknownElement
    {
        /// <summary>
        /// The caller allocates Ele, which is marshalled as a C-style array declared for 15
        /// doubles. The COM side writes the values into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000c)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        /// <summary>
        /// Counterpart of GetElement. The same 15-double layout is passed in for the COM side to
        /// read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000d)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void FireProgrammableEvent();
    }
}
