/*
 * Wraps a COM print-setup object that loads and saves an ESPPAGESETUP per unit type.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("123B6733-F57D-4EA2-A543-4AF7B5BD942D"), ComImport]
    public class ConfigurationPrintSetupClass : IConfigurationPrintSetup, ConfigurationPrintSetup
    {
        /// <summary>
        /// The page setup comes back by value as a struct.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern ESPPAGESETUP LoadSettings([In] EspritConstants.espUnitType Unit);
        /// <summary>
        /// PageSetup is passed by reference but marked [In], so the marshaller's direction is
        /// caller to COM only.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveSettings([In] EspritConstants.espUnitType Unit, [In] ref ESPPAGESETUP PageSetup);
    }
}
