Imports System.Math

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Private WithEvents m_Application As ESPRIT.Application
    Private WithEvents m_Document As ESPRIT.Document
    Private WithEvents m_GraphicsCollection As ESPRIT.GraphicsCollection
    Private m_PictureBorder As Integer = 2
    Private m_PictureHeight As Integer = 60
    Private m_PictureWidth As Integer = 60
    Private m_FirstTime As Boolean = True

    Public Sub New(ByRef c As Connect)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyConnect = c

        m_Application = c.EspritApp
        m_Document = m_Application.Document
        m_GraphicsCollection = m_Document.GraphicsCollection
        m_VMTechnology = Nothing
        m_ChipControl = New ChipControlCalculator(m_Document.SystemUnit)

        Me.TimerForRenroraCall.Enabled = False

        'Initialize Form Appearance
        Utilities_Form.InitializeGroupAppearance(m_Appearance)

        'Initialize Global Application Colors
        Utilities_General.InitializeApplicationColors()

        'Store form controls in unsorted dictionary
        Utilities_Form.GetFormControls(Me.Controls, m_FormControls)

        'Initialize form with default values before laoding a new technology or previously sent technology
        If Me.InitializeFormWithDefaults = False Then
            ' When default initialization fails, the tab is removed and the form is closed.
            Me.RemoveTab()
            Me.Close()
        End If

        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        'Remember file names for processing 2-axis mill shapes
        Me.ParameterFile = m_Application.TempDir & "EspritToRenrora.xml"
        ' Fixed file names in the application temp folder, so every run uses the same paths.
        Me.GeometryFile = m_Application.TempDir & "EspritToRenrora.dxf"
        Me.RenroraFile = m_Application.TempDir & "RenroraRecords"

        'pointer to save operation parameters
        Me.PreviousFile = c.m_SaveParameterFile

        'allow keyboard functionality
        Me.KeyPreview = True

    End Sub

    Private Sub myGraphicsCollection_OnModify(ByVal GraphicsArray As Object)

        ' Changes are ignored while the 2-axis tab is not open.
        If Utilities_Form.DoesTabExist(m_Application, "RenroRa 2-Axis") < 0 Then Exit Sub

        Dim Count As Integer
        Dim theControlName As String
        Dim anItem As ESPRIT.GraphicObject
        theControlName = "lbxIslandFeatures"

        ' The graphics array is read from index 1 to its count.
        For Count = 1 To GraphicsArray.count
            anItem = CType(GraphicsArray(Count), ESPRIT.GraphicObject)
            If anItem.GraphicObjectType = EspritConstants.espGraphicObjectType.espGeometryMillTechType Then
                Utilities_Form.SynchronizeIslandBox(m_Document, m_FormControls, theControlName)
                ' One synchronization covers every changed item, so the loop stops at the first
                ' mill technology object.
                Exit For
            End If
        Next Count

    End Sub

    Private Sub BeforeClose() Handles ExitToolStripMenuItem.Click
        Me.ExitForm()
    End Sub

    Private Sub frm2dMillPocket_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Close form behavior
        m_SelectionSet = Nothing

    End Sub

    Private Sub frm2dMillPocket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Timer1.Enabled = False
    End Sub

    Private Sub AddTab()

        Dim result As Long

        'Exit sub if tab already exists
        If Utilities_Form.DoesTabExist(m_Application, "RenroRa 2-Axis") >= 0 Then Exit Sub

        Dim pms As ESPRIT.ProjectManager = MyConnect.EspritApp.ProjectManager
        Dim pmTabs As ESPRIT.PMTabs = pms.PMTabs

        'Remove the style flag from parent
        result = GetWindowLong(Me.Handle, -16L)
        ' Style index -16 is the window style word; the mask clears only the system-menu bit
        ' (&H80000) and keeps every other style bit before the form is re-parented.
        result = (result And (Not &H80000L)) 'Subtract
        SetWindowLong(Me.Handle, -16L, result)

        'Place the window in the collection of tabs
        pmTabs.Add(Me.Handle.ToInt32, "RenroRa 2-Axis", Me.Icon.Handle)

        ' make it a child of the project manager
        SetParent(Me.Handle.ToInt32, pmTabs.HWND)

        ' now make the tab active
        pmTabs.ActivateTab(pmTabs.Count)

        ' The project manager and tab COM references are released once the tab is placed.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(pms)
        pms = Nothing
        System.Runtime.InteropServices.Marshal.ReleaseComObject(pmTabs)
        pmTabs = Nothing

    End Sub
    Private Sub RemoveTab()

        Dim i As Integer

        'Exit sub if tab doesn't exist
        i = Utilities_Form.DoesTabExist(m_Application, "RenroRa 2-Axis")
        ' Exits when the lookup gives no tab above index 0; i is then used to fetch the handle of
        ' the tab to remove.
        If i <= 0 Then Exit Sub

        Dim pms As ESPRIT.ProjectManager = MyConnect.EspritApp.ProjectManager
        Dim pmTabs As ESPRIT.PMTabs = pms.PMTabs

        pmTabs.Remove(pmTabs.Item(i).HWND)

        ' Sets the active tab only when a second tab exists, so Item(2) is never read from a
        ' shorter list.
        If pmTabs.Count >= 2 Then
            'Temporary code to resolve the tab ordering problem
            pmTabs.ActiveTab = pmTabs.Item(2)
        End If

    End Sub

    ''' <summary>
    ''' Loads the form from an existing technology, or from the saved file and defaults, sets depths
    ''' from the feature geometry and opens the tab.
    ''' </summary>
    Public Sub Process(ByVal TechType As EspritConstants.espTechnologyType,
                       Optional ByRef VMTechnology As EspritTechnology.Technology = Nothing,
                       Optional ByVal EditMode As Boolean = False,
                       Optional ByRef InEdit As Boolean = False)
        Me.m_GroupItems = GetGroupItems(m_Document)
        Dim myFeatureSet As ESPRIT.FeatureSet = Nothing

        'Create a new tab
        Me.AddTab()

        m_InEdit = EditMode
        m_FirstTime = False

        Dim myDoc As ESPRIT.Document = MyConnect.EspritApp.Document 'get a reference to the active document

        'Initialize form with a new technology or with a previously created technology
        m_TechType = TechType

        Utilities_General.m_EditMode = EditMode
        ' With a technology passed in, the form reflects its stored values; without one, depth,
        ' clearance and depth of cut come from the geometry and unit defaults.
        If Not (VMTechnology Is Nothing) Then

            Utilities_Form.InitializeFormWithTechnology(myDoc, m_FormControls, VMTechnology)

            'Initialize highlight colors based on operation/form Type
            Me.InitializeHighlights()

            Dim myOp As ESPRIT.Operation = Utilities_General.GetOperationFromGroup(myDoc, VMTechnology.TechnologyType)
            ' Without an operation, no depth or feature set can be read, so the form closes before
            ' m_VMTechnology is set.
            If myOp Is Nothing Then
                MsgBox(" Cannot get Operation for existing technology ", , " RenroRa")
                Me.ExitForm()
                Exit Sub
            End If
            'Get the depth, draft angle, and temporary feature set
            Utilities_General.GetInfoFromOperationFeature(myOp,
                                                          m_FeatureDepth, m_FeatureDraft,
                                                          m_FeatureMinZ, m_FeatureMaxZ,
                                                          myFeatureSet)

        Else
            'Initialize form with a new technology and default values
            Me.InitializePreviousForm()

            'Get the depth, draft angle, and feature set for a new technology
            Utilities_General.GetInfoFromGroupFeature(myDoc,
                                                      m_FeatureDepth, m_FeatureDraft,
                                                      m_FeatureMinZ, m_FeatureMaxZ,
                                                      myFeatureSet)

            Me.Total_Depth.Text = Utilities_Form.FormatDouble(m_FeatureDepth)
            If m_Document.SystemUnit = EspritConstants.espUnitType.espINCH Then
                ' Inch clearance is the top of the feature plus 0.5, rounded up to a whole inch,
                ' e.g. max Z 1.2 gives 1.7, then 2.
                Me.Rapid_Plane_Z.Text = Utilities_Form.FormatDouble(Ceiling(m_FeatureMaxZ + 0.5))
            Else
                ' Metric clearance is at least 5 above the top, rounded up to the next 10, e.g.
                ' max Z 12 gives 17, then 1.7 tens, then 20; max Z 0 gives 10.
                Me.Rapid_Plane_Z.Text = Utilities_Form.FormatDouble(Ceiling((m_FeatureMaxZ + 5) / 10) * 10)
            End If

            ' A zero depth is written as "0.0", replacing the formatted value set above.
            If m_FeatureDepth = 0 Then Me.Total_Depth.Text = "0.0"

            If m_Document.SystemUnit = EspritConstants.espUnitType.espINCH Then
                ' Default depth of cut depends on the document unit: 0.5 in inch, 20.0 in metric.
                Me.Depth_Of_Cut.Text = ".5"
            Else
                Me.Depth_Of_Cut.Text = "20.0"

            End If
        End If

        'Sets the form level variable for later use.
        '+++++++++++++++++++++++++++++++++++++++++++
        m_ParentFeatureSet = myFeatureSet

        ' The island box shows only when one item is grouped and no feature set was found.
        If (m_Document.Group.Count > 1) Or
           (Not (m_ParentFeatureSet Is Nothing)) Then
            m_ShowIslandBox = False 'For future development
        Else
            m_ShowIslandBox = True 'For future development
        End If

        ' The work setup box applies only to Rest and Pocket technologies.
        m_ShowWorkSetupBox = ((m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Rest) Or
                              (m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Pocket))

        'After initialization
        Utilities_Form.InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        Me.InitializeOverrideBox()

        'Show the project manager
        m_Application.ProjectManager.Visible = True
        myDoc.Refresh()

        System.Runtime.InteropServices.Marshal.ReleaseComObject(myDoc)
        myDoc = Nothing

        m_VMTechnology = VMTechnology

        'Prepare command for STL Generation
        Dim digitizeFilterOnTool() As EspritConstants.espDigitizeType
        digitizeFilterOnTool = Nothing

        'Create default select set to query work pieces
        Me.m_SelectionSet = m_Document.SelectionSets.Add(Guid.NewGuid.ToString)
        m_SelectionSet.DigitizeMask = digitizeFilterOnTool
        m_Document.ActiveSelectionSet = m_SelectionSet
        m_UpdateTextBox = Nothing
        OperationName.Focus()

        ' Each pair links the two units of one value, so editing one field updates the other.
        Utilities_Form.MakeMasterSlaveControl(Spindle_Speed_RPM, Spindle_Speed_SPM)
        Utilities_Form.MakeMasterSlaveControl(Feedrate_PM, Feedrate_PT)
        Utilities_Form.MakeMasterSlaveControl(Ramp_Feedrate_PM, Ramp_Feedrate_PT)
        ' Derives the dependent fields from the per-minute values loaded above.
        ComputeFeedsAndSpeeds(Nothing, "PM")

        Dim i As Integer
        With tabMillPocketing.TabPages
            ' Clears every tab image so that only the selected tab shows the marker image.
            For i = 0 To .Count - 1
                .Item(i).ImageIndex = "-1"
            Next
        End With
        tabMillPocketing.SelectedTab.ImageIndex = 1

        'Initialize Form's Appearance
        InitializeFormAppearance()

        'Configure the visibility of Tab Pages
        Call Me.ConfigureTabPages()

    End Sub

    Private Sub MenuPanelSelection(ByVal value As Integer)
        tabMillPocketing.SelectedIndex = value


    End Sub

    Private Sub InitializePreviousForm()
        'can capitalize on information stored in the select case on the basis of technology type
        If m_EditMode = False Then
            Me.InitializeFormWithDefaults()
            Call Utilities_IO.InitializeFormWithFile(m_Document,
                                                     m_FormControls,
                                                     TechToString(m_TechType, 2),
                                                     False,
                                                     Me.PreviousFile,
                                                     "#")

            'Initialize highlight colors based on operation/form Type
            Me.InitializeHighlights()

            Me.OperationName.Text = "RenroRa"

            ' A tool name not found in the document is replaced by a placeholder.
            If DoesToolExist(m_Document, ToolName.Text) = False Then
                ToolName.Text = "?????"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the operation and, for the open, floor, rest and pocket types, its rest-machining
    ''' children, then closes the form.
    ''' </summary>
    Public Sub RebuildTheProcess(ByRef VMTechnology As EspritTechnology.Technology,
                                 ByVal TechType As EspritConstants.espTechnologyType,
                                 Optional ByVal ParentOpID As Integer = -666)
        ' Sub to re-generate operation being modified when consecutive value changed in
        ' SetMilldefaultsBox.
        ' *****************************************************************************************
        m_ParentFeatureSet = Nothing

        m_ShowIslandBox = False

        Me.Cursor = Cursors.WaitCursor
        ToolStripStatusLabel1.Text = "RenroRa process is rebuilding"
        ' A negative count signals a failed rebuild, and child operations are then skipped.
        Dim ProcessCount As Integer = ProcessRebuild(VMTechnology, TechType, False)

        If ProcessCount >= 0 Then
            ToolStripStatusLabel1.Text = "RenroRa process is complete"


            If (m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Open) Or
                (m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Floor) Or
                (m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Rest) Or
               (m_TechType = EspritConstants.espTechnologyType.espMillPocketingType2Axis_Pocket) Then
                ' ParentOpID is passed through as given, including its default of -666 when the
                ' caller omits it.
                Dim result As Boolean = ProcessChildrenRestOperations(ParentOpID)
                If result = False Then
                    ToolStripStatusLabel1.Text = "RenroRa process of Rest Children has failed"
                    Me.Cursor = Cursors.Default
                End If
            End If

        Else
            ToolStripStatusLabel1.Text = "RenroRa process has failed"
            Me.Cursor = Cursors.Default
        End If

        ' The cursor is restored and the form exits on every path, whether the rebuild succeeded
        ' or failed.
        Me.Cursor = Cursors.Default
        Me.ExitForm()

    End Sub

End Class
