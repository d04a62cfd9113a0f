#pragma warning disable CS1591

namespace Esprit
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritConstants;
    using System;
    
    /// <summary>
    /// <para>Interface object = "IToolBar" 'Rev:"6.2 Rel. 8" Level "1"</para>
    /// <para>Implements IDockingBar object = "DockingBar" 'Rev:"6.2 Rel. 8" Level "0"</para>
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation|
        System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible|
        System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("19B93A94-9401-4DBA-93C3-326967C6649E")]
    public partial interface IToolBar : IDockingBar
    {
        /// <summary>
        /// <para>Sub Move(Left As Variant, Top As Variant, Width As Variant, Height As Variant)</para>
        /// <para>Only for floating Toolbars. Returns or sets Position and Size of the the object.</para>
        /// </summary>
        /// <param name="Left">
        /// <para>[in] Variant (optional): Sets or returns the left edge of the object relative to the form that owns it. Long.</para>
        /// </param>
        /// <param name="Top">
        /// <para>[in] Variant (optional): Sets or returns the top edge of the object relative to the form that owns it. Long.</para>
        /// </param>
        /// <param name="Width">
        /// <para>[in] Variant (optional): Sets or returns the width of an object. Long.</para>
        /// </param>
        /// <param name="Height">
        /// <para>[in] Variant (optional): Sets or returns the height of an object. Long.</para>
        /// </param>
        [DispId(0x00000007)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Move([In, Optional, MarshalAs(UnmanagedType.Struct)] object Left, 
                  [In, Optional, MarshalAs(UnmanagedType.Struct)] object Top, 
                  [In, Optional, MarshalAs(UnmanagedType.Struct)] object Width, 
                  [In, Optional, MarshalAs(UnmanagedType.Struct)] object Height);
        
        /// <summary>
        /// <para>Sub Dock(DockLocation As espToolBarPosition)</para>
        /// <para>Dock the ToolBar</para>
        /// </summary>
        /// <param name="DockLocation">
        /// <para>[in] espToolBarPosition: Dock position of ToolBar</para>
        /// </param>
        [DispId(0x00000008)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Dock([In] espToolBarPosition DockLocation);
        
        /// <summary>
        /// <para>Sub Float(Top As Long, Left As Long)</para>
        /// <para>Float the ToolBar</para>
        /// </summary>
        /// <param name="Top">
        /// <para>[in] Long: Top Position</para>
        /// </param>
        /// <param name="Left">
        /// <para>[in] Long: Left Position</para>
        /// </param>
        [DispId(0x00000009)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Float([In] int Top, [In] int Left);
        
        /// <summary>
        /// <para>Sub AddSeparator(Position As Variant)</para>
        /// <para>Adds a Separator to the ToolBar</para>
        /// </summary>
        /// <param name="Position">
        /// <para>[in] Variant (optional): Position where to Insert. Can be a Button, if so insert before Button</para>
        /// </param>
        [DispId(0x00000067)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddSeparator([In, Optional, MarshalAs(UnmanagedType.Struct)] object Position);
        
        /// <summary>
        /// <para>Function Add(Type As espToolBarControl, Name As String, Command As Long, Position As Variant) As ToolBarControl</para>
        /// <para>Add a Control to the ToolBars</para>
        /// </summary>
        /// <param name="Type">
        /// <para>[in] espToolBarControl: Type of Control</para>
        /// </param>
        /// <param name="Name">
        /// <para>[in] String: Name of Control, used as Tool-Tip Text</para>
        /// </param>
        /// <param name="Command">
        /// <para>[in] Long: ID of callback Command</para>
        /// </param>
        /// <param name="Position">
        /// <para>[in] Variant (optional): Position where to insert. Can be a Button, if so insert before Button</para>
        /// </param>
        /// <remarks>
        /// <para>Not fully implemented, don't use</para>
        /// </remarks>
        [DispId(0x00000068)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ToolBarControl Add([In] espToolBarControl Type, 
                           [In, MarshalAs(UnmanagedType.BStr)] string Name, 
                           [In] int Command, 
                           [In, Optional, MarshalAs(UnmanagedType.Struct)] object Position);
        
        /// <summary>
        /// <para>Sub Remove(Index As Long)</para>
        /// <para>Remove a ToolBar from Collection</para>
        /// </summary>
        /// <param name="Index">
        /// <para>[in] Long: Position of Item in Collection</para>
        /// </param>
        [DispId(0x00000069)]
        [MethodImplAttribute(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index);
    }
}
