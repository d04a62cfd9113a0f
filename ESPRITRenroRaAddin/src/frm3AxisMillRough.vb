Imports System.Math
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Threading
Imports ESPRIT.KBMMGR_UI
Imports System.Runtime.InteropServices

'***************************************************************
'
' This is the Rough Pocket forms program for RenroRa.
'
'**************************************************************
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components that are not controls; disposing it disposes
    ''' everything that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlTabStrip As System.Windows.Forms.Panel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FillerPanel As System.Windows.Forms.Panel
    Friend WithEvents lbxPreviousOperations_ID As System.Windows.Forms.ListBox
    Friend WithEvents boxWorkSetup As System.Windows.Forms.GroupBox
    Friend WithEvents tboxHeadID As System.Windows.Forms.TextBox
    Friend WithEvents cboxHeadID As System.Windows.Forms.ComboBox
    Friend WithEvents lblHeadID As System.Windows.Forms.Label
    Friend WithEvents tboxSpindleName As System.Windows.Forms.TextBox
    Friend WithEvents boxWorkSetup_size As System.Windows.Forms.Label
    Friend WithEvents cboxSpindleName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpindleName As System.Windows.Forms.Label
    Friend WithEvents btnWorkSetup As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents btnChipThicknessControl As System.Windows.Forms.Button
    Friend WithEvents CheckAllowance As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel

#Region "Public Dlls"

    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As IntPtr) As Integer
    ''' <summary>
    ''' The path ".\RenroRaResources.dll" is relative, so Windows resolves it against the process's
    ''' current directory, not the folder this add-in was loaded from. The library is loaded on the
    ''' first call, and if it is not found there, that call throws DllNotFoundException.
    ''' spindleSpeed, feedrate and stepover are passed ByRef, so the caller hands in the current
    ''' values and must read them back afterwards, because the dialog can overwrite them.
    ''' </summary>
    Private Declare Function displayChipControlDialogEx Lib ".\RenroRaResources.dll" (ByVal clientVersion As Integer, ByVal toolDiametger As Double, ByVal depthOfCut As Double, ByVal numFlutes As Integer, ByRef spindleSpeed As Integer, ByRef feedrate As Double, ByRef stepover As Double, ByVal metric As Boolean) As Integer

    ' Submit 2D jobs to our RenroRa Engine as XML and DXF files.
    Private Declare Function submitRenroRa2dJobXMLDXF Lib ".\RenroRaEngines.dll" (ByVal xmlPath As String, ByVal dxfPath As String, ByVal license As Integer) As Integer

    ' Submit 3D jobs to our RenroRa Engine as XML and an array of STL files.
    ' We handle STL files broken into groups for Part, Material, and Check Parts.
    Private Declare Function submitRenroRa3dJobXMLSTLArrays Lib ".\RenroRaEngines.dll" (ByVal xmlPath As String, ByVal numPart As Integer, ByVal PartPath() As String, ByVal numMaterial As Integer, ByVal MaterialPath() As String, ByVal numCheck As Integer, ByVal CheckPath() As String, ByVal license As Integer) As Integer

    ' Submit 3D jobs to our RenroRa Engine as XML and an array of STL files
    Private Declare Function submitRenroRa3dJobXMLSTLDXFArrays Lib ".\RenroRaEngines.dll" (ByVal xmlPath As String, ByVal numPart As Integer, ByVal PartPath() As String, ByVal numMaterial As Integer, ByVal MaterialPath() As String, ByVal numCheck As Integer, ByVal CheckPath() As String, ByVal BoundaryPath As String, ByVal license As Integer) As Integer

    ' Submit 3D REST Roughing Jobs
    Private Declare Function submitStockRemoval3xJobSTLArrays Lib ".\RenroRaEngines.dll" (ByVal numMaterial As Integer, ByVal MaterialPath() As String, ByVal numToolPaths As Integer, ByVal ToolPathFiles() As String, ByVal ToolRadius() As Double, ByVal ToolCornerRadius() As Double, ByVal zMin As Double, ByVal Tolerance As Double) As Integer

    ' Obtain the Stock Cache for the given Job ID
    Private Declare Function getStockCacheBinaryFile Lib ".\RenroRaEngines.dll" (ByVal JobID As Integer, ByVal stockCachePath As String) As Integer

    ' Submit 3D REST Finishing Jobs
    Private Declare Function submitRenroRa3dRestJobXMLSTLDXFArrays Lib ".\RenroRaEngines.dll" (ByVal xmlPath As String, ByVal numPart As Integer, ByVal PartPath() As String, ByVal stockCachePath As String, ByVal numCheck As Integer, ByVal CheckPath() As String, ByVal BoundaryPath As String, ByVal license As Integer) As Integer

    ' Obtain the Toolpath Records for the given Job ID
    Private Declare Function getToolpathRecordsBinaryFile Lib ".\RenroRaEngines.dll" (ByVal JobID As Integer, ByVal OutputFile As String) As Integer

    ''' <summary>
    ''' This only reads a progress value for the job and opens no window. It is resolved the same
    ''' way as the other ".\" libraries: against the current directory, on first call.
    ''' </summary>
    Private Declare Function getProgress Lib ".\RenroRaEngines.dll" (ByVal JobID As Integer) As Double
    ''' <summary>
    ''' This call lives in RenroRaResources.dll while getProgress lives in RenroRaEngines.dll.
    ''' Either library can be missing on its own, and the failure shows only when one of its
    ''' functions is first called.
    ''' </summary>
    Private Declare Function displayProgressDialogForJobId Lib ".\RenroRaResources.dll" (ByVal JobID As Integer) As Integer

    ''' <summary>
    ''' Because SetLastError is set, Marshal.GetLastWin32Error returns the Win32 error code after a
    ''' call that returns IntPtr.Zero. A zero return means the window was not reparented; otherwise
    ''' the previous parent's handle comes back.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetParent", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    End Function

    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' SetWindowLong replaces the whole value at the given index. To change one style bit, read the
    ''' current style with GetWindowLong, change that bit, and write the result back. Writing a bare
    ''' constant would clear every other style bit. The A suffix selects the ANSI entry points.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

#End Region

#Region "Public Object Variables and Constants"

    Dim Expand As Boolean
    Dim boxHeight As Integer                ' stores the expanded height of the ToolpathBoundary box
    Dim btnHeight As Integer                ' stores the expanded top position of the btnToolPathBoundary button
    Dim TimeCount As Integer
    Dim MyConnect As Connect

    ''' <summary>
    ''' Win32 window-menu style bit. Clearing it, as style And Not &amp;H80000, removes the
    ''' title-bar system menu together with its close, minimise and maximise buttons.
    ''' </summary>
    Private Const WS_SYSMENU As Integer = &H80000
    ''' <summary>
    ''' Win32 index of the window style for GetWindowLong and SetWindowLong. Negative indices select
    ''' system values; zero and above address extra window memory.
    ''' </summary>
    Private Const GWL_STYLE As Integer = (-16)

    Private m_Application As Esprit.Application
    ''' <summary>
    ''' Declared WithEvents so Handles clauses in this form receive the document's COM events.
    ''' Assigning Nothing detaches those handlers, and assigning another document moves them to that
    ''' document.
    ''' </summary>
    Friend WithEvents m_Document As Esprit.Document

    Private m_VMUParameters As RenroraParameters
    Private m_JobID As Integer

    Private m_UpdateTextBox As TextBox

    Private m_ShowWorkSetupBox As Boolean
    Private m_ShowUseFeedAndSpeed As Boolean
    Private m_VMTechnology As EspritTechnology.Technology
    Private m_TechType As EspritConstants.espTechnologyType
    Private m_FormControls() As Control
    Private m_FormControls_Save() As String

    Private m_Appearance As Utilities_Form.GroupAppearance

    Private m_Boxes() As GroupBox
    Private m_Button As Button
    Private m_Expand As Boolean
    Private m_boxHeight As Integer
    Private m_btnHeight As Integer

    Private m_HighLightChainNames() As String
    Private m_HighLightChainWeight() As Integer
    Private m_HighLightOperationIDs() As Integer
    Private m_HighLightOperationWeight() As Integer
    Private m_SelectionSet As Esprit.SelectionSet
    Private m_MinPoint_Stock As EspritGeometry.ComPoint
    Private m_MaxPoint_Stock As EspritGeometry.ComPoint
    Private m_MinPoint_StockPart As EspritGeometry.ComPoint
    Private m_MaxPoint_StockPart As EspritGeometry.ComPoint
    Private m_MinPoint_StockPartCheck As EspritGeometry.ComPoint
    Private m_MaxPoint_StockPartCheck As EspritGeometry.ComPoint
    Private m_GroupItems() As Esprit.GraphicObject

    Private ParameterFile As String
    Private BoundaryFile As String
    Private RenroraFile As String
    Private PreviousFile As String

    Private m_InEdit As Boolean

#End Region

End Class
