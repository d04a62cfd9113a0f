#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using EspritComBase;
    using System;
    
    /// <summary>
    /// <para>Interface object = "ISolidWorksFile" 'Rev:"6.2 Rel. 7" Level "9"</para>
    /// </summary>
    /// <remarks>
    /// <para>This object will be used to manage SolidWorks design files.</para>
    /// </remarks>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("30B44A66-BFCB-4726-9142-175655B7AC5A")]
    public interface ISolidWorksFile
    {
        /// <summary>
        /// <para>Function ConfigurationCount()</para>
        /// <para>Returns the number of configurations in the given SolidWorks file.</para>
        /// </summary>
        /// <param name="FilePath">
        /// <para>[in] String: The path to the SolidWorks file.</para>
        /// </param>
        /// <remarks>
        /// <para>The given SolidWorks file will be dynamically loaded, the number of configurations will be extracted and the SolidWorks file will be unloaded.</para>
        /// <para>Depending on the number and/or complexity of the models in the file, this will take a while.</para>
        /// <para>After this batch SolidWorks is available for usage.</para>
        /// </remarks>
        [DispId(9)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.I4)]
        int ConfigurationCount([In, MarshalAs(UnmanagedType.BStr)] string FilePath);
        
        /// <summary>
        /// <para>ConfigurationName()</para>
        /// <para>Returns the name of the specified configuration num in the given SolidWorks file.</para>
        /// </summary>
        /// <param name="FilePath">
        /// <para>[in] String: The path to the SolidWorks file.</para>
        /// </param>
        /// <param name="ConfigNb">
        /// <para>[in] Integer: The number of the configuration.</para>
        /// </param>
        /// <remarks>
        /// <para>The given SolidWorks file will be dynamically loaded, the number of configurations will be extracted and the SolidWorks file will be unloaded.</para>
        /// <para>Depending on the number and/or complexity of the models in the file, this will take a while.</para>
        /// <para>After this batch SolidWorks is available for usage.</para>
        /// <para>The first configuration has number 1.</para>
        /// </remarks>
        [DispId(0x0000000A)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ConfigurationName([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In] int ConfigNb);
        
        /// <summary>
        /// <para>ConfigurationDescription()</para>
        /// <para>Returns the description of the specified configuration num in the given SolidWorks file.</para>
        /// </summary>
        /// <param name="FilePath">
        /// <para>[in] String: The path to the SolidWorks file.</para>
        /// </param>
        /// <param name="ConfigNb">
        /// <para>[in] Integer: The number of the configuration.</para>
        /// </param>
        /// <remarks>
        /// <para>The given SolidWorks file will be dynamically loaded, the number of configurations will be extracted and the SolidWorks file will be unloaded. Depending on the number and/or complexity of the models in the file, this will take a while. After this batch SolidWorks is available for usage.</para>
        /// <para>The first configuration has number 1.</para>
        /// </remarks>
        [DispId(0x0000000B)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ConfigurationDescription([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In] int ConfigNb);
        
        /// <summary>
        /// <para>IsConfigurationDataAvailable()</para>
        /// <para>Checks whether a valid configuration data for the given SolidWorks file exists.</para>
        /// </summary>
        /// <param name="FilePath">
        /// <para>[in] String: The path to the SolidWorks file.</para>
        /// </param>
        /// <param name="ConfigNb">
        /// <para>[in] Integer: The number of the configuration.</para>
        /// </param>
        /// <remarks>
        /// <para>If the configuration contents matches the SolidWorks file return true, If necessary, update the configuration database for the selected file.</para>
        /// </remarks>
        [DispId(0x0000000C)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool IsConfigurationDataAvailable([In, MarshalAs(UnmanagedType.BStr)] string FilePath, [In] int ConfigNb);
    }
}
