#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using System;
    
    /// <summary>
    /// <para>Interface object = "ISync" 'Rev:"6.2 Rel. 8" Level "9"</para>
    /// </summary>
    /// <remarks>
    /// <para>A sync has an own coordinate system and contains spindles. It represents a code that can be put to control. Sync can be used to take over the main spindle from one to another. A sync has a tag, that can be used to name it.</para>
    /// </remarks>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("C5721940-1D02-11D6-8330-0090275C8BEC")]
    public interface ISync
    {
        /// <summary>
        /// <para>Property Nodes(x) As ESPSYNCNODE</para>
        /// <para>Return or set an array containing the defining sync nodes. When setting sync nodes use this function once for each node</para>
        /// </summary>
        [DispId(0x00000002)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ESPSYNCNODE))]
        Array get_Nodes();
        
        /// <summary>
        /// <para>Property Nodes(x) As ESPSYNCNODE</para>
        /// <para>Return or set an array containing the defining sync nodes. When setting sync nodes use this function once for each node</para>
        /// </summary>
        [DispId(0x00000002)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_Nodes([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ESPSYNCNODE))] 
                       ref Array pVal);
    }
}
