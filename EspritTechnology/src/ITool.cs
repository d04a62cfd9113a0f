namespace EspritTechnology
{
    /// <summary>
    /// Tool interface; 
    ///             contains information about the tools that machine holds.
    ///     
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.GuidAttribute("CEBCFC53-F992-4CD6-946F-C2E6ED9FEC91")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITool {
        
        /// <summary>
        /// Comment; 
        ///             a string of comments for the tool. It is used to clarify the tool.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        string Comment {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] set;}
        
        /// <summary>
        /// Coolant; 
        ///             the type of coolant that is used for this tool.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        EspritConstants.espCoolantType Coolant {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// CustomProperties; 
        ///             A collection object of the existing custom properties of this tool object.
        ///    
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        object CustomProperties {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] get;}
        
        /// <summary>
        /// SimulationColor; 
        ///             a 32-bit word to describe the color of this tool(or station) for simulation purpose
        ///     
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        int SimulationColor {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// SpindleDirection; 
        ///             the spindle direction condition when this tool is moving in machining process.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        EspritConstants.espSpindleDirection SpindleDirection {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// ToolID; 
        ///             a string to identify a tool. This string will be used to reference a tool in all
        ///             communications with the tooling database.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        string ToolID {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] set;}
        
        /// <summary>
        /// ToolMaterial; 
        ///             a string of name the tool material.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        string ToolMaterial {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] set;}
        
        /// <summary>
        /// ToolNumber; 
        ///             integer number assigned for this tool, e,g, T03.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        int ToolNumber {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// ToolStyle; 
        ///             tool type such as turning, drilling, etc.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        EspritConstants.espToolType ToolStyle {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// ToolUnit; 
        ///             the unit of length for the tool.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        EspritConstants.espUnitType ToolUnit {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// XTCLocation; 
        ///             the x-axis value of the tool change location.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        double XTCLocation {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// YTCLocation; 
        ///             the y-axis value of the tool change location.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        double YTCLocation {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// ZTCLocation; 
        ///             the z-axis value of the tool change location.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        double ZTCLocation {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// ToolShiftZ; 
        ///             the shifting value in Z direction after Tool is defined if Tool Is Shifted is checked
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        double ToolShiftZ {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// ToolShiftX; 
        ///             the shifting value in X direction after Tool is defined if Tool Is Shifted is checked
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        double ToolShiftX {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// ToolShiftY; 
        ///             the shifting value in Y direction after Tool is defined if Tool Is Shifted is checked
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        double ToolShiftY {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting1; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        double CustomSetting1 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting2; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        double CustomSetting2 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting3; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        double CustomSetting3 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting4; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        double CustomSetting4 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting5; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        double CustomSetting5 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting6; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        double CustomSetting6 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting7; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        double CustomSetting7 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting8; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        double CustomSetting8 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting9; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        double CustomSetting9 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// CustomSetting10; 
        ///             Non-Esprit reserved property settings, that can be freely assigned by programmer.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        double CustomSetting10 {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.R8)] set;}
        
        /// <summary>
        /// StationID; 
        ///             ID number of the station. Not effective for a holder.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        int StationID {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// TurretID; 
        ///             a machine-tool locator for synchronized operation.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        int TurretID {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// XTCMovement; 
        ///             the tool change movement for the x-axis.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        EspritConstants.espToolChangeMovementType XTCMovement {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// YTCMovement; 
        ///             the tool change movement for the y-axis.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        EspritConstants.espToolChangeMovementType YTCMovement {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
        
        /// <summary>
        /// ZTCMovement; 
        ///             the tool change movement for the z-axis.
        ///         
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        EspritConstants.espToolChangeMovementType ZTCMovement {[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)][param: System.Runtime.InteropServices.In()][param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.I4)] set;}
    }
}
