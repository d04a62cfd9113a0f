Option Explicit On

Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PictureBox_OD As System.Windows.Forms.PictureBox
    Friend WithEvents pnlWorkType_Image As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_RadialTool As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_RadialWall As System.Windows.Forms.PictureBox
    Friend WithEvents boxWorkSetup As System.Windows.Forms.GroupBox
    Friend WithEvents tboxHeadID As System.Windows.Forms.TextBox
    Friend WithEvents cboxHeadID As System.Windows.Forms.ComboBox
    Friend WithEvents tboxSpindleName As System.Windows.Forms.TextBox
    Friend WithEvents cboxSpindleName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpindleName As System.Windows.Forms.Label
    Friend WithEvents boxWorkSetup_size As System.Windows.Forms.Label
    Friend WithEvents lblHeadID As System.Windows.Forms.Label
    Friend WithEvents btnWorkSetup As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlIncrementalDepth As System.Windows.Forms.Panel
    Friend WithEvents pboxConstantDepth As System.Windows.Forms.PictureBox
    Friend WithEvents pboxVaryingDepth As System.Windows.Forms.PictureBox
    Friend WithEvents cboxIncrementalDepth As System.Windows.Forms.ComboBox
    Friend WithEvents lblIncrementalDepth As System.Windows.Forms.Label
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpandAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollapseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemDefaultAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabPocket_Calculator As System.Windows.Forms.TabPage
    Friend WithEvents boxChipControl As System.Windows.Forms.GroupBox
    Friend WithEvents tboxCalculateWhich As System.Windows.Forms.TextBox
    Friend WithEvents cboxCalculateWhich As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents boxChipControl_size As System.Windows.Forms.Label
    Friend WithEvents ccStepoverPercent As System.Windows.Forms.TextBox
    Friend WithEvents ccXYFeedPT As System.Windows.Forms.TextBox
    Friend WithEvents ccCutSpeedSPM As System.Windows.Forms.TextBox
    Friend WithEvents ccStepover As System.Windows.Forms.TextBox
    Friend WithEvents ccXYFeedPM As System.Windows.Forms.TextBox
    Friend WithEvents ccCutSpeedRPM As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnChipControl As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ccChipThickness As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCancelChipControl As System.Windows.Forms.Button
    Friend WithEvents btnApplyChipControl As System.Windows.Forms.Button
    Friend WithEvents btnCalculateChipControl As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ccMaterialRemovalRate As System.Windows.Forms.TextBox
    Friend WithEvents btnChipThicknessControl As System.Windows.Forms.Button
    Friend WithEvents boxPolarInterpolation As System.Windows.Forms.GroupBox
    Friend WithEvents boxPolarInterpolation_size As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PolarInterpolationText As System.Windows.Forms.Label
    Friend WithEvents PolarInterpolation As System.Windows.Forms.ComboBox
    Friend WithEvents Rotary_Rollup As System.Windows.Forms.Button

#Region "Form Member Variables"

    Private Expand As Boolean
    Private boxHeight As Integer
    Private btnHeight As Integer
    Private TimeCount As Integer

    '' reference to MyConnect class
    Private MyConnect As Connect

    '' reference to ChipControlCalculator class
    Private m_ChipControl As ChipControlCalculator

    '' reference to Renrora parameters
    Private m_VMUParameters As RenroraParameters

    '' JobID for RenroraEngines
    Private m_JobID As Integer

    '' Variables used to handle when and when not to update the size of the picture
    ''   when the feedrate changes by *USER INPUT*.
    Private m_UpdateTextBox As System.Windows.Forms.TextBox

    '' For displaying the Feed and Speed
    ''
    ''   This is used to determine if you have metric units in ESPRIT and the Tech file
    ''   is using metric units.  or imperial units in ESPRIT and the tech file is using
    ''   metic units.  In the metric unit cases you dont want to change the units.  In
    ''   the case of ESPRIT being imperial units and the Technology file being metric
    ''   units you man want to change the Feed and Spped that is displayed in unites of
    ''   meteres rather than inches
    Private m_TechTypeFactor As Integer

    '' For displaying the Feed and Speed
    Private m_TechType As EspritConstants.espTechnologyType
    Private m_VMTechnology As EspritTechnology.Technology

    'Form controls and groups
    Private m_FormControls() As System.Windows.Forms.Control
    Private m_FormControls_Save() As String

    Private m_Appearance As Utilities_Form.GroupAppearance
    Private m_Boxes() As System.Windows.Forms.GroupBox
    Private m_Button As System.Windows.Forms.Button
    Private m_Expand As Boolean
    Private m_boxHeight As Integer
    Private m_btnHeight As Integer

    '' The Image Pictures Box

    '' These variables are used to hold a list of chain names and depths that
    ''  either the user has selected or ESPRIT features that have been selected
    ''  to highlight in the graphics window after the events have taken place to
    ''  that particular object (click, mouse over etc)
    Private m_HighLightChainNames() As String
    Private m_HighLightChainWeight() As Integer

    '' To get the selected subroutine features in the feature set
    Private m_SelectionSet As Esprit.SelectionSet

    '' This needs to be here for backward compatability
    '' ESPRIT code uses these for sorting Depths
    Private m_FeatureDepth As Double
    Private m_FeatureDraft As Double
    Private m_FeatureMaxZ As Double
    Private m_FeatureMinZ As Double
    Private m_GroupItems() As Esprit.GraphicObject

    '' These paths hold the name of the XML and the geometry files
    Private ParameterFile As String
    Private GeometryFile As String
    Private RenroraFile As String
    Private PreviousFile As String

    '' In and not in edit mode
    Private m_InEdit As Boolean

    '' These need to be here to support the scanor code
    Private m_ParentFeatureSet As Esprit.FeatureSet

    Private m_ShowIslandBox As Boolean
    Private m_ShowWorkSetupBox As Boolean
    Private m_ShowUseFeedAndSpeed As Boolean

#End Region

    ''' <summary>
    ''' Style bit for the window's system menu, which also carries the title-bar close box. Clearing
    ''' it in the GWL_STYLE value removes that menu from the window.
    ''' </summary>
    Private Const WS_SYSMENU As Integer = &H80000
    ''' <summary>
    ''' Index passed to GetWindowLong and SetWindowLong to read or write the window's style bits,
    ''' which is where WS_SYSMENU lives.
    ''' </summary>
    Private Const GWL_STYLE As Integer = -16

    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As IntPtr) As Integer

    ''' <summary>
    ''' The ".\" prefix makes the loader resolve the DLL against the process's current directory,
    ''' not this assembly's folder. That directory must hold RenroRaEngines.dll when the first call
    ''' is made. A Declare binds lazily, so a missing DLL or entry point surfaces as an exception at
    ''' the first call, not when the form loads. With no Ansi or Unicode keyword, a Declare marshals
    ''' its strings as ANSI, so paths with characters outside the system code page will not reach
    ''' the engine intact.
    ''' </summary>
    Private Declare Function submitRenroRa2dJobXMLDXF Lib ".\RenroRaEngines.dll" (ByVal xmlPath As String, ByVal dxfPath As String, ByVal dummy As Integer) As Integer
    Private Declare Function getToolpathRecordsBinaryFile Lib ".\RenroRaEngines.dll" (ByVal JobID As Integer, ByVal OutputFile As String) As Integer
    Private Declare Function getProgress Lib ".\RenroRaEngines.dll" (ByVal JobID As Integer) As Double

    ''' <summary>
    ''' Lives in a different DLL from the engine calls above but follows the same current-directory
    ''' rule, so both DLLs must be present in that one folder.
    ''' </summary>
    Private Declare Function displayProgressDialogForJobId Lib ".\RenroRaResources.dll" (ByVal JobID As Integer) As Integer
    ''' <summary>
    ''' Tool diameter, depth of cut, flute count and the metric flag are inputs only. Spindle speed,
    ''' feedrate and stepover are ByRef, so the dialog can overwrite the caller's variables with the
    ''' values it returns. The caller should therefore hold those three values in variables it
    ''' expects to change. A Boolean parameter is marshalled by default as a 4-byte Win32 BOOL,
    ''' where zero is false and any other value is true.
    ''' </summary>
    Private Declare Function displayChipControlDialogEx Lib ".\RenroRaResources.dll" (ByVal clientVersion As Integer, ByVal toolDiametger As Double, ByVal depthOfCut As Double, ByVal numFlutes As Integer, ByRef spindleSpeed As Integer, ByRef feedrate As Double, ByRef stepover As Double, ByVal metric As Boolean) As Integer

    ''' <summary>
    ''' SetLastError is set so that Marshal.GetLastWin32Error reports the reason a failed reparent
    ''' returned IntPtr.Zero. Read it immediately after the call, before any other interop call
    ''' overwrites it. CharSet has no effect here because no strings are passed.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' The alias binds to the ANSI entry point exported by user32. Used with GWL_STYLE, it returns
    ''' the current style bits so they can be changed and written back with SetWindowLong.
    ''' </summary>
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Writes the whole style value in one step. Read the current value with GetWindowLong first
    ''' and change only the bits intended, or every other style bit of the window is replaced.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

End Class
