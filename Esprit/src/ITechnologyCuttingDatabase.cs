#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using System;
    using System.Security.Permissions;
    
    /// <summary>
    /// <para>Interface object = "ITechnologyCuttingDatabase" 'Rev:"6.2 Rel. 8" Level "9"</para>
    /// </summary>
    /// <remarks>
    /// <para>This interface will be used to query the cutting database.</para>
    /// </remarks>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("FFC3E10E-01A6-46CE-9E6A-7DA515BFBA42")]
    public interface ITechnologyCuttingDatabase
    {
        /// <summary>
        /// <para>Function GetCutSettings(Technology As IDispatch, CuttingDataType As espCutSettingsType) As Boolean</para>
        /// <para>Returns if the database could find an appropriate set of cutting data for the given technology and type.</para>
        /// </summary>
        /// <param name="Technology">
        /// <para>[in] IDispatch: The technology object with a properly defined feed and material.</para>
        /// </param>
        /// <param name="CuttingDataType">
        /// <para>[in] espCutSettingsType: The cutting data that should be retrieved.</para>
        /// </param>
        /// <remarks>
        /// <para>If possible, the technology object will be updated with the found data.</para>
        /// <para>espCutSettingsType = the data that should be retrieved.</para>
        /// <para>Possible values:</para>
        /// <para>* eCutSettingsTypeCut</para>
        /// <para>* eCutSettingsTypeCutMin</para>
        /// <para>* eCutSettingsTypeCutMax</para>
        /// <para>* eCutSettingsTypeRapid</para>
        /// </remarks>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool GetCutSettings([In, MarshalAs(UnmanagedType.IDispatch)] object Technology, [In] espCutSettingsType CuttingDataType);
    }
}
