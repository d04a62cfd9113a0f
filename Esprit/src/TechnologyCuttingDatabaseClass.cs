/*
 * Exposes a COM cutting-data database through one call, GetCutSettings, which the runtime forwards
 * to the native object.
 */
namespace Esprit
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using EspritConstants;

    [Guid("996E1D89-291F-4004-893F-C6F9545D589D")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class TechnologyCuttingDatabaseClass : ITechnologyCuttingDatabase, TechnologyCuttingDatabase
    {
        /// <summary>
        /// Technology is passed as a plain IDispatch pointer, and the enum value selects which kind
        /// of cut settings to look up. The bool is the COM method's result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern bool GetCutSettings([In, MarshalAs(UnmanagedType.IDispatch)] object Technology, [In] espCutSettingsType CuttingDataType);
    }
}
