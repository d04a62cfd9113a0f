' Keeps the pocket-milling form's paired inputs in step, runs its File-style menu commands and
' lays out its collapsible group boxes. Key-down and Leave handlers on the feed and spindle boxes
' call AdjustFeedrates or AdjustSpindles to recompute the partner box, then hand off to
' ProcessKeyDown. ProcessKeyDown evaluates any formula through EvaluateInput, clamps the value,
' colours the box against the saved snapshot in m_FormControls_Save and runs the process on Enter
' or moves focus on Tab. The open and reset commands reload the form and then retake that
' snapshot, so later colouring is measured against the freshly loaded values. The expand and
' collapse commands rebuild the shared m_Boxes array with the same index layout before resizing
' and positioning it.
Option Strict Off
Option Explicit On

Imports EspritConstants

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form
#Region "Event Handlers"

    ''' <summary>
    ''' For the high per-tooth box, the formula is evaluated and range-limited first, with the base
    ''' Feedrate_PT text as RangeInput's third argument, and the per-minute partner is then derived
    ''' from it at the current RPM. ProcessKeyDown runs after the If on every key, so a processed
    ''' key is evaluated and ranged a second time, this time with Nothing as RangeInput's third
    ''' argument.
    ''' </summary>
    Private Sub High_Feedrate_PT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles High_Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            ' An invalid formula stops here, so the partner box is left unchanged and
            ' ProcessKeyDown is skipped.
            If EvaluateInput(High_Feedrate_PT) = False Then Exit Sub
            High_Feedrate_PT.Text = RangeInput((High_Feedrate_PT.Name), (High_Feedrate_PT.Text), Feedrate_PT.Text)
            Call AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, _
               eFeedsType.ePT, Spindle_Speed_RPM.Text, e)
        End If
        Call ProcessKeyDown(High_Feedrate_PT, e, Technology_User)
    End Sub


    ''' <summary>
    ''' Mirror of the per-tooth handler: ePM marks the per-minute box as the edited side, so the
    ''' per-tooth box is the one recomputed.
    ''' </summary>
    Private Sub High_Feedrate_PM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles High_Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If EvaluateInput(High_Feedrate_PM) = False Then Exit Sub
            High_Feedrate_PM.Text = RangeInput((High_Feedrate_PM.Name), (High_Feedrate_PM.Text), Feedrate_PM.Text)

            Call AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, _
               eFeedsType.ePM, Spindle_Speed_RPM.Text, e)

        End If
        Call ProcessKeyDown(High_Feedrate_PM, e, Technology_User)
    End Sub


    ''' <summary>
    ''' Leaving the box is handled like a key press with no key data; ProcessKeyDown guards its
    ''' SuppressKeyPress step against the Nothing passed here.
    ''' </summary>
    Private Sub High_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles High_Feedrate_PM.Leave
        Call High_Feedrate_PM_KeyDown(sender, Nothing)
    End Sub

    Private Sub High_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles High_Feedrate_PT.Leave
        Call High_Feedrate_PT_KeyDown(sender, Nothing)
    End Sub


    ''' <summary>
    ''' Slot feeds are only recomputed when the override box is not "No". Unlike the high-feed
    ''' handlers, ProcessKeyDown sits inside the If, so unprocessed keys never reach it.
    ''' </summary>
    Private Sub Slot_Feedrate_PT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Slot_Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            ' With the override off, the handler leaves at once, so no colour change, process run
            ' or focus move happens either.
            If OverrideSlotFeedrate.Text = "No" Then
                Exit Sub
            End If
            ' AdjustFeedrates evaluates the formula in the per-tooth box before it pairs it.
            Call AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, _
               eFeedsType.ePT, Spindle_Speed_RPM.Text, e)

            Call ProcessKeyDown(Slot_Feedrate_PT, e, Technology_User)
        End If
    End Sub


    Private Sub Slot_Feedrate_PM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Slot_Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If OverrideSlotFeedrate.Text = "No" Then
                Exit Sub
            End If
            Call AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, _
               eFeedsType.ePM, Spindle_Speed_RPM.Text, e)

            Call ProcessKeyDown(Slot_Feedrate_PM, e, Technology_User)
        End If
    End Sub


    ''' <summary>
    ''' Leaving a slot box recomputes the pair but, unlike the high-feed Leave handlers, does not go
    ''' through ProcessKeyDown, so the box is not range-limited or recoloured on leave.
    ''' </summary>
    Private Sub Slot_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Feedrate_PM.Leave
        If OverrideSlotFeedrate.Text = "No" Then
            Exit Sub
        End If
        Call AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, _
          eFeedsType.ePM, Spindle_Speed_RPM.Text, Nothing)


    End Sub


    Private Sub Slot_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Feedrate_PT.Leave
        If OverrideSlotFeedrate.Text = "No" Then
            Exit Sub
        End If
        Call AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, _
                          eFeedsType.ePT, Spindle_Speed_RPM.Text, Nothing)
    End Sub


    ''' <summary>
    ''' The enum value names the side being typed into: SPM edits pass ePT (the second control) and
    ''' RPM edits pass ePM (the first), following the pattern of the feedrate handlers.
    ''' </summary>
    Private Sub Spindle_Speed_SPM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spindle_Speed_SPM.KeyDown

        If ProcessKey(e) Then
            Call AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, eFeedsType.ePT, e)

        End If
        Call ProcessKeyDown(Spindle_Speed_SPM, e, Technology_User)
    End Sub
    Private Sub Spindle_Speed_RPM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spindle_Speed_RPM.KeyDown

        If ProcessKey(e) Then
            Call AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, eFeedsType.ePM, e)

        End If
        Call ProcessKeyDown(Spindle_Speed_RPM, e, Technology_User)
    End Sub

    ''' <summary>
    ''' Leaving a spindle box recomputes its partner with no key data and does not go through
    ''' ProcessKeyDown.
    ''' </summary>
    Private Sub Spindle_Speed_RPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spindle_Speed_RPM.Leave
        Call AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, eFeedsType.ePM, Nothing)
    End Sub
    Private Sub Spindle_Speed_SPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spindle_Speed_SPM.Leave
        Call AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, eFeedsType.ePT, Nothing)
    End Sub

    ''' <summary>
    ''' Ramp spindle boxes follow the same SPM-to-ePT and RPM-to-ePM pairing as the main spindle
    ''' boxes, but on their own ramp pair.
    ''' </summary>
    Private Sub Ramp_Spindle_Speed_SPM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Spindle_Speed_SPM.KeyDown

        If ProcessKey(e) Then
            Call AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, _
                eFeedsType.ePT, e)
        End If
        Call ProcessKeyDown(Ramp_Spindle_Speed_SPM, e, Technology_User)
    End Sub
    Private Sub Ramp_Spindle_Speed_RPM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Spindle_Speed_RPM.KeyDown

        If ProcessKey(e) Then
            Call AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, _
                eFeedsType.ePM, e)
        End If
        Call ProcessKeyDown(Ramp_Spindle_Speed_RPM, e, Technology_User)
    End Sub
    Private Sub Ramp_Spindle_Speed_RPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Spindle_Speed_RPM.Leave
        Call AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, eFeedsType.ePM, Nothing)
    End Sub
    Private Sub Ramp_Spindle_Speed_SPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Spindle_Speed_SPM.Leave
        Call AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, eFeedsType.ePT, Nothing)
    End Sub

#End Region

#Region "Menu Navigation Control Subs"
    ''' <summary>
    ''' After a file is loaded, the highlights, the saved snapshot and the override box are rebuilt
    ''' in that order, so colouring afterwards compares against the loaded values.
    ''' </summary>
    Private Sub OpenLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Pop up a dialog box to get the name of the file to be opened
        Dim filename As String
        filename = Utilities_IO.GetOpenFile("prc")
        ' An empty name means the dialog was cancelled, and the form is left untouched.
        If filename <> "" Then

            ' Open the file
            Call InitializeFormWithFile(m_Document, m_FormControls, TechToString(m_TechType, 2), True, filename, "#")
            ' Fix highlighting

            InitializeHighlights()

            ' Initialize the form that is used to save values between runs
            Call InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

            'Work with renrora stock feature
            InitializeOverrideBox()
        End If
        ' This status text is set whether or not a file was chosen.
        ToolStripStatusLabel1.Text = "Reset complete"
    End Sub
    ''' <summary>
    ''' The form is written with "#" as the final argument, the same value the open command passes
    ''' when reading, so saved files can be loaded back through OpenLabel_Click.
    ''' </summary>
    Private Sub SaveLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        ' Pop up a dialog box to get the name of the file to be saved
        Dim filename As String
        filename = Utilities_IO.GetSaveFile("prc")
        If filename <> "" Then
            ToolStripStatusLabel1.Text = "Start save operation"
            ' Save the file
            Call SaveFormToFile(m_FormControls, TechToString(m_TechType, 2), filename, "#")
        End If
        ' This status text is set whether or not a file was chosen.
        ToolStripStatusLabel1.Text = "Save complete"
    End Sub

    ''' <summary>
    ''' The form is written to a fixed file in the application's temp folder and that file is
    ''' printed once for each copy requested in the dialog.
    ''' </summary>
    Private Sub PrintLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim printer As New PrintAFile
        'Create the file to be printed in case they say OK
        Dim sSaveFile As String = m_Application.TempDir & "FormForRenroraPrint.prc"

        Dim PrintDialog1 As New PrintDialog ' Create a Print Dialog object
        ' Print-to-file, selection and page ranges are turned off, so Copies is the only dialog
        ' setting this code uses.
        PrintDialog1.AllowPrintToFile = False
        PrintDialog1.AllowSelection = False
        PrintDialog1.AllowSomePages = False

        'Show Dialog and get result.
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' The save here passes "" instead of the "#" used for .prc files, so the temp file is
            ' written with different formatting than a normal save.
            Call SaveFormToFile(m_FormControls, TechToString(m_TechType, 2), sSaveFile, "")
            Dim iCounter As Integer
            ' One exception ends the loop, so any copies after a failure are not printed, and a
            ' single message is shown.
            Try
                For iCounter = 1 To PrintDialog1.PrinterSettings.Copies
                    printer.Printing(sSaveFile)
                Next
            Catch ex As Exception
                MsgBox("Print has failed", MsgBoxStyle.OkOnly, " Print ")
            End Try


        End If

        ToolStripStatusLabel1.Text = "Print complete"
    End Sub

    ''' <summary>
    ''' Builds the shared box list in a fixed 15-slot order and sizes each box from a hidden *_size
    ''' text box. Convert.ToInt32 throws if any of those texts is not a whole number.
    ''' </summary>
    Private Sub ExpandLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click
        ReDim m_Boxes(14)

        Dim BoxHeight(14) As Integer

        m_Boxes(0) = boxMillPocket_1
        m_Boxes(1) = boxMillPocket_2
        m_Boxes(2) = boxWorkSetup
        m_Boxes(3) = boxMillPocket_3
        m_Boxes(4) = boxMillPocket_4
        m_Boxes(5) = boxMillPocket_6
        m_Boxes(6) = boxMillPocket_7
        m_Boxes(7) = boxMillPocket_8
        m_Boxes(8) = boxMillPocket_9
        m_Boxes(9) = boxMillPocket_10
        m_Boxes(10) = boxMillPocket_11 ' Could be set to rotary machining below
        m_Boxes(11) = boxIslandFeatures
        m_Boxes(12) = boxMillPocket_12
        m_Boxes(13) = boxMillPocket_13
        m_Boxes(14) = boxPolarInterpolation

        BoxHeight(0) = Convert.ToInt32(boxMillPocket_1_size.Text)
        BoxHeight(1) = Convert.ToInt32(boxMillPocket_2_size.Text)
        BoxHeight(2) = Convert.ToInt32(boxWorkSetup_size.Text)
        BoxHeight(3) = Convert.ToInt32(boxMillPocket_3_size.Text)
        BoxHeight(4) = Convert.ToInt32(boxMillPocket_4_size.Text)
        BoxHeight(5) = Convert.ToInt32(boxMillPocket_6_size.Text)


        ' Runs immediately before the strategy box height at index 6 is read from
        ' boxMillPocket_7_HSize.
        Call ComputeStrategyBox()
        BoxHeight(6) = Convert.ToInt32(boxMillPocket_7_HSize())
        BoxHeight(7) = Convert.ToInt32(boxMillPocket_8_size.Text)
        BoxHeight(8) = Convert.ToInt32(boxMillPocket_9_size.Text)
        BoxHeight(9) = Convert.ToInt32(boxMillPocket_10_size.Text)
        BoxHeight(10) = Convert.ToInt32(boxMillPocket_11_size.Text)        ' May be overwritten below
        BoxHeight(11) = Convert.ToInt32(boxIslandFeatures_size.Text)
        BoxHeight(12) = Convert.ToInt32(boxMillPocket_12_size.Text)
        BoxHeight(13) = Convert.ToInt32(boxMillPocket_13_size.Text)
        BoxHeight(14) = Convert.ToInt32(boxPolarInterpolation_size.Text)

        ' The slot controls should be moved up under the Pocket
        If m_TechTypeFactor = 0 Then
            m_Boxes(8) = Nothing
            m_Boxes(10) = Nothing
        End If
        ' This runs after the slot removal, so with rotary technology and a zero factor, index 10
        ' is filled again with the rotary box. CollapseLabel_Click makes the same choices in the
        ' opposite order, so there index 10 stays empty.
        If m_TechType = eTechn.eRotaryMachining Then
            m_Boxes(10) = boxRotaryMachining
            BoxHeight(10) = Convert.ToInt32(boxRotaryMachining_size.Text)
        End If

        Call ResizeBoxes(m_Boxes, BoxHeight)
        ' The positioning calls match those in CollapseLabel_Click, so both layouts use the same
        ' groups.
        Call PositionBoxTop(m_Boxes, 0, 5, 5)
        Call PositionBoxTop(m_Boxes, 5, 5, 5)
        Call PositionBoxTop(m_Boxes, 10, 2, 5)
        Call PositionBoxTop(m_Boxes, 12, 2, 5)
        Call SetGroupButton_UpDown("Expanded")
        Call ConfigureTabPages()
    End Sub
    ''' <summary>
    ''' Same index layout as ExpandLabel_Click, but the rotary box is chosen before the slot
    ''' removal. Every box is then shrunk to its header button height plus 3 pixels; for example, a
    ''' 20-pixel button gives 23-pixel boxes.
    ''' </summary>
    Private Sub CollapseLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CollapseAllToolStripMenuItem.Click
        ReDim m_Boxes(14)

        m_Boxes(0) = boxMillPocket_1
        m_Boxes(1) = boxMillPocket_2
        m_Boxes(2) = boxWorkSetup
        m_Boxes(3) = boxMillPocket_3
        m_Boxes(4) = boxMillPocket_4
        m_Boxes(5) = boxMillPocket_6
        m_Boxes(6) = boxMillPocket_7
        m_Boxes(7) = boxMillPocket_8
        m_Boxes(8) = boxMillPocket_9
        m_Boxes(9) = boxMillPocket_10
        If m_TechType = eTechn.eRotaryMachining Then
            m_Boxes(10) = boxRotaryMachining
        Else
            m_Boxes(10) = boxMillPocket_11
        End If
        m_Boxes(11) = boxIslandFeatures
        m_Boxes(12) = boxMillPocket_12
        m_Boxes(13) = boxMillPocket_13
        m_Boxes(14) = boxPolarInterpolation

        If m_TechTypeFactor = 0 Then
            m_Boxes(8) = Nothing
            m_Boxes(10) = Nothing
        End If
        Call ResizeBoxes(m_Boxes, btnMillPocket_1.Height + 3)

        Call PositionBoxTop(m_Boxes, 0, 5, 5)
        Call PositionBoxTop(m_Boxes, 5, 5, 5)
        Call PositionBoxTop(m_Boxes, 10, 2, 5)
        Call PositionBoxTop(m_Boxes, 12, 2, 5)

        Call SetGroupButton_UpDown("Collapsed")
        Call ConfigureTabPages()
    End Sub
    ''' <summary>
    ''' The state string is stored in each group button's Tag and drives its arrow image. Only the
    ''' exact text "Collapsed" counts as collapsed, so any other string shows the expanded image.
    ''' </summary>
    Private Sub SetGroupButton_UpDown(ByVal action As String)
        Dim Collapsed As Boolean

        Collapsed = (action = "Collapsed")
        btnMillPocket_1.Tag = action
        btnMillPocket_2.Tag = action
        btnWorkSetup.Tag = action
        btnMillPocket_3.Tag = action
        btnMillPocket_4.Tag = action
        btnMillPocket_9.Tag = action
        btnMillPocket_10.Tag = action
        btnMillPocket_11.Tag = action
        btnMillPocket_12.Tag = action
        btnMillPocket_13.Tag = action
        btnMillPocket_14.Tag = action
        btnRotaryMachining.Tag = action
        btnIslandFeatures.Tag = action
        btnMillPocket_15.Tag = action
        btnMillPocket_16.Tag = action


        Call ToggleButtonImage(btnMillPocket_1, Collapsed)
        Call ToggleButtonImage(btnMillPocket_2, Collapsed)
        Call ToggleButtonImage(btnWorkSetup, Collapsed)
        Call ToggleButtonImage(btnMillPocket_3, Collapsed)
        Call ToggleButtonImage(btnMillPocket_4, Collapsed)
        Call ToggleButtonImage(btnMillPocket_9, Collapsed)
        Call ToggleButtonImage(btnMillPocket_10, Collapsed)
        Call ToggleButtonImage(btnMillPocket_11, Collapsed)
        Call ToggleButtonImage(btnMillPocket_12, Collapsed)
        Call ToggleButtonImage(btnMillPocket_13, Collapsed)
        Call ToggleButtonImage(btnMillPocket_14, Collapsed)
        Call ToggleButtonImage(btnRotaryMachining, Collapsed)
        Call ToggleButtonImage(btnIslandFeatures, Collapsed)
        Call ToggleButtonImage(btnMillPocket_15, Collapsed)
        Call ToggleButtonImage(btnMillPocket_16, Collapsed)
    End Sub

    ''' <summary>
    ''' For a RenroRa technology, the form is loaded from it, and the main and ramp feed pairs are
    ''' then recomputed from their per-tooth values at the loaded RPM. Otherwise system defaults are
    ''' used.
    ''' </summary>
    Private Sub ResetLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAllToolStripMenuItem.Click

        If IsRenroraTechnology(m_VMTechnology) Then
            Call InitializeFormWithTechnology(m_Document, m_FormControls, m_VMTechnology)
            InitializeHighlights()
            Call InitializeFormControls_Save(m_FormControls, m_FormControls_Save)
            Call AdjustFeedrates(Feedrate_PM, Feedrate_PT, eFeedsType.ePT, Spindle_Speed_RPM.Text, Nothing)
            Call AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, eFeedsType.ePT, Spindle_Speed_RPM.Text, Nothing)
        Else
            Call InitializeFormWithDefaults()
        End If

        ' Runs on both branches, so the snapshot that colouring compares against always reflects
        ' the values just loaded.
        Call InitializeFormControls_Save(m_FormControls, m_FormControls_Save)
        InitializeOverrideBox()
        Call ConfigureTabPages()
    End Sub
    ''' <summary>
    ''' Unlike the reset command, this does not retake the saved snapshot or rebuild the override
    ''' box.
    ''' </summary>
    Private Sub DefaultLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SystemDefaultAllToolStripMenuItem.Click
        Call InitializeFormWithDefaults()
        Call ConfigureTabPages()
    End Sub


#End Region

#Region "Form Level Subs"

    ''' <summary>
    ''' Evaluates a box's text as a formula in which D is the current tool diameter and R is half of
    ''' it. For example, a 10 mm tool gives D = 10 and R = 5. Shows a message and returns False when
    ''' the formula cannot be evaluated.
    ''' </summary>
    Private Function EvaluateInput(ByRef aControl As System.Windows.Forms.Control) As Boolean
        Dim NamedVariables(1) As EquationEvaluator.NamedVariable
        Dim Diameter As Double
        Dim MinDiameter As Double

        NamedVariables(0) = New EquationEvaluator.NamedVariable
        NamedVariables(1) = New EquationEvaluator.NamedVariable

        ' Put in the variable for the RenroRa technology.
        ' Get Tool Diameters
        Diameter = 0.0#

        MinDiameter = 0.0

        ' Negative diameters are raised to 0, so D and R are never negative; if the tool lookup
        ' gives -1, both become 0.
        Diameter = Math.Max(MinDiameter, GetToolDiameter(m_Document, ToolName.Text))
        NamedVariables(0).Name = "D"
        NamedVariables(0).Value = Diameter
        NamedVariables(1).Name = "R"
        NamedVariables(1).Value = NamedVariables(0).Value / 2.0

        EvaluateInput = EvaluateInputEquation(aControl, NamedVariables)
        If EvaluateInput = False Then
            MsgBox("Illegal formula", , "RenroRa")
        End If
        NamedVariables = Nothing
    End Function
    ''' <summary>
    ''' Shared tail of the key handlers. It returns False when the key is not processed or the
    ''' formula is invalid; otherwise it ranges and recolours the box, then acts on the key.
    ''' </summary>
    Private Function ProcessKeyDown(ByRef aControl As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Color As System.Drawing.Color) As Boolean
        ' This function handles the <Enter> and <Tab> keys for the controls and thereby 
        ' increases the maintainability of the code.
        m_UpdateTextBox = CType(aControl, TextBox)
        ProcessKeyDown = False
        If ProcessKey(e) = False Then
            Exit Function
        End If
        ' If Enter or Tab key, evaluate any expressions
        ProcessKeyDown = EvaluateInput(aControl)
        ' On early exits, m_UpdateTextBox keeps the control set just above.
        If ProcessKeyDown = False Then Exit Function
        ' Convert value to proper range if necessary
        aControl.Text = RangeInput(aControl.Name, aControl.Text, Nothing)
        ' Change color to indicate value has been changed
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, aControl.Name, Color)
        '** Compute slot values **
        If IsEnterKey(e) Or IsTabKey(e) Then
            ' Only the two depth-of-cut boxes trigger a slot recompute. The names are compared
            ' exactly, so renaming either control would silently stop the recompute.
            If (aControl.Name = "Depth_Of_Cut" Or aControl.Name = "Slot_Depth_of_Cut") Then
                Call ComputeSlotControls()
            End If
        End If
        '* Move on to next control based upon what key was pressed
        If IsEnterKey(e) Then
            ' Enter runs the whole process rather than moving focus.
            Call ExecuteTheProcess()
        ElseIf IsTabKey(e) Then
            Call AdvanceFocus(aControl, m_FormControls)
        End If
        ' The Leave handlers pass Nothing, so the suppress step is skipped for them. For real key
        ' presses it stops Enter or Tab from also being delivered to the box as a keypress.
        If Not e Is Nothing Then
            e.SuppressKeyPress = True
        End If
        m_UpdateTextBox = Nothing
    End Function
    ''' <summary>
    ''' whh = "PCT" makes the percent box the master; any other value makes the absolute stepover
    ''' the master. The slave is then recomputed from the tool diameter, and slot controls are
    ''' refreshed.
    ''' </summary>
    Private Function AdjustStepovers(ByVal whh As String) As Boolean

        Dim Diameter As Double
        Dim ControlHistoryValue As Double
        Dim ControlHistoryIsPercent As Double
        Dim ChangeMade As Boolean

        ChangeMade = False


        Diameter = GetToolDiameter(m_Document, ToolName.Text)
        ' With no usable tool diameter, neither box is touched and the function returns False.
        If (Diameter <= 0) Then
            Exit Function
        End If

        If (whh = "PCT") Then
            If (EvaluateInput(Stepover_PCT)) Then
                ChangeMade = True
                Call MakeMasterSlaveControl(Stepover_PCT, Stepover)
            End If
        Else
            If (EvaluateInput(Stepover)) Then
                ChangeMade = True
                Call MakeMasterSlaveControl(Stepover, Stepover_PCT)
            End If
        End If

        If (ChangeMade = True) Then
            ' ControlHistoryValue and ControlHistoryIsPercent are passed in at their default 0 and
            ' are not read afterwards.
            Call ComputeStepoverPair(Stepover, Stepover_PCT, _
                                     Diameter, m_FormControls, m_FormControls_Save, _
                   ControlHistoryValue, ControlHistoryIsPercent)
            Call ComputeSlotControls()
        End If
        AdjustStepovers = ChangeMade
    End Function

    ''' <summary>
    ''' Same master/slave pairing as AdjustStepovers, but for the side-mill stepover boxes, and
    ''' without a slot-control recompute.
    ''' </summary>
    Private Function AdjustSideMillStepovers(ByVal whh As String) As Boolean
        Dim Diameter As Double
        Dim ControlHistoryValue As Double
        Dim ControlHistoryIsPercent As Double
        Dim ChangeMade As Boolean

        AdjustSideMillStepovers = False

        ChangeMade = False

        Diameter = GetToolDiameter(m_Document, ToolName.Text)
        If (Diameter <= 0) Then
            Exit Function
        End If

        If (whh = "PCT") Then
            If (EvaluateInput(Side_mill_Stepover_PCT)) Then
                ChangeMade = True
                Call MakeMasterSlaveControl(Side_mill_Stepover_PCT, Side_mill_Stepover)
            End If
        Else
            If (EvaluateInput(Side_mill_Stepover)) Then
                ChangeMade = True
                Call MakeMasterSlaveControl(Side_mill_Stepover, Side_mill_Stepover_PCT)
            End If
        End If

        If (ChangeMade = True) Then
            ' The result depends on the master chosen above, so the most recently evaluated box
            ' wins.
            Call ComputeStepoverPair(Side_mill_Stepover, Side_mill_Stepover_PCT, _
                                     Diameter, m_FormControls, m_FormControls_Save, _
                   ControlHistoryValue, ControlHistoryIsPercent)
        End If
        AdjustSideMillStepovers = ChangeMade
    End Function

#End Region

End Class
