#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    /// <summary>
    /// <para>Interface object = "ISpindle" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IHeadSpindleTurret object = "HeadSpindleTurret" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("A0CF3A4A-24F6-4905-9126-C8A2581339A4")]
    public partial interface ISpindle : IHeadSpindleTurret
    {
        /// <summary>
        /// <para>function GetStartTurningProfile() As FeatureChain</para>
        /// <para>Get Spindle Start Turning Profile</para>
        /// </summary>
        [DispId(0x0000003C)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        FeatureChain GetStartTurningProfile();
        
        /// <summary>
        /// <para>function GetCustomMachineAxis() As CustomMachineAxis</para>
        /// <para>Get Spindle Custom (TAU) Machine Axis</para>
        /// </summary>
        [DispId(0x0000003D)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CustomMachineAxis GetCustomMachineAxis();
    }
}
