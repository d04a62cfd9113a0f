/*
 * Declares a COM plane geometry object imported by CLSID. On top of the ComPlane interface it adds
 * a centre point, two direction vectors U and V, and a 10-double element transfer.
 */
using System;
using System.Runtime.InteropServices;
using EspritConstants;
using EspritGeometryBase;

namespace EspritGeometry
{
    [Guid("103CE22B-C8BE-4475-981E-CC67DA9E0407")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public partial class ComPlaneClass : ComPlane, ComPlane_Event
    {
        /// <summary>
        /// The DispIds here are written in hex. 0x10 and 0x11 are 16 and 17, and 0x15 and 0x16 are
        /// 21 and 22, so CenterPoint at 20 sits between them.
        /// </summary>
        [DispId(0x10)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement10([In, MarshalAs(UnmanagedType.LPArray, SizeConst = 10, ArraySubType = UnmanagedType.R8)] double[] Ele);

        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x11)]
        public virtual extern void GetElement10([Out, MarshalAs(UnmanagedType.LPArray, SizeConst = 10, ArraySubType = UnmanagedType.R8)] double[] Ele);

        [DispId(20)]
        public virtual extern IComPoint CenterPoint { get; set; }

        /// <summary>
        /// U and V are read and set as IComVector references through COM property calls.
        /// </summary>
        [DispId(0x15)]
        public virtual extern IComVector U { get; set; }

        [DispId(0x16)]
        public virtual extern IComVector V { get; set; }
    }
}
