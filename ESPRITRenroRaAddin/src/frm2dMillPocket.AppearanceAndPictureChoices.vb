Option Strict Off
Option Explicit On

Imports System.Math
Imports EspritTechnology
Imports EspritGeometry
Imports EspritFeatures
Imports VB = Microsoft.VisualBasic
Imports System
Imports ESPRIT.KBMManagerUI

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

#Region "frm2dMillPocket Form Appearance"

    Private Sub InitializeFormAppearance()

        ' While m_FirstTime is True, the LocationChanged handlers below skip their resizing. This
        ' lets layout move controls without firing ReConfigureTextBoxes or the ToolName width
        ' update. It is set back to False only at the end of this routine.
        m_FirstTime = True

        Dim numMenuItems As Integer
        Dim MenuItemTitles() As String
        Dim MPocketing As Utilities_Form.MenuPanel
        Dim tWidth As Integer
        Dim tHeight As Integer

        Dim tLeft As Integer
        Dim tTop As Integer

        Dim X_spacing As Integer
        Dim Y_spacing As Integer

        Dim CADMenuGroup As Integer
        Dim CADMenuStep As Integer
        Dim CADMenuStepHSize As Integer

        tWidth = 500
        tHeight = 23

        'Lengths and Spacing
        X_spacing = 20
        Y_spacing = 75

        tLeft = 10
        tTop = 10

        'Set the Form's background color
        Me.BackColor = Utilities_General.vmlBigBox

        'Size the tab control first
        tabMillPocketing.Width = Me.Width

        ' One time only...
        ' This puts the little command bar on the top of the screen
        CADMenuGroup = 2
        CADMenuStepHSize = 40   'minimum size
        CADMenuStep = 23        'wanted height
        CADMenuStepHSize = 10   'spacing on the group box
        boxMillPocket_5.BackColor = Utilities_General.vmlGroupBox
        boxMillPocket_5.Width = tabMillPocketing.Width
        ' Two CADMenuGroup margins around one 23 pixel step give a 27 pixel bar. The buttons sit
        ' at Top 2, leaving 2 pixels above and below them.
        boxMillPocket_5.Height = CADMenuStep + 2 * CADMenuGroup
        boxMillPocket_5.Top = 0
        ' The tab control starts right under the command bar, which sits at Top 0.
        tabMillPocketing.Top = boxMillPocket_5.Top + boxMillPocket_5.Height

        'Repetitve stuff next
        'PictureBox_OK
        PictureBox_OK.Top = CADMenuGroup
        PictureBox_OK.Left = 0
        PictureBox_OK.Height = CADMenuStep
        PictureBox_OK.Width = 47

        'PictureBox_Cancel 
        PictureBox_Cancel.Top = CADMenuGroup
        PictureBox_Cancel.Left = PictureBox_OK.Left + PictureBox_OK.Width + 2
        PictureBox_Cancel.Height = CADMenuStep
        PictureBox_Cancel.Width = 60

        'PictureBox_Lightbulb
        PictureBox_Lightbulb.Top = CADMenuGroup
        PictureBox_Lightbulb.Left = PictureBox_Cancel.Left + PictureBox_Cancel.Width + 5
        PictureBox_Lightbulb.Height = CADMenuStep
        PictureBox_Lightbulb.Width = 35

        'PictureBox_Help
        PictureBox_Help.Top = CADMenuGroup
        PictureBox_Help.Height = CADMenuStep
        PictureBox_Help.Width = 49
        ' Help is aligned to the right edge of the bar with a 5 pixel gap. The filler below
        ' stretches from the Lightbulb to Help, 2 pixels from each.
        PictureBox_Help.Left = boxMillPocket_5.Width - PictureBox_Help.Width - 5

        'Adjust the Filler Picture Box to fit between the Lightbulb and Help button
        FillerPanel.Top = boxMillPocket_5.Top
        FillerPanel.Left = PictureBox_Lightbulb.Left + PictureBox_Lightbulb.Width + 2
        FillerPanel.Width = PictureBox_Help.Left - FillerPanel.Left - 2
        FillerPanel.Height = boxMillPocket_5.Height
        FillerPanel.BackColor = boxMillPocket_5.BackColor

        ' ************************************************
        ' Begin setting Tab Control appearance.
        ' ************************************************

        'Fix the rest tech type appearance
        InitializeRestAppearance()

        'Next set up the General tab layout
        tabPocket_General.BackColor = Utilities_General.vmlBigBox
        tabPocket_General.Width = Me.Width - 10

        'Width for all the picturebox menu items on this page
        X_spacing = tabPocket_General.Width - 12

        'Let's set up the appearance for each of the boxes which comprise our tab panels....

        '*****************************
        'Set frm2dMillPocketing Tab Panel #1... (General) *************************************************************
        '*****************************
        'boxMillPocket_1 ... 'Title: Type of Milling Process
        'boxMillPocket_2 ... 'Select the Tool to be used for Machining
        'boxWorkSetup ... 'Work Setup 

        'Width for all the picturebox menu items on this page
        m_Appearance.FormWidth = tabPocket_General.Width - 12 'one more time just for m_Appearance being global

        'Should the "UseFeed..." checkbox be displayed?  
        m_ShowUseFeedAndSpeed = False

        'Installing these in order greatly simplifies all the height calculations
        boxMillPocket_1_Appearance()
        boxMillPocket_2_Appearance()
        boxWorkSetup_Appearance()
        boxMillPocket_3_Appearance()
        boxMillPocket_4_Appearance()

        '*****************************
        'Set frm2dMillPocketing Tab Panel #2... (Strategy) *************************************************************
        '*****************************
        'boxMillPocket_6 ... 'Roughing Pass Strategy
        'boxMillPocket_7 ... 'Rapid Approach motion
        'boxMillPocket_8 ... 'Plunging Motion Choice
        'boxMillPocket_9 ... 'Geometry Stock errors...
        'boxMillPocket_10 ... 'Run Depth
        'boxPolarInterpolation

        'This calls all the rest of Appearance routines, so that heights can be adjusted properly...
        tabPocket_Strategy.BackColor = Utilities_General.vmlBigBox
        tabPocket_Strategy.Width = tabPocket_General.Width
        boxPolarInterpolation_Appearance()
        boxMillPocket_6_Appearance()
        boxMillPocket_7_Appearance()
        boxMillPocket_8_Appearance()
        boxMillPocket_9_Appearance()
        boxMillPocket_10_Appearance()

        '*****************************
        'Set frm2dMillPocketing Tab Panel #3... (Pocket) *************************************************************
        '*****************************
        'boxMillPocket_11 ... 'Pocket Milling Technique, Including Wrap and Laser
        'boxIslandFeatures

        tabPocket_Pocket.BackColor = Utilities_General.vmlBigBox
        tabPocket_Pocket.Width = tabPocket_General.Width

        ' Exactly one of boxRotaryMachining and boxMillPocket_11 ends up visible. For wrap, the
        ' rotary box takes the position of boxMillPocket_11.
        boxRotaryMachining.Visible = False
        boxMillPocket_11.Visible = False

        If m_TechType = EspritConstants.espTechnologyType.espMillWrapInfo Then
            boxRotaryMachining.Top = boxMillPocket_11.Top
            boxRotaryMachining.Left = boxMillPocket_11.Left
            boxRotaryMachining.Visible = True
            boxRotaryMachining_Appearance()
        Else
            boxMillPocket_11.Visible = True
            boxMillPocket_11_Appearance()
        End If

        boxIslandFeatures_Appearance()

        '*****************************
        'Set frm2dMillPocketing Tab Panel #4... (Links) *************************************************************
        '*****************************

        tabPocket_Links.BackColor = Utilities_General.vmlBigBox
        tabPocket_Links.Width = tabPocket_General.Width
        btnMillPocket_16.BackColor = Utilities_General.vmlButton
        btnMillPocket_16.Width = X_spacing
        btnMillPocket_16.Height = tHeight

        'boxMillPocket_12 ... 'Finish Link with Existing Technology Groups...
        boxMillPocket_12_Appearance()

        'boxMillPocket_13 ... 'Machining Priority (also used on the "Pocket" Panel
        boxMillPocket_13_Appearance()

        'Use this later on to correctly resize the treeview and the tab strip
        StatusStrip.BringToFront()
        ' Since boxMillPocket_5 is at Top 0, the tab control starts at its bottom and ends at the
        ' top of the status strip.
        tabMillPocketing.Height = StatusStrip.Top - boxMillPocket_5.Height

        'And now we are ready to select our new Data Entry / View Pages.....
        Select Case m_TechType
            ' Titles are listed in display order. Side milling and finishing get no third page,
            ' and wrap shows "Wrap" where other types show "Pocket".
            Case EspritConstants.espTechnologyType.espMillSideMillInfo, EspritConstants.espTechnologyType.espMillFinishInfo
                ReDim MenuItemTitles(2)
                MenuItemTitles(0) = "General"
                MenuItemTitles(1) = "Strategy"
                MenuItemTitles(2) = "Links"

            Case EspritConstants.espTechnologyType.espMillWrapInfo
                ReDim MenuItemTitles(3)
                MenuItemTitles(0) = "General"
                MenuItemTitles(1) = "Strategy"
                MenuItemTitles(2) = "Wrap"
                MenuItemTitles(3) = "Links"

            Case Else
                ReDim MenuItemTitles(3)
                MenuItemTitles(0) = "General"
                MenuItemTitles(1) = "Strategy"
                MenuItemTitles(2) = "Pocket"
                MenuItemTitles(3) = "Links"

        End Select

        'Tab Strip first
        pnlTabStrip.Top = tabMillPocketing.Top
        pnlTabStrip.Left = tabMillPocketing.Left
        ' The strip fills the width to the left of the General page.
        pnlTabStrip.Width = tabPocket_General.Left

        'Use this later on to correctly resize the treeview and the tab strip
        pnlTabStrip.Height = StatusStrip.Top - boxMillPocket_5.Height

        ' Anchored top, bottom and left, so the strip stretches with the form height but keeps its
        ' width.
        pnlTabStrip.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left

        MPocketing = New Utilities_Form.MenuPanel(pnlTabStrip, MenuItemTitles, Utilities_General.vmlTabStrip, Utilities_General.vmlGroupBox)

        AddHandler MPocketing.MenuPanelSelection, AddressOf MenuPanelSelection

        'Done, this section should have us ready to draw...
        m_FirstTime = False

    End Sub

    Private Sub InitializeRestAppearance()
        'This sub is called from InitializeFormAppearance, see previous line...

        ' Get rid of extraneous info on rest panel
        '       stock attack angle and z penetration for rst mch
        ' after you select rest, get rid of the the
        ' step over
        ' step down
        ' roughing order
        ' out of the roughing passes section
        ' and type control

        'Sets the Rest Factor
        m_TechTypeFactor = 1

        ' Non-rest types leave m_TechTypeFactor at 1, which keeps the 5 pixel gap above
        ' boxMillPocket_9 in the plunge handlers. Rest types reach the end of this routine and set
        ' it to 0, where boxMillPocket_9 has zero height, so no gap is left for it.
        If Not (IsRest(m_TechType)) Then Exit Sub

        'boxMillPocket_9 ... 'Geometry Stock errors...
        'If its a Rest tool hide this portion of parameters
        boxMillPocket_9.Visible = False
        '20091105 added because was still taking up space
        boxMillPocket_9.Height = 0
        ' The _size text boxes hold box heights as text, as boxMillPocket_8_size does for the
        ' restore after a plunge choice. This one is kept at 0 to match the hidden box.
        boxMillPocket_9_size.Text = "0"

        ' and get rid of parameters which we don't use...
        Total_Depth.Visible = False
        Top_Material_Z.Visible = False
        Through_Depth.Visible = False
        cboxIncrementalDepth.Visible = False
        lblMillPocket_33.Visible = False
        lblMillPocket_35.Visible = False
        lblMillPocket_36.Visible = False
        lblIncrementalDepth.Visible = False
        btnMillPocket_18.Visible = False
        btnMillPocket_19.Visible = False

        ' Depth_Of_Cut and its label move up into the row of the hidden Total_Depth, so the box
        ' can shrink to a single row.
        lblMillPocket_34.Top = Total_Depth.Top
        Depth_Of_Cut.Top = Total_Depth.Top

        ' Box height is one text box row plus 23 and 20 pixels of margin. With a 20 pixel text box
        ' this gives 63. The same value is written to boxMillPocket_10_size.
        boxMillPocket_10.Height = Total_Depth.Height + 23 + 20
        boxMillPocket_10_size.Text = Format(boxMillPocket_10.Height)

        'finally, delete the Pocket page
        Dim nLoop As Integer
        ' Exit For after the removal is required. Remove shifts later controls down one index, but
        ' the loop bound was fixed when the loop started, so continuing would skip a control and
        ' then run past the end of the collection.
        For nLoop = 0 To tabMillPocketing.Controls.Count - 1
            If tabMillPocketing.Controls(nLoop).Name = "tabPocket_Pocket" Then
                tabMillPocketing.Controls.Remove(tabMillPocketing.Controls(nLoop))
                Exit For
            End If
        Next
        m_TechTypeFactor = 0
    End Sub

    ''' <summary>
    ''' Returns True once the rest fields are filled. Non-rest types get placeholder values, with
    ''' -666 as the operation ID, and succeed at once. Rest types return False when the tool has no
    ''' positive diameter, when no earlier operation is found, or when GetRestMillPreviousParameters
    ''' fails.
    ''' </summary>
    Private Function InitializeRestParameters() As Boolean

        ' initializes the rest parameters to what was specified by the something
        ' assuming there was a previous machining using this tool diameter
        InitializeRestParameters = False
        Dim toolDiameter As Double
        Dim OpId As Integer
        Dim smoothingRadius As Double
        Dim XYOffset As Double
        Dim PrevToolDia As Double

        If Not (IsRest(m_TechType)) Then
            Previous_OperationID.Text = "-666"
            Previous_SmoothingRadius.Text = "0.0"
            Previous_ToolDiameter.Text = "0.0"
            Previous_XYStockToLeave.Text = "0.0"
            InitializeRestParameters = True
            Exit Function
        End If

        ' The diameter is only checked here. A tool without a positive diameter ends the routine
        ' with False before any operation is looked up.
        toolDiameter = GetToolDiameter(m_Document, ToolName.Text)
        ' this is a no-no to use this tool, get out
        If toolDiameter <= 0 Then
            Exit Function
        End If

        ' now, get the operation id of the first time this tool was used previously
        If Not (m_EditMode) Then
            ' Only new operations look up the earlier operation. In edit mode the ID already in
            ' Previous_OperationID is used, and Convert.ToInt32 below throws if that text is empty
            ' or not a whole number.
            Dim Operation As Esprit.Operation = Nothing
            ' Side milling looks first in the espMillSideMill group and then in
            ' espMillSideMillInfo. Finishing looks first in espMillRoughingInfo and then in
            ' espMillFinishInfo. Any other rest type finds no operation and returns False.
            If m_TechType = EspritConstants.espTechnologyType.espMillSideMillInfo Then
                Operation = GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espMillSideMill)
                If Operation Is Nothing Then
                    Operation = GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espMillSideMillInfo)
                End If
            ElseIf m_TechType = EspritConstants.espTechnologyType.espMillFinishInfo Then
                Operation = GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espMillRoughingInfo)
                If Operation Is Nothing Then
                    Operation = GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espMillFinishInfo)
                End If
            End If
            If Operation Is Nothing Then
                Exit Function
            End If
            OpId = GetOperationID(Operation)
            ' A negative ID is overwritten with -666 and read back, so the text box shows the ID
            ' the operation now holds.
            If OpId < 0 Then
                SetOperationID(Operation, -666)
                OpId = GetOperationID(Operation)
            End If
            Previous_OperationID.Text = Format$(OpId)
        End If

        If GetRestMillPreviousParameters(m_Document, Convert.ToInt32(Previous_OperationID.Text), smoothingRadius,
                                         PrevToolDia, XYOffset) Then
            Previous_SmoothingRadius.Text = Format(smoothingRadius)
            Previous_ToolDiameter.Text = Format(PrevToolDia)
            Previous_XYStockToLeave.Text = Format(XYOffset)
            InitializeRestParameters = True
            Exit Function
        End If
    End Function
#End Region


#Region "frm2dMillPocket Form Selection (Tab and Boxes) Events"
    Private Sub btnMillPocket_8_Click(sender As Object, e As EventArgs) Handles btnMillPocket_8.Click
        Dim tl As Tool = Nothing
        ToolStripStatusLabel1.Text = "Retrieving Tool Library..."
        tl = ShowToolDialog(m_Document)
        ' When the dialog returns no tool, the name, feeds and colour stay as they were.
        If Not (tl Is Nothing) Then
            ToolName.Text = tl.ToolID
            ComputeFeedsAndSpeeds(Nothing, "PM")
            ToolName.BackColor = Utilities_General.Technology_User
        End If
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' The old set is removed by its name before a new set with a unique GUID name is made active.
    ''' The new set has a Nothing mask, an empty prompt and no OnAdd handler attached here, so later
    ''' picks no longer write into the height fields.
    ''' </summary>
    Private Sub DisableSelects()
        Dim DigitizeMask() As EspritConstants.espDigitizeType = Nothing
        m_Document.SelectionSets.Remove(m_SelectionSet.Name)
        m_SelectionSet = m_Document.SelectionSets.Add(Guid.NewGuid().ToString)
        m_SelectionSet.DigitizeMask = DigitizeMask
        m_SelectionSet.DigitizePrompt = ""
        m_Document.ActiveSelectionSet = m_SelectionSet
    End Sub

    ''' <summary>
    ''' Takes the first picked object whose Z can be read and ignores the rest. If no object has a
    ''' Z, the field stays unchanged and picking stays active. Rapid plane keeps the picked Z as an
    ''' absolute value.
    ''' </summary>
    Private Sub SelectionSet_RapidPlaneZ_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object) Handles SelectionSet_RapidPlaneZ.OnAdd
        Dim newZ As Double
        For Each pointObject As Object In Objects
            If GetObjectZ(pointObject, newZ) Then
                Rapid_Plane_Z.Text = Format(newZ)
                Rapid_Plane_Z.BackColor = Utilities_General.Technology_User
                SelectionSet_RapidPlaneZ_OnAbort()
                DisableSelects()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub SelectionSet_TotalDepth_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object) Handles SelectionSet_TotalDepth.OnAdd
        Dim newZ As Double
        For Each pointObject As Object In Objects
            If GetObjectZ(pointObject, newZ) Then
                ' Stored as the depth below the feature top: with m_FeatureMaxZ at 10 and a picked
                ' Z of 4, the field reads 6.
                Total_Depth.Text = FormatDouble(m_FeatureMaxZ - newZ)
                Total_Depth.BackColor = Utilities_General.Technology_User
                SelectionSet_TotalDepth_OnAbort()
                DisableSelects()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub SelectionSet_TopMaterialZ_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object) Handles SelectionSet_TopMaterialZ.OnAdd
        Dim newZ As Double
        For Each pointObject As Object In Objects
            If GetObjectZ(pointObject, newZ) Then
                ' Like Total_Depth, this is a distance down from m_FeatureMaxZ, not the picked Z
                ' itself.
                Top_Material_Z.Text = FormatDouble(m_FeatureMaxZ - newZ)
                Top_Material_Z.BackColor = Utilities_General.Technology_User
                SelectionSet_TopMaterialZ_OnAbort()
                DisableSelects()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub btnMillPocket_8_LocationChanged(sender As Object, e As EventArgs) Handles btnMillPocket_8.LocationChanged
        If Not m_FirstTime Then
            ' Keeps ToolName ending 5 pixels left of the tool button when the button moves.
            ToolName.Width = btnMillPocket_8.Left - ToolName.Left - 5
        End If
    End Sub

    Private Sub Spindle_Speed_SPM_LocationChanged(sender As Object, e As EventArgs) Handles Spindle_Speed_SPM.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Spindle_Speed_RPM, Spindle_Speed_SPM, 0)
        End If
    End Sub

    Private Sub Feedrate_PT_LocationChanged(sender As Object, e As EventArgs) Handles Feedrate_PT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Feedrate_PM, Feedrate_PT, 0)
        End If
    End Sub

    Private Sub Ramp_Feedrate_PT_LocationChanged(sender As Object, e As EventArgs) Handles Ramp_Feedrate_PT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 0)
        End If
    End Sub

    Private Sub High_Feedrate_PT_LocationChanged(sender As Object, e As EventArgs) Handles High_Feedrate_PT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(High_Feedrate_PM, High_Feedrate_PT, 0)
        End If
    End Sub

    Private Sub Slot_Feedrate_PT_LocationChanged(sender As Object, e As EventArgs) Handles Slot_Feedrate_PT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Slot_Feedrate_PM, Slot_Feedrate_PT, 0)
        End If
    End Sub

    Private Sub Ramp_Spindle_Speed_SPM_LocationChanged(sender As Object, e As EventArgs) Handles Ramp_Spindle_Speed_SPM.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 0)
        End If
    End Sub

    Private Sub Stepover_PCT_LocationChanged(sender As Object, e As EventArgs) Handles Stepover_PCT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Stepover, Stepover_PCT, 0)
        End If
    End Sub

    Private Sub Side_mill_Stepover_PCT_LocationChanged(sender As Object, e As EventArgs) Handles Side_mill_Stepover_PCT.LocationChanged
        If Not m_FirstTime Then
            ReConfigureTextBoxes(Side_mill_Stepover, Side_mill_Stepover_PCT, 0)
        End If
    End Sub

    ''' <summary>
    ''' Opening the picture panel only ever grows boxMillPocket_8, because of Math.Max, and then
    ''' restacks the boxes below it. Rest types skip the hidden, zero-height boxMillPocket_9 and
    ''' place boxMillPocket_10 straight under boxMillPocket_8.
    ''' </summary>
    Private Sub Plunge_Type_Click(sender As Object, e As EventArgs) Handles Plunge_Type.Click
        'Have to calculate the location of the picture panel with a subroutine
        InitializePicturePanel(pnlRampHelix_Image, PictureBox_Ramp, PictureBox_Helix, Plunge_Type.Top + Plunge_Type.Height, Plunge_Type.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, Utilities_General.vmlGroupBox)

        'Now to adjust the size of the parent box...and it's two members which are dependent on that change in height.
        boxMillPocket_8.Height = System.Math.Max(boxMillPocket_8.Height, Plunge_Type.Top + Plunge_Type.Height + pnlRampHelix_Image.Height)

        'If this is a rest type of technology, then modify the height of this box as well...
        If Not (IsRest(m_TechType)) Then
            ' m_TechTypeFactor is 1 on this branch, so boxMillPocket_9 sits 5 pixels below
            ' boxMillPocket_8.
            boxMillPocket_9.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + m_TechTypeFactor * 5
            boxMillPocket_10.Top = boxMillPocket_9.Top + boxMillPocket_9.Height + 5
            boxMillPocket_7.Top = boxMillPocket_10.Top + boxMillPocket_10.Height + 5
        Else
            boxMillPocket_10.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + 5
            boxMillPocket_7.Top = boxMillPocket_10.Top + boxMillPocket_10.Height + 5
        End If

        Plunge_Type.Focus()

    End Sub

    ''' <summary>
    ''' Each enter grows one picture by m_PictureBorder and shrinks its partner by the same amount,
    ''' and the matching leave undoes both. Change these handlers in pairs or the picture sizes
    ''' drift.
    ''' </summary>
    Private Sub PictureBox_Ramp_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_Ramp.MouseEnter
        GrowPictureBox(PictureBox_Ramp, m_PictureBorder)
        GrowPictureBox(PictureBox_Helix, -m_PictureBorder)
    End Sub

    Private Sub PictureBox_Ramp_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Ramp.MouseLeave
        GrowPictureBox(PictureBox_Ramp, -m_PictureBorder)
        GrowPictureBox(PictureBox_Helix, m_PictureBorder)
    End Sub

    Private Sub PictureBox_Helix_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_Helix.MouseEnter
        GrowPictureBox(PictureBox_Helix, m_PictureBorder)
        GrowPictureBox(PictureBox_Ramp, -m_PictureBorder)
    End Sub

    Private Sub PictureBox_Helix_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Helix.MouseLeave
        GrowPictureBox(PictureBox_Helix, -m_PictureBorder)
        GrowPictureBox(PictureBox_Ramp, m_PictureBorder)
    End Sub

    Private Sub PictureBox_Ramp_Click(sender As Object, e As EventArgs) Handles PictureBox_Ramp.Click
        Plunge_Type.Text = "Ramp"
        Plunge_Type.BackColor = Utilities_General.Technology_User
        pnlRampHelix_Image.Visible = False

        lblMillPocket_19.Text = "Override Ramp RPM, SPM"
        lblMillPocket_21.Text = "Ramp Angle"
        lblMillPocket_31.Text = "Ramp RPM SPM"
        lblMillPocket_32.Text = "Dwell Time after Ramp"

        'Then resize the parent box to the one 'atop the List...
        boxMillPocket_8.Height = CInt(boxMillPocket_8_size.Text)

        'Next to resize the box below this to remain under the newly sized box above this...
        boxMillPocket_9.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + m_TechTypeFactor * 5
        ' For rest types m_TechTypeFactor is 0 and boxMillPocket_9 has zero height, so
        ' boxMillPocket_10 lands 5 pixels under boxMillPocket_8, the same spot Plunge_Type_Click
        ' gives it.
        boxMillPocket_10.Top = boxMillPocket_9.Top + boxMillPocket_9.Height + 5

        AdvanceFocus(Plunge_Type, m_FormControls)
    End Sub

    Private Sub PictureBox_Helix_Click(sender As Object, e As EventArgs) Handles PictureBox_Helix.Click
        Plunge_Type.Text = "Helix"
        Plunge_Type.BackColor = Utilities_General.Technology_User
        pnlRampHelix_Image.Visible = False

        lblMillPocket_19.Text = "Override Helix RPM, SPM"
        lblMillPocket_21.Text = "Helix Angle"
        lblMillPocket_31.Text = "Helix RPM SPM"
        lblMillPocket_32.Text = "Dwell Time after Helix"

        'Then resize the parent box to the one 'atop the List...
        boxMillPocket_8.Height = CInt(boxMillPocket_8_size.Text)

        'Next to resize the box below this to remain under the newly sized box above this...
        boxMillPocket_9.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + m_TechTypeFactor * 5
        boxMillPocket_10.Top = boxMillPocket_9.Top + boxMillPocket_9.Height + 5

        AdvanceFocus(Plunge_Type, m_FormControls)
    End Sub

    Private Sub Machining_Priority_Click(sender As Object, e As EventArgs) Handles Machining_Priority.Click
        InitializePicturePanel(pnlRegionZLevel_Image, pbxRegion, pbxZLevel, Machining_Priority.Top + Machining_Priority.Height, Machining_Priority.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, Utilities_General.vmlGroupBox)
        ' The box grows by one picture height while the picture panel is open. The Region and
        ' Z-Level clicks shrink it back to boxMillPocket_13_HSize().
        boxMillPocket_13.Height = boxMillPocket_13_HSize() + m_PictureHeight
        Machining_Priority.Focus()
    End Sub

    Private Sub pbxRegion_Click(sender As Object, e As EventArgs) Handles pbxRegion.Click
        Machining_Priority.Text = "Region"
        Machining_Priority.BackColor = Utilities_General.Technology_User
        pnlRegionZLevel_Image.Visible = False
        boxMillPocket_13.Height = boxMillPocket_13_HSize()
        AdvanceFocus(Machining_Priority, m_FormControls)
    End Sub

    Private Sub pbxZLevel_Click(sender As Object, e As EventArgs) Handles pbxZLevel.Click
        Machining_Priority.Text = "Z-Level"
        Machining_Priority.BackColor = Utilities_General.Technology_User
        pnlRegionZLevel_Image.Visible = False
        boxMillPocket_13.Height = boxMillPocket_13_HSize()
        AdvanceFocus(Machining_Priority, m_FormControls)
    End Sub

    Private Sub pbxRegion_MouseEnter(sender As Object, e As EventArgs) Handles pbxRegion.MouseEnter
        GrowPictureBox(pbxRegion, m_PictureBorder)
        GrowPictureBox(pbxZLevel, -m_PictureBorder)
    End Sub

    Private Sub pbxRegion_MouseLeave(sender As Object, e As EventArgs) Handles pbxRegion.MouseLeave
        GrowPictureBox(pbxRegion, -m_PictureBorder)
        GrowPictureBox(pbxZLevel, m_PictureBorder)
    End Sub

    Private Sub pbxZLevel_MouseEnter(sender As Object, e As EventArgs) Handles pbxZLevel.MouseEnter
        GrowPictureBox(pbxZLevel, m_PictureBorder)
        GrowPictureBox(pbxRegion, -m_PictureBorder)
    End Sub

    Private Sub pbxZLevel_MouseLeave(sender As Object, e As EventArgs) Handles pbxZLevel.MouseLeave
        GrowPictureBox(pbxZLevel, -m_PictureBorder)
        GrowPictureBox(pbxRegion, m_PictureBorder)
    End Sub

    Private Sub SideMillOnly_Click(sender As Object, e As EventArgs) Handles SideMillOnly.Click
        InitializePicturePanel(pnlSideMill_Image, PictureBox_SideMillYES, PictureBox_SideMIllNO, SideMillOnly.Top + SideMillOnly.Height, SideMillOnly.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, Utilities_General.vmlGroupBox)

        'Send the Select Picture panel to the back of the ZOrder so it does not overlap the OverrideMaxSlotDepth ComboBox
        boxMillPocket_7.Controls.SetChildIndex(pnlSideMill_Image, 0)
        SideMillOnly.Focus()

    End Sub

    Private Sub PictureBox_SideMillYES_Click(sender As Object, e As EventArgs) Handles PictureBox_SideMillYES.Click
        SideMillOnly.Text = "Yes"
        SideMillOnly.BackColor = Utilities_General.Technology_User
        pnlSideMill_Image.Visible = False

        ' Choosing Yes hides every slot control and resets both slot overrides to "No", so hidden
        ' overrides cannot stay switched on.
        lblMillPocket_29.Visible = False
        OverrideMaxSlotDepth.Visible = False
        lblMillPocket_30.Visible = False
        OverrideSlotFeedrate.Visible = False
        lblMillPocket_17.Visible = False
        Slot_Depth_of_Cut.Visible = False
        lblMillPocket_18.Visible = False
        Slot_Feedrate_PM.Visible = False
        Slot_Feedrate_PT.Visible = False

        OverrideMaxSlotDepth.Text = "No"
        OverrideSlotFeedrate.Text = "No"
        ConfigureTabPages()
        AdvanceFocus(SideMillOnly, m_FormControls)
    End Sub

    Private Sub PictureBox_SideMIllNO_Click(sender As Object, e As EventArgs) Handles PictureBox_SideMIllNO.Click
        SideMillOnly.Text = "No"
        SideMillOnly.BackColor = Utilities_General.Technology_User
        pnlSideMill_Image.Visible = False

        lblMillPocket_29.Visible = True
        OverrideMaxSlotDepth.Visible = True
        lblMillPocket_30.Visible = True
        OverrideSlotFeedrate.Visible = True
        lblMillPocket_17.Visible = True
        Slot_Depth_of_Cut.Visible = True
        lblMillPocket_18.Visible = True
        Slot_Feedrate_PM.Visible = True
        Slot_Feedrate_PT.Visible = True

        ' Choosing No also resets both overrides to "No", so the slot controls reappear with
        ' overrides off.
        OverrideMaxSlotDepth.Text = "No"
        OverrideSlotFeedrate.Text = "No"
        ConfigureTabPages()
        AdvanceFocus(SideMillOnly, m_FormControls)
    End Sub

    Private Sub PictureBox_SideMillYES_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_SideMillYES.MouseEnter
        GrowPictureBox(PictureBox_SideMillYES, m_PictureBorder)
        GrowPictureBox(PictureBox_SideMIllNO, -m_PictureBorder)
    End Sub

    Private Sub PictureBox_SideMillYES_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_SideMillYES.MouseLeave
        GrowPictureBox(PictureBox_SideMillYES, -m_PictureBorder)
        GrowPictureBox(PictureBox_SideMIllNO, m_PictureBorder)
    End Sub

    Private Sub PictureBox_SideMIllNO_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_SideMIllNO.MouseEnter
        GrowPictureBox(PictureBox_SideMIllNO, m_PictureBorder)
        GrowPictureBox(PictureBox_SideMillYES, -m_PictureBorder)
    End Sub

    Private Sub PictureBox_SideMIllNO_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_SideMIllNO.MouseLeave
        GrowPictureBox(PictureBox_SideMIllNO, -m_PictureBorder)
        GrowPictureBox(PictureBox_SideMillYES, m_PictureBorder)
    End Sub

#End Region

End Class
