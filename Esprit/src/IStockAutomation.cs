#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using System;
    using System.Security.Permissions;
    
    /// <summary>
    /// <para>Interface object = "IStockAutomation" 'Rev:"6.2 Rel. 10" Level "9"</para>
    /// </summary>
    /// <remarks>
    /// <para>Interface to manage single simFiles for material removal simulations.</para>
    /// </remarks>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual|
        System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("F6727A9A-296E-4F61-9ADA-928895E126F4")]
    public interface IStockAutomation
    {
        /// <summary>
        /// <para>Function GetState() As espStockAutomationState</para>
        /// <para>Returns the state of the stock simulation as one of the espStockAutomationState.</para>
        /// </summary>
        /// <param name="Operation">
        /// <para>[in] Operation: The operation that generates the simFiles</para>
        /// </param>
        /// <remarks>
        /// <para>This function will return eStockAutomationStateRunning as long as the simulation is running. This function is useful in case of using DoEvent in combination with an infinitive loop to wait until a simulation is done or stopped.</para>
        /// <para>e.g. Do : DoEvents : Loop While simState = eStockAutomationStateRunning.</para>
        /// <para>If this function returns eStockAutomationStateStopped the simulation is guaranteed to be stable and is not modified.</para>
        /// </remarks>
        [DispId(0x00000002)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        espStockAutomationState GetState([In, MarshalAs(UnmanagedType.Interface)] Operation Operation);
        
        /// <summary>
        /// <para>Function GetSpindleStartStocks() As Boolean</para>
        /// <para>Returns the stock simFiles for the given operation spindle and operation as one per blank.</para>
        /// </summary>
        /// <param name="spindleID">
        /// <para>[in] Long: The spindle ID of the spindle which should be simulated out.</para>
        /// </param>
        /// <param name="Operation">
        /// <para>[in] Operation: The operation that generates the simFiles</para>
        /// </param>
        /// <param name="pSimFiles">
        /// <para>[out] SAFEARRAY(String): The safe array containing the files.</para>
        /// </param>
        /// <remarks>
        /// <para>The operation should be selected in order to get the actual results. If the operation is out of date or not simulated or no blank is active, END_OF_LIST will be retrieved.</para>
        /// <para>In case of a failure or invalid input the function returns false.</para>
        /// </remarks>
        [DispId(0x00000003)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool GetSpindleStartStocks([In] int spindleID, [In, MarshalAs(UnmanagedType.Interface)] Operation Operation, out Array pSimFiles);
        
        /// <summary>
        /// <para>Function GetSpindleEndStocks() As boolean</para>
        /// <para>Returns the stock simFiles for the given operation spindle and operation as one per blank.</para>
        /// </summary>
        /// <param name="spindleID">
        /// <para>[in] Long: The spindle ID of the spindle which should be simulated out.</para>
        /// </param>
        /// <param name="Operation">
        /// <para>[in] Operation: The operation that generates the simFiles</para>
        /// </param>
        /// <param name="pSimFiles">
        /// <para>[out] SAFEARRAY(String): The safe array containing the files.</para>
        /// </param>
        /// <remarks>
        /// <para>The operation should be selected in order to get the actual results. If the operation is out of date or not simulated or no blank is active, END_OF_LIST will be retrieved.</para>
        /// <para>In case of a failure or invalid input the function returns false.</para>
        /// </remarks>
        [DispId(0x00000004)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.VariantBool)]
        bool GetSpindleEndStocks([In] int spindleID, [In, MarshalAs(UnmanagedType.Interface)] Operation Operation, out Array pSimFiles);
    }
}
