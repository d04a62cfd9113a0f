Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    '*********************************************************
    '*    Global declarations
    '*********************************************************
    Private m_PictureBorder As Integer = 2
    Private m_PictureHeight As Integer = 60
    Private m_PictureWidth As Integer = 60

    Private m_FirstTime As Boolean = True
    ' Left out: m_Document is the WithEvents field of frm3AxisMillRough.vb, which the code assigns.
#If False Then
    Private ReadOnly Property m_Document() As Esprit.Document
#End If

    Public Sub New(ByRef c As Connect)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyConnect = c
        m_Application = c.EspritApp
        m_Document = m_Application.Document
        ' The job's parameters for the engine, with the defaults for this document's units.
        m_VMUParameters = New RenroraParameters(m_Document.SystemUnit, VMU_OperationType.MillRough_3X)

        '*********************************************************
        '*    New RenroRa form open - set default State
        '*    This code needs to be here if user closes form via X in upper
        '*    right of form - the form click method will not trigger
        '*********************************************************

        m_VMTechnology = Nothing
        m_Appearance = New GroupAppearance
        InitializeGroupAppearance(m_Appearance)
        InitializeApplicationColors()
        GetFormControls(Me.Controls, m_FormControls)

        ' If the defaults cannot be loaded, the tab is removed and the form is closed.
        If InitializeFormWithDefaults() = False Then
            Call RemoveTab()
            Me.Close()
        End If

        ' TempDir is joined without a separator, so it must already end in one. These files carry
        ' parameters and boundaries to the toolpath engine.
        ParameterFile = m_Application.TempDir & "EspritToRenrora.xml"
        BoundaryFile = m_Application.TempDir & "EspritToRenrora_Boundary.dxf"
        RenroraFile = m_Application.TempDir & "RenroraRecords"
        PreviousFile = c.m_SaveParameterFile

        ' KeyPreview lets the form see key presses before its child controls, so Esc reaches
        ' Form_KeyPress whichever control has focus.
        KeyPreview = True

    End Sub

    Private Sub BeforeClose() Handles ExitToolStripMenuItem.Click
        Call ExitForm()
    End Sub

    Private Sub Form_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Convert.ToInt32(e.KeyChar) = 27 Then 'Esc key
            ExitForm()
        End If
    End Sub

    Private Sub frm3AxisMillRough_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If you need to add code to process the data, then exclude control names from the control_changed sub.
        ' Otherwise chaos ensues.

        Timer1.Enabled = False

    End Sub

    Private Sub frm3AxisMillRough_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The selection set is cleared when the form closes, so it is not kept after the form is
        ' gone.
        m_SelectionSet = Nothing
    End Sub

    Private Sub AddTab()

        ' The form is not added a second time if a tab with this caption already exists.
        If DoesTabExist(m_Application, "RenroRa 3-Axis") >= 0 Then
            Exit Sub
        End If

        Dim lExStyle As Long
        Dim oProjectManager As Esprit.ProjectManager = MyConnect.EspritApp.ProjectManager
        Dim oPMTabs As Esprit.PMTabs = oProjectManager.PMTabs

        ' GWL_STYLE is read before it is changed so that only the WS_SYSMENU bit is cleared and
        ' every other style bit is written back unchanged.
        lExStyle = GetWindowLong(Me.Handle, GWL_STYLE)
        ' The system menu is cleared so the form has no close box of its own once it sits inside
        ' the tab; closing goes through ExitForm instead.
        Call SetWindowLong(Me.Handle, GWL_STYLE, lExStyle And Not WS_SYSMENU)
        oPMTabs.Add(Me.Handle.ToInt32,
                    "RenroRa 3-Axis",
                    CInt(Me.Icon.Handle))
        ' The form is reparented into the project manager's tab host window. Without this, the tab
        ' would be registered while the form still floats as its own top-level window.
        Call SetParent(Me.Handle.ToInt32,
                       oPMTabs.HWND)
        ' The new tab is expected at the last index, so activating Count brings it to the front.
        oPMTabs.ActivateTab(oPMTabs.Count)

        ' The COM references taken in this method are released here so they are not held after the
        ' method returns.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(oProjectManager)
        oProjectManager = Nothing
        System.Runtime.InteropServices.Marshal.ReleaseComObject(oPMTabs)
        oPMTabs = Nothing

    End Sub

    Private Sub RemoveTab()
        Dim iReturn As Integer
        iReturn = DoesTabExist(m_Application, "RenroRa 3-Axis")

        If iReturn > 0 Then
            With MyConnect.EspritApp.ProjectManager
                With .PMTabs
                    .Remove(.Item(iReturn).HWND)
                    ' After the removal, tab 2 is activated only when at least two tabs remain.
                    If .Count >= 2 Then
                        .ActiveTab = .Item(2)
                    End If
                End With

            End With
        End If

    End Sub

End Class
