namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using System;
    
    /// <summary>
    /// <para>Interface object = "IToolPath" 'Rev:"Rel. 3" Level "3"</para>
    /// <para>Used for the new ESPRIT Dynamic Simulation functions of ESPRIT 2003 to maintain stacks of toolpath items with the same structure as used for Simulation.</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Reflection.DefaultMemberAttribute("ItemCopy")]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("31C51871-7256-486E-B83A-6026AB28041A")]
    public partial interface IToolPath
    {
        /// <summary>
        /// <para>Function ItemCopy() As ToolPathItem</para>
        /// <para>Gets a copy of item Index.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        [DispId(0x00000000)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ToolPathItem ItemCopy([In] int Index);
        
        /// <summary>
        /// <para>Sub Add(pToolPathItem As ToolPathItem)</para>
        /// <para>Adds the given ToolPathItem on to to toolpath).</para>
        /// </summary>
        /// <param name="pToolPathItem">
        /// <para>[in] ToolPathItem: The ToolPathItem which will be added.</para>
        /// </param>
        [DispId(0x00000001)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add([In] ref ToolPathItem pToolPathItem);
        
        /// <summary>
        /// <para>Sub Insert(Index As Long, pToolPathItem As ToolPathItem)</para>
        /// <para>Inserts the given ToolPathItem to toolpath before item with index.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="pToolPathItem">
        /// <para>[in] ToolPathItem: The ToolPathItem which will be inserted.</para>
        /// </param>
        [DispId(0x00000004)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Insert([In] int Index, [In] ref ToolPathItem pToolPathItem);
        
        /// <summary>
        /// <para>Sub Remove(Index As Long, NumberOfItems As Long)</para>
        /// <para>Removes a number of items from toolpath.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="NumberOfItems">
        /// <para>[in] Long: Number of items removed from position Index starting with Index.</para>
        /// </param>
        [DispId(0x00000003)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index, [In, Optional, DefaultParameterValue(1)] int NumberOfItems);
        
        /// <summary>
        /// <para>Sub Replace(Index As Long, pToolPathItem As ToolPathItem)</para>
        /// <para>Replace the item Index in teh ToolPathManager with the given one.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="pToolPathItem">
        /// <para>[in] ToolPathItem: The ToolPathItem which will replace the existing one.</para>
        /// </param>
        [DispId(0x00000005)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Replace([In] int Index, [In] ref ToolPathItem pToolPathItem);
        
        /// <summary>
        /// <para>Sub Close()</para>
        /// <para>Close the ToolPathManager.</para>
        /// </summary>
        /// <remarks>
        /// <para>Has to be called after finishing the writing process and/or just to make sure the file is properly closed.</para>
        /// </remarks>
        [DispId(0x00000006)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Close();
        
        /// <summary>
        /// <para>Function ItemCopyArray() As ToolPathItem()</para>
        /// <para>Obtain an array with NumberOfItems ToolPathItems starting with item Index from ToolPathManager.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="NumberOfItems">
        /// <para>[in] Long: Number of items to obtain in the array.</para>
        /// </param>
        /// <remarks>
        /// <para>In addition to the ItemCopy method this method will provide an array for probably faster reading from a big toolpath. But it still requires a copy of a part of the ToolPathManager.</para>
        /// </remarks>
        [DispId(0x00000007)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Array ItemCopyArray([In] int Index, [In] int NumberOfItems);
        
        /// <summary>
        /// <para>Sub AddArray(pVal As Variant)</para>
        /// <para>Adds the given array of ToolPathItems on to the toolpath.</para>
        /// </summary>
        /// <param name="pVal">
        /// <para>[in] Variant: The array of ToolPathItems which will be added (array allways from one to dimension).</para>
        /// </param>
        /// <remarks>
        /// <para>This method will provide a faster way of filling out a toolpath compared to the Add method calling 300 times. Since the ActiveX communication is only required once.</para>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x00000008)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddArray([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] 
                      ref Array pVal);
        
        /// <summary>
        /// <para>Sub InsertArray(Index As Long, pVal As Variant)</para>
        /// <para>Inserts the given array of ToolPathItems on to the toolpath before item Index..</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="pVal">
        /// <para>[in] Variant: The array of ToolPathItems which will be inserted (array allways from one to dimension).</para>
        /// </param>
        /// <remarks>
        /// <para>This method will provide a faster way of filling out a toolpath compared to the Add method calling 300 times. Since the ActiveX communication is only required once.</para>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x00000009)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void InsertArray([In] int Index, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] 
                         ref Array pVal);
        
        /// <summary>
        /// <para>Sub ReplaceArray(Index As Long, pVal As Variant)</para>
        /// <para>Replaces the content of the MaanegerToolPath array from Index with the given array of ToolPathItems.</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Number (base index is 1) of the item in the ToolPathManager.</para>
        /// </param>
        /// <param name="pVal">
        /// <para>[in] Variant: The array of ToolPathItems which will replace the original ones (array allways from one to dimension).</para>
        /// </param>
        /// <remarks>
        /// <para>This method will provide a faster way of filling out a toolpath compared to the Add method calling 300 times. Since the ActiveX communication is only required once.</para>
        /// <para>Since in COM the safearray is either passed to or returned from the function; the given parameter will be ignored.</para>
        /// </remarks>
        [DispId(0x0000000A)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReplaceArray([In] int Index, [In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(ToolPathItem))] 
                          ref Array pVal);
    }
}
