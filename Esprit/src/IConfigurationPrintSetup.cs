/*
 * Declares the COM interface that moves page setup settings between .NET and the native
 * application as an ESPPAGESETUP struct. A unit type is passed with each call.
 */
namespace Esprit
{
    using System;
    using System.ComponentModel.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("FEC4E359-4265-4012-A1B0-1B132C23C531")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface IConfigurationPrintSetup
    {
        
        /// <summary>
        /// The struct is returned by value and copied into a managed ESPPAGESETUP.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        ESPPAGESETUP LoadSettings(
                        [In()]
                        EspritConstants.espUnitType Unit);

        /// <summary>
        /// PageSetup is passed by ref, so the struct goes to the native side as a pointer rather
        /// than as a copy on the stack.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void SaveSettings(
                        [In()]
                        EspritConstants.espUnitType Unit, 
                        [In()]
                        ref ESPPAGESETUP PageSetup);
    }
}
