Imports System.Windows.Forms
Imports EspritConstants
Imports EspritTechnology


Partial Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

#Region "Stepover Changed"
    ''' <summary>
    ''' Tab or Enter brings the millimetre field in line with the percentage before ProcessKeyDown
    ''' handles the key.
    ''' </summary>
    Private Sub Stepover_PCT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Stepover_PCT.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustStepovers("PCT")
            ProcessKeyDown(Stepover_PCT, e, Utilities_General.Technology_User)
        End If
    End Sub

    Private Sub Stepover_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Stepover.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            ' The "666" tag marks the absolute stepover field as the edited side, and "PCT" marks
            ' the percentage field.
            AdjustStepovers("666")
            ProcessKeyDown(Stepover, e, Utilities_General.Technology_User)
        End If
    End Sub
 
    ''' <summary>
    ''' Leave runs the same adjustment, so a focus change by mouse also keeps the pair in step.
    ''' </summary>
    Private Sub Stepover_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stepover.Leave
        AdjustStepovers("666")
    End Sub

    Private Sub Stepover_PCT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stepover_PCT.Leave
        AdjustStepovers("PCT")
    End Sub

    ''' <summary>
    ''' Side-mill stepovers follow the same pattern as the main stepover pair, but through
    ''' AdjustSideMillStepovers.
    ''' </summary>
    Private Sub Side_mill_Stepover_PCT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Side_mill_Stepover_PCT.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustSideMillStepovers("PCT")
            ProcessKeyDown(Side_mill_Stepover_PCT, e, Utilities_General.Technology_User)
        End If
    End Sub

    Private Sub Side_mill_Stepover_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Side_mill_Stepover.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustSideMillStepovers("666")
            ProcessKeyDown(Side_mill_Stepover, e, Utilities_General.Technology_User)
        End If
    End Sub

    Private Sub Side_mill_Stepover_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Side_mill_Stepover.Leave
        AdjustSideMillStepovers("666")
    End Sub

    Private Sub Side_mill_Stepover_PCT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Side_mill_Stepover_PCT.Leave
        AdjustSideMillStepovers("PCT")
    End Sub
#End Region
#Region "Cutting Material"

#Region "Feedrate Changed"
    ''' <summary>
    ''' The third argument to AdjustFeedrates is 2 when the per-tooth field was edited and 1 when
    ''' the per-minute field was edited. The conversion always uses the main Spindle_Speed_RPM text.
    ''' </summary>
    Private Sub Feedrate_PT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            ' If EvaluateInput rejects the text, the handler returns before ProcessKeyDown, so the
            ' key is not passed on.
            If Not EvaluateInput(Feedrate_PT) Then : Exit Sub : End If
            AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(Feedrate_PT, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Feedrate_PM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If Not EvaluateInput(Feedrate_PM) Then : Exit Sub : End If
            AdjustFeedrates(Feedrate_PM, Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(Feedrate_PM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Feedrate_PM.Leave
        ' Leave reuses the KeyDown path with Nothing as the key arguments, so ProcessKey,
        ' AdjustFeedrates and ProcessKeyDown are all reached with Nothing here.
        Feedrate_PM_KeyDown(sender, Nothing)
    End Sub

    Private Sub Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Feedrate_PT.Leave
        Feedrate_PT_KeyDown(sender, Nothing)
    End Sub

    ''' <summary>
    ''' The ramp pair is converted with the main spindle RPM, not Ramp_Spindle_Speed_RPM.
    ''' </summary>
    Private Sub Ramp_Feedrate_PT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            If Not EvaluateInput(Ramp_Feedrate_PT) Then : Exit Sub : End If
            ' RangeInput checks the value against the main per-tooth feedrate before the pair is
            ' adjusted, so the per-minute value is derived from the ranged text.
            Ramp_Feedrate_PT.Text = RangeInput(Ramp_Feedrate_PT.Name, Ramp_Feedrate_PT.Text, Feedrate_PT.Text)
            AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(Ramp_Feedrate_PT, e, Utilities_General.Technology_User)
    End Sub


    Private Sub Ramp_Feedrate_PM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If Not EvaluateInput(Ramp_Feedrate_PM) Then : Exit Sub : End If
            ' RangeInput is applied against the main per-minute feedrate before conversion, so the
            ' per-tooth value comes from the ranged text.
            Ramp_Feedrate_PM.Text = RangeInput(Ramp_Feedrate_PM.Name, Ramp_Feedrate_PM.Text, Feedrate_PM.Text)
            AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(Ramp_Feedrate_PM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Ramp_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Feedrate_PM.Leave
        Ramp_Feedrate_PM_KeyDown(sender, Nothing)
    End Sub

    Private Sub Ramp_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Feedrate_PT.Leave
        Ramp_Feedrate_PT_KeyDown(sender, Nothing)
    End Sub

    Private Sub High_Feedrate_PT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles High_Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            If Not EvaluateInput(High_Feedrate_PT) Then : Exit Sub : End If
            ' High feedrates are ranged against the main feedrate of the same unit before their
            ' pair is recomputed.
            High_Feedrate_PT.Text = RangeInput(High_Feedrate_PT.Name, High_Feedrate_PT.Text, Feedrate_PT.Text)
            AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(High_Feedrate_PT, e, Utilities_General.Technology_User)
    End Sub

    Private Sub High_Feedrate_PM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles High_Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If Not EvaluateInput(High_Feedrate_PM) Then : Exit Sub : End If

            High_Feedrate_PM.Text = RangeInput(High_Feedrate_PM.Name, High_Feedrate_PM.Text, Feedrate_PM.Text)
            AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(High_Feedrate_PM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub High_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles High_Feedrate_PM.Leave
        High_Feedrate_PM_KeyDown(sender, Nothing)
    End Sub

    Private Sub High_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles High_Feedrate_PT.Leave
        High_Feedrate_PT_KeyDown(sender, Nothing)
    End Sub

    ''' <summary>
    ''' While OverrideSlotFeedrate reads "No", the slot fields are left untouched and the key skips
    ''' ProcessKeyDown. EvaluateInput and RangeInput are not applied to this pair.
    ''' </summary>
    Private Sub Slot_Feedrate_PT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Slot_Feedrate_PT.KeyDown
        If ProcessKey(e) Then
            If OverrideSlotFeedrate.Text = "No" Then : Exit Sub : End If
            AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)
            ProcessKeyDown(Slot_Feedrate_PT, e, Utilities_General.Technology_User)
        End If
    End Sub

    Private Sub Slot_Feedrate_PM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Slot_Feedrate_PM.KeyDown
        If ProcessKey(e) Then
            If OverrideSlotFeedrate.Text = "No" Then : Exit Sub : End If
            AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
            ProcessKeyDown(Slot_Feedrate_PM, e, Utilities_General.Technology_User)
        End If
    End Sub

    ''' <summary>
    ''' Leave mirrors the KeyDown path but calls AdjustFeedrates directly with Nothing. The same
    ''' override check is kept.
    ''' </summary>
    Private Sub Slot_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Feedrate_PM.Leave
        If OverrideSlotFeedrate.Text = "No" Then : Exit Sub : End If
        AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
    End Sub

    Private Sub Slot_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Feedrate_PT.Leave
        If OverrideSlotFeedrate.Text = "No" Then : Exit Sub : End If
        AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
    End Sub
#End Region

#Region "Spindle Speeds Changed"
    ''' <summary>
    ''' For AdjustSpindles, 2 means surface speed was edited and 1 means RPM was edited. Feedrate
    ''' pairs read Spindle_Speed_RPM, so they are not recomputed here.
    ''' </summary>
    Private Sub Spindle_Speed_SPM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spindle_Speed_SPM.KeyDown
        If ProcessKey(e) Then
            AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 2, e)
        End If
        ProcessKeyDown(Spindle_Speed_SPM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Spindle_Speed_RPM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Spindle_Speed_RPM.KeyDown
        If ProcessKey(e) Then
            AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 1, e)
        End If
        ProcessKeyDown(Spindle_Speed_RPM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Spindle_Speed_RPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spindle_Speed_RPM.Leave
        AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 1, Nothing)
    End Sub

    Private Sub Spindle_Speed_SPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spindle_Speed_SPM.Leave
        AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 2, Nothing)
    End Sub

#End Region

#Region "Ramp Spindle Speeds Changed"
    ''' <summary>
    ''' Ramp spindle speeds are paired only with each other. The ramp feedrates still convert with
    ''' the main RPM.
    ''' </summary>
    Private Sub Ramp_Spindle_Speed_SPM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Spindle_Speed_SPM.KeyDown
        If ProcessKey(e) Then
            AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 2, e)
        End If
        ProcessKeyDown(Ramp_Spindle_Speed_SPM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Ramp_Spindle_Speed_RPM_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Spindle_Speed_RPM.KeyDown
        If ProcessKey(e) Then
            AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 1, e)
        End If
        ProcessKeyDown(Ramp_Spindle_Speed_RPM, e, Utilities_General.Technology_User)
    End Sub

    Private Sub Ramp_Spindle_Speed_RPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Spindle_Speed_RPM.Leave
        AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 1, Nothing)

    End Sub

    Private Sub Ramp_Spindle_Speed_SPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Spindle_Speed_SPM.Leave
        AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 2, Nothing)
    End Sub
#End Region
#End Region

#Region "Form Control MouseEvents"
    Private Sub PictureBox_Lightbulb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Lightbulb.Click
        ' The menu opens half the icon's height below the cursor. For example, with a height of 32
        ' it opens at cursor Y + 16. CInt rounds the Double division.
        ContextMenuStrip3.Show(System.Windows.Forms.Cursor.Position.X, CInt(System.Windows.Forms.Cursor.Position.Y + (PictureBox_Lightbulb.Height / 2)))
    End Sub
    Private Sub PictureBox_Lightbulb_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Lightbulb.MouseEnter
        ' UpdatePending runs before the hover image is shown, only for the lightbulb and OK icons.
        UpdatePending()
        PictureBox_Lightbulb.Image = My.Resources.OPEN_Hover
        ' The grow of 2 on enter must match the -2 on leave, or the icon size drifts with each
        ' hover.
        GrowPictureBox(PictureBox_Lightbulb, 2)
    End Sub
    Private Sub PictureBox_Lightbulb_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Lightbulb.MouseLeave
        PictureBox_Lightbulb.Image = My.Resources.OPEN
        GrowPictureBox(PictureBox_Lightbulb, -2)
    End Sub

    Private Sub PictureBox_OK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OK.MouseEnter
        UpdatePending()
        PictureBox_OK.Image = My.Resources.OK_Hover_final
        GrowPictureBox(PictureBox_OK, 2)

    End Sub

    Private Sub PictureBox_OK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OK.MouseLeave
        PictureBox_OK.Image = My.Resources.OK_final
        GrowPictureBox(PictureBox_OK, -2)
    End Sub

    Private Sub PictureBox_Cancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Cancel.MouseEnter
        PictureBox_Cancel.Image = My.Resources.CANCEL_Hover_final
        GrowPictureBox(PictureBox_Cancel, 2)

    End Sub

    Private Sub PictureBox_Cancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Cancel.MouseLeave
        PictureBox_Cancel.Image = My.Resources.CANCEL_final
        GrowPictureBox(PictureBox_Cancel, -2)
    End Sub

    Private Sub PictureBox_Help_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Help.MouseEnter
        PictureBox_Help.Image = My.Resources.HELP_Hover_final
        GrowPictureBox(PictureBox_Help, 2)

    End Sub

    Private Sub PictureBox_Help_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Help.MouseLeave
        PictureBox_Help.Image = My.Resources.HELP_final
        GrowPictureBox(PictureBox_Help, -2)
    End Sub

    Private Sub OpenLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' An empty path skips loading, but the status text is still set below.
        Dim retStr As String = GetOpenFile("prc")
        If retStr <> "" Then
            ' The order matters here. The file is loaded first, then highlights are set, and only
            ' then is m_FormControls_Save snapshotted, so the snapshot holds the loaded values.
            InitializeFormWithFile(m_Document, m_FormControls, TechToString(m_TechType, 3), True, retStr, "#")
            InitializeHighlights()
            InitializeFormControls_Save(m_FormControls, m_FormControls_Save)
            InitializeOverrideBox()
            InitializeToolPathBoundaryBox()
        End If
        ToolStripStatusLabel2.Text = "Reset complete"
        StatusStrip.Focus()
    End Sub
    Private Sub SaveLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim retStr As String = GetSaveFile("prc")
        If retStr <> "" Then
            ToolStripStatusLabel2.Text = "Start save operation"
            SaveFormToFile(m_FormControls, TechToString(m_TechType, 3), retStr, "#")
        End If
        ToolStripStatusLabel2.Text = "Save complete"
        StatusStrip.Focus()
    End Sub
    Private Sub PrintLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        Dim PrAFile As New PrintAFile
        ' The file name is appended directly, so TempDir must end with a path separator.
        Dim PrintFileName As String = m_Application.TempDir + "FormForRenroraPrint.prc"
        Dim pd As New PrintDialog()
        pd.AllowPrintToFile = False
        pd.AllowSelection = False
        pd.AllowSelection = False


        If pd.ShowDialog() = DialogResult.OK Then
            ' The form is written once and that same file is printed for each copy. A failure
            ' while saving is outside the Try and is not caught here.
            SaveFormToFile(m_FormControls, TechToString(m_TechType, 3), PrintFileName, "")

            Try
                ' Copies comes from the dialog's printer settings, and each pass prints the whole
                ' file again.
                For i As Integer = 1 To pd.PrinterSettings.Copies
                    PrAFile.Printing(PrintFileName)
                Next
            Catch ex As Exception
                MsgBox("Print has failed", MsgBoxStyle.OkOnly, " Print ")
            End Try
        End If

        ToolStripStatusLabel2.Text = "Print complete"
        StatusStrip.Focus()
    End Sub
    Private Sub ExpandLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click
        ' In Visual Basic, an upper bound of 16 gives 17 slots, 0 through 16, matching BoxSizes.
        ' The array is rebuilt on every expand.
        m_Boxes = New GroupBox(16) {}
        Dim BoxSizes(16) As Integer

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
        m_Boxes(10) = AccuracyBox
        m_Boxes(11) = boxMillPocket_11
        m_Boxes(12) = boxToolPathBoundary
        m_Boxes(13) = boxIslandFeatures
        m_Boxes(14) = boxStockAutomation
        m_Boxes(15) = boxMillPocket_12
        m_Boxes(16) = boxMillPocket_13


        ' Convert.ToInt32 throws if a size label holds non-numeric text.
        BoxSizes(0) = Convert.ToInt32(boxMillPocket_1_size.Text)
        BoxSizes(1) = Convert.ToInt32(boxMillPocket_2_size.Text)
        BoxSizes(2) = Convert.ToInt32(boxWorkSetup_size.Text)
        BoxSizes(3) = Convert.ToInt32(boxMillPocket_3_size.Text)
        BoxSizes(4) = Convert.ToInt32(boxMillPocket_4_size.Text)
        BoxSizes(5) = Convert.ToInt32(boxMillPocket_6_size.Text)

        ' ComputeStrategyBox runs before boxMillPocket_7_HSize is read, so that height reflects
        ' the current strategy.
        ComputeStrategyBox()

        BoxSizes(6) = Convert.ToInt32(boxMillPocket_7_HSize())
        BoxSizes(7) = Convert.ToInt32(boxMillPocket_8_size.Text)
        BoxSizes(8) = Convert.ToInt32(boxMillPocket_9_size.Text)
        BoxSizes(9) = Convert.ToInt32(boxMillPocket_10_size.Text)
        BoxSizes(10) = Convert.ToInt32(AccuracyBox_size.Text)

        ' The tags are set to "Expanded" before ComputeToolPathBoundaryBox and
        ' boxToolPathBoundary_HSize, so the computed boundary height is the expanded one.
        btnToolPathBoundary.Tag = "Expanded"
        btnIslandFeatures.Tag = "Expanded"


        ComputeToolPathBoundaryBox()

        BoxSizes(11) = Convert.ToInt32(boxMillPocket_11_size.Text)
        BoxSizes(12) = Convert.ToInt32(boxToolPathBoundary_HSize())
        BoxSizes(13) = Convert.ToInt32(boxIslandFeatures_size.Text)
        BoxSizes(14) = Convert.ToInt32(boxStockAutomation_size.Text)
        BoxSizes(15) = Convert.ToInt32(boxMillPocket_12_size.Text)
        BoxSizes(16) = Convert.ToInt32(boxMillPocket_13_size.Text)

        ' Sizes are applied before any box is positioned.
        ResizeBoxes(m_Boxes, BoxSizes)
        PositionBoxTop(m_Boxes, 0, 5, 5)
        PositionBoxTop(m_Boxes, 5, 6, 5)
        PositionBoxTop(m_Boxes, 15, 2, 5)

        ' IsRest is tested first, so a type for which IsRest and Is3xRough both hold takes this
        ' branch. And evaluates both operands.
        If cbxToolPathBoundary.Text = "Feature" And IsRest(m_TechType) Then
            PositionBoxTop(m_Boxes, 11, 4, 5)
        ElseIf cbxToolPathBoundary.Text = "Feature" And Is3xRough(m_TechType) Then
            PositionBoxTop(m_Boxes, 11, 3, 5)
        ElseIf cbxToolPathBoundary.Text <> "Feature" And Is3xRough(m_TechType) Then

            PositionBoxTop(m_Boxes, 11, 2, 5)
        Else
            ' In this branch, slot 13 is replaced by the stock automation box before positioning.
            ' BoxSizes is not changed, and the island box is no longer in m_Boxes.
            m_Boxes(13) = m_Boxes(14)

            PositionBoxTop(m_Boxes, 11, 3, 5)
        End If

        SetGroupButton_UpDown("Expanded")
        ConfigureTabPages()
    End Sub

#End Region

End Class
