' Handles the rotary-machining and chip-control inputs of the pocket-milling form. Each combo box
' has a paired text box that UpdateComboText refreshes whenever the combo changes. Picture panels
' let the user pick a value by clicking an image; while a panel is open its group box is taller
' and the box below is pushed down, and the pick puts both back. In the chip-control group, the
' Calculate-which combo disables the pair of boxes to be computed. Leaving an edited box clears
' the values to be derived and reruns btnCalculateChipControl_Click, which reads every box, gets
' tool data from the document and writes the results back.
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.Win32
Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form
#Region "Event Handlers"
#Region " Rotary Machine Tolerance Events "
    Private Sub tboxCylindricalInterpolation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxCylindricalInterpolation.KeyDown
        ' Passes the box with the Technology_User colour, so ProcessKeyDown can mark a committed
        ' entry as set by the user.
        ProcessKeyDown(tboxCylindricalInterpolation, e, Technology_User)
    End Sub
    Private Sub CylindricalInterpolation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CylindricalInterpolation.SelectedIndexChanged
        ' Colouring the combo marks the value as user-chosen, and the default cursor is restored
        ' after the picker's arrow cursor.
        CylindricalInterpolation.BackColor = Technology_User
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs whenever the combo's text, visibility, size, position or back colour changes, so the
    ''' paired text box is refreshed after any of them.
    ''' </summary>
    Private Sub CylindricalInterpolation_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles CylindricalInterpolation.TextChanged, CylindricalInterpolation.VisibleChanged, CylindricalInterpolation.SizeChanged, CylindricalInterpolation.LocationChanged, CylindricalInterpolation.BackColorChanged
        UpdateComboText(tboxCylindricalInterpolation, CylindricalInterpolation)
    End Sub
    Private Sub RotaryMachineTolerance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RotaryMachineTolerance.KeyDown
        ProcessKeyDown(RotaryMachineTolerance, e, Technology_User)
    End Sub
    Private Sub RotaryMachineTolerance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RotaryMachineTolerance.Leave
        ' Runs the key handler with Nothing for the key arguments, so the same processing happens
        ' when focus leaves the box; ProcessKeyDown must therefore accept a Nothing argument.
        RotaryMachineTolerance_KeyDown(sender, Nothing)
    End Sub
    Private Sub tboxWorkingDiameter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxWorkingDiameter.KeyDown
        ProcessKeyDown(tboxWorkingDiameter, e, Technology_User)
    End Sub
    Private Sub tboxWorkingDiameter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxWorkingDiameter.Leave
        ' Commits the diameter on focus loss through the key path, again passing Nothing as the
        ' key arguments.
        tboxWorkingDiameter_KeyDown(sender, Nothing)
    End Sub
    Private Sub tboxTypeOfWork_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxTypeOfWork.KeyDown
        ProcessKeyDown(tboxTypeOfWork, e, Technology_User)
    End Sub
    Private Sub cboxTypeOfWork_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxTypeOfWork.SelectedIndexChanged
        cboxTypeOfWork.BackColor = Technology_User
        Cursor = Cursors.Default
    End Sub
    Private Sub TypeOfWork_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxTypeOfWork.TextChanged, cboxTypeOfWork.VisibleChanged, cboxTypeOfWork.SizeChanged, cboxTypeOfWork.LocationChanged, cboxTypeOfWork.BackColorChanged
        UpdateComboText(tboxTypeOfWork, cboxTypeOfWork)
    End Sub

    Private Sub cboxTypeOfWork_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxTypeOfWork.Click, tboxTypeOfWork.Click
        ' The group box grows only while the panel is hidden, so repeated clicks on an open picker
        ' do not keep enlarging it. The 10 added here must match the 10 taken off in
        ' PictureBox_OD_Click.
        If Not pnlTypeOfWork_Image.Visible Then
            With boxRotaryMachining
                .Height += 10
            End With
            With boxIslandFeatures
                .Top += 10
            End With
        End If
        ' The panel is anchored just under the combo, at its Top plus Height, and left-aligned
        ' with it.
        InitializePicturePanel(pnlTypeOfWork_Image, PictureBox_OD, PictureBox_ID, cboxTypeOfWork.Top + cboxTypeOfWork.Height, cboxTypeOfWork.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        ' Child index 0 puts the panel at the front of the z-order inside boxRotaryMachining, so
        ' it draws over the neighbouring controls.
        boxRotaryMachining.Controls.SetChildIndex(pnlTypeOfWork_Image, 0)

        Cursor = Cursors.Arrow
        cboxTypeOfWork.Focus()
    End Sub
    ''' <summary>
    ''' Serves both pictures; the clicked one is recognised by its Name. Any name other than
    ''' "PictureBox_OD" selects "ID", so renaming that control changes the outcome.
    ''' </summary>
    Private Sub PictureBox_OD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OD.Click, PictureBox_ID.Click
        Dim pic As New PictureBox
        pic = sender
        If pic.Name = "PictureBox_OD" Then
            cboxTypeOfWork.Text = "OD"
        Else
            cboxTypeOfWork.Text = "ID"
        End If
        ' Sets the colour explicitly, because assigning Text does not change the selected index
        ' and so does not run the SelectedIndexChanged handler.
        cboxTypeOfWork.BackColor = Technology_User
        pnlTypeOfWork_Image.Visible = False
        AdvanceFocus(tboxTypeOfWork, m_FormControls)
        ' Undoes the +10 height and offset applied when the picker opened.
        With boxRotaryMachining
            .Height -= 10
        End With
        With boxIslandFeatures
            .Top -= 10
        End With
    End Sub
    Private Sub PictureBox_OD_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OD.MouseEnter
        ' Hovering one picture grows it by the border width and shrinks the other by the same
        ' amount. The matching MouseLeave reverses both, so each enter-and-leave pair leaves the
        ' sizes unchanged.
        GrowPictureBox(PictureBox_OD, m_PictureBorder)
        GrowPictureBox(PictureBox_ID, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_OD_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OD.MouseLeave
        GrowPictureBox(PictureBox_OD, -m_PictureBorder)
        GrowPictureBox(PictureBox_ID, m_PictureBorder)
    End Sub
    Private Sub PictureBox_ID_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_ID.MouseEnter
        GrowPictureBox(PictureBox_ID, m_PictureBorder)
        GrowPictureBox(PictureBox_OD, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_ID_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_ID.MouseLeave
        GrowPictureBox(PictureBox_ID, -m_PictureBorder)
        GrowPictureBox(PictureBox_OD, m_PictureBorder)
    End Sub
    Private Sub WorkType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkType.Click, tboxWorkType.Click
        ' Same grow-once pattern as the type-of-work picker, with 40 instead of 10.
        ' PictureBox_RadialWall_Click must subtract the same 40.
        If Not pnlWorkType_Image.Visible Then
            With boxRotaryMachining
                .Height += 40
            End With
            With boxIslandFeatures
                .Top += 40
            End With
        End If
        InitializePicturePanel(pnlWorkType_Image, PictureBox_RadialWall, PictureBox_RadialTool, _
                            WorkType.Top + WorkType.Height, WorkType.Left, _
                            m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        boxRotaryMachining.Controls.SetChildIndex(pnlWorkType_Image, 0)
        Cursor = Cursors.Arrow
        WorkType.Focus()
    End Sub
    Private Sub PictureBox_RadialWall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_RadialWall.Click, PictureBox_RadialTool.Click
        Dim pic As New PictureBox
        pic = sender
        ' The clicked picture is told apart by Name; any sender not named "PictureBox_RadialWall"
        ' is treated as the radial-tool-axis choice.
        If pic.Name = "PictureBox_RadialWall" Then
            WorkType.Text = "Radial Wall"
        Else
            WorkType.Text = "Radial Tool Axis"
        End If
        WorkType.BackColor = Technology_User
        pnlWorkType_Image.Visible = False
        AdvanceFocus(tboxWorkType, m_FormControls)
        ' Restores the layout changed in WorkType_Click.
        With boxRotaryMachining
            .Height -= 40
        End With
        With boxIslandFeatures
            .Top -= 40
        End With
    End Sub
    Private Sub PictureBox_RadialWall_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_RadialWall.MouseEnter
        GrowPictureBox(PictureBox_RadialWall, m_PictureBorder)
        GrowPictureBox(PictureBox_RadialTool, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_RadialWall_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_RadialWall.MouseLeave
        GrowPictureBox(PictureBox_RadialWall, -m_PictureBorder)
        GrowPictureBox(PictureBox_RadialTool, m_PictureBorder)
    End Sub
    Private Sub PictureBox_RadialTool_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_RadialTool.MouseEnter
        GrowPictureBox(PictureBox_RadialTool, m_PictureBorder)
        GrowPictureBox(PictureBox_RadialWall, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_RadialTool_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_RadialTool.MouseLeave
        GrowPictureBox(PictureBox_RadialTool, -m_PictureBorder)
        GrowPictureBox(PictureBox_RadialWall, m_PictureBorder)
    End Sub
    Private Sub tboxSpindleName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxSpindleName.KeyDown
        ' The combo box is passed along with the key arguments, so escape handling in the text box
        ' can act on its paired combo.
        OverrideTextBoxEscapeKey(e, cboxSpindleName)
    End Sub
    Private Sub tboxHeadID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxHeadID.KeyDown
        OverrideTextBoxEscapeKey(e, cboxHeadID)
    End Sub
    Private Sub cboxSpindleName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.Click, tboxSpindleName.Click
        ' The list is rebuilt from the current document on every click, so spindles added since
        ' the last click appear, then the list is dropped open.
        PopulateSpindleBox(m_Document, cboxSpindleName)
        cboxSpindleName.DroppedDown = True
        Cursor = Cursors.Arrow
    End Sub
    Private Sub cboxSpindleName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.SelectedIndexChanged
        cboxSpindleName.BackColor = Technology_User
        Cursor = Cursors.Default
    End Sub
    Private Sub cboxSpindleName_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.TextChanged, cboxSpindleName.VisibleChanged, cboxSpindleName.SizeChanged, cboxSpindleName.LocationChanged, cboxSpindleName.BackColorChanged
        UpdateComboText(tboxSpindleName, cboxSpindleName)
    End Sub
    Private Sub cboxHeadID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.Click, tboxHeadID.Click
        ' Head IDs are likewise reloaded from the document each time before the list opens.
        PopulateHeadBox(m_Document, cboxHeadID)
        cboxHeadID.DroppedDown = True
        Cursor = Cursors.Arrow
    End Sub
    Private Sub cboxHeadID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.SelectedIndexChanged
        cboxHeadID.BackColor = Utilities_General.Technology_User
        Cursor = Cursors.Default
    End Sub
    Private Sub cboxHeadID_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.LocationChanged, cboxHeadID.TextChanged, cboxHeadID.VisibleChanged, cboxHeadID.BackColorChanged, cboxHeadID.SizeChanged
        UpdateComboText(tboxHeadID, cboxHeadID)
    End Sub
    Private Sub Form_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Escape has the integer value 27, the same as the ESC character code, so this
        ' comparison matches the Escape key's character.
        If Convert.ToInt32(e.KeyChar) = CInt(Keys.Escape) Then
            ExitForm()
        End If
    End Sub
    Private Sub cboxIncrementalDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxIncrementalDepth.Click
        ' Unlike the rotary pickers, the panel is initialised only when hidden. The grow amount is
        ' read from the panel after InitializePicturePanel has sized it, so this call must come
        ' before the height adjustments.
        If Not pnlIncrementalDepth.Visible Then
            InitializePicturePanel(pnlIncrementalDepth, pboxVaryingDepth, pboxConstantDepth, _
                                   cboxIncrementalDepth.Top + cboxIncrementalDepth.Height, cboxIncrementalDepth.Left, _
                                   m_PictureWidth, m_PictureHeight, m_PictureBorder, Utilities_General.vmlGroupBox)
            With boxMillPocket_10
                ' The box grows by panel height plus border. For example, a panel 80 high with a
                ' border of 4 makes boxMillPocket_10 84 taller and moves boxMillPocket_7 84 down.
                .Height += (pnlIncrementalDepth.Height + m_PictureBorder)
            End With
            With boxMillPocket_7
                .Top += (pnlIncrementalDepth.Height + m_PictureBorder)
            End With
        End If
        cboxIncrementalDepth.Focus()
    End Sub
    Private Sub pboxVaryingDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxVaryingDepth.Click
        cboxIncrementalDepth.Text = "Varying"
        cboxIncrementalDepth.BackColor = Technology_User
        pnlIncrementalDepth.Visible = False
        AdvanceFocus(cboxIncrementalDepth, m_FormControls)
        With boxMillPocket_10
            ' Shrinks by the panel's current height plus border; this equals the growth only if
            ' the panel's height has not changed while it was open.
            .Height -= (pnlIncrementalDepth.Height + m_PictureBorder)
        End With
        With boxMillPocket_7
            .Top -= (pnlIncrementalDepth.Height + m_PictureBorder)
        End With
    End Sub
    Private Sub pboxConstantDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxConstantDepth.Click
        cboxIncrementalDepth.Text = "Constant"
        cboxIncrementalDepth.BackColor = Technology_User
        pnlIncrementalDepth.Visible = False
        AdvanceFocus(cboxIncrementalDepth, m_FormControls)
        With boxMillPocket_10
            ' Same restore as the varying-depth pick, so both pictures return the layout to its
            ' closed state.
            .Height -= (pnlIncrementalDepth.Height + m_PictureBorder)
        End With
        With boxMillPocket_7
            .Top -= (pnlIncrementalDepth.Height + m_PictureBorder)
        End With
    End Sub
    Private Sub pboxVaryingDepth_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxVaryingDepth.MouseEnter
        ' Grow-and-shrink hover pair, mirroring the other pickers; the MouseLeave handler below
        ' reverses it exactly.
        GrowPictureBox(pboxVaryingDepth, m_PictureBorder)
        GrowPictureBox(pboxConstantDepth, -m_PictureBorder)
    End Sub
    Private Sub pboxVaryingDepth_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxVaryingDepth.MouseLeave
        GrowPictureBox(pboxVaryingDepth, -m_PictureBorder)
        GrowPictureBox(pboxConstantDepth, m_PictureBorder)
    End Sub
    Private Sub pboxConstantDepth_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxConstantDepth.MouseEnter
        GrowPictureBox(pboxConstantDepth, m_PictureBorder)
        GrowPictureBox(pboxVaryingDepth, -m_PictureBorder)
    End Sub
    Private Sub pboxConstantDepth_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pboxConstantDepth.MouseLeave
        GrowPictureBox(pboxConstantDepth, -m_PictureBorder)
        GrowPictureBox(pboxVaryingDepth, m_PictureBorder)
    End Sub
    Private Sub cboxIncrementalDepth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxIncrementalDepth.SelectedIndexChanged
        cboxIncrementalDepth.BackColor = Technology_User
    End Sub
    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub
#End Region
#Region " Chip Control Events "
    Private Sub tboxCalculateWhich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxCalculateWhich.Click
        ' Clicking the text box opens the combo's list, since the text box is what the user sees.
        cboxCalculateWhich.DroppedDown = True
        Cursor = Cursors.Arrow
    End Sub
    Private Sub Update_CalculateWhich(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxCalculateWhich.TextChanged, cboxCalculateWhich.VisibleChanged, cboxCalculateWhich.SizeChanged, cboxCalculateWhich.LocationChanged, cboxCalculateWhich.BackColorChanged
        ' After each refresh the text box is brought to the front and made visible, so it stays
        ' above the combo.
        UpdateComboText(tboxCalculateWhich, cboxCalculateWhich)
        tboxCalculateWhich.BringToFront()
        tboxCalculateWhich.Visible = True
    End Sub
    Private Sub cboxCalculateWhich_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxCalculateWhich.SelectedIndexChanged
        ' All seven boxes are re-enabled first, so only the pair for the current choice stays
        ' disabled. A SelectedIndex outside 0 to 3, such as -1, leaves every box enabled.
        ccCutSpeedRPM.Enabled = True
        ccCutSpeedSPM.Enabled = True
        ccXYFeedPM.Enabled = True
        ccXYFeedPT.Enabled = True
        ccStepover.Enabled = True
        ccStepoverPercent.Enabled = True
        ccChipThickness.Enabled = True
        Select Case cboxCalculateWhich.SelectedIndex
            ' Index 0 targets cutting speed, 1 XY feed, 2 stepover and 3 chip thickness. Focus is
            ' advanced from the last box of the disabled pair.
            Case 0
                ccCutSpeedRPM.Enabled = False
                ccCutSpeedSPM.Enabled = False
                AdvanceFocus(ccCutSpeedSPM, m_FormControls)
            Case 1
                ccXYFeedPM.Enabled = False
                ccXYFeedPT.Enabled = False
                AdvanceFocus(ccXYFeedPT, m_FormControls)
            Case 2
                ccStepover.Enabled = False
                ccStepoverPercent.Enabled = False
                AdvanceFocus(ccStepoverPercent, m_FormControls)
            Case 3
                ccChipThickness.Enabled = False
                AdvanceFocus(ccChipThickness, m_FormControls)
        End Select
        cboxCalculateWhich.BackColor = Technology_User
        Cursor = Cursors.Default
    End Sub
    Private Sub ChipControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ccChipThickness.KeyDown, ccCutSpeedRPM.KeyDown, ccCutSpeedSPM.KeyDown, ccStepover.KeyDown, ccXYFeedPM.KeyDown, ccXYFeedPT.KeyDown, ccStepoverPercent.KeyDown
        Dim tbox As TextBox
        ' The handler is shared by all seven chip-control boxes, so the sender is cast to a
        ' TextBox to know where focus moves from.
        tbox = sender
        ' Or evaluates both key tests; either Tab or Enter advances focus.
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdvanceFocus(tbox, m_FormControls)
        End If
    End Sub
    Private Sub calculateMachiningParameters_dummy(ByVal toolDiameter As Double, ByVal stepDown As Double, ByVal numberOfFlutes As Integer, ByVal isMetric As Boolean, ByRef cutSpeedRPM As Double, ByRef cutSpeedSFM As Double, ByRef feedPM As Double, ByRef feedPT As Double, ByRef stepover As Double, ByRef chipThickness As Double, ByRef materialRemovalRate As Double)
        ' Fills every ByRef result with a fixed value.
        cutSpeedRPM = 100.0
        cutSpeedSFM = 200.0
        feedPM = 300.0
        feedPT = 400.0
        stepover = 500.0
        chipThickness = 600.0
        materialRemovalRate = 700.0
    End Sub
    Private Sub btnCalculateChipControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCalculateChipControl.Click
        'Zero out any "non-enabled" field and obtain other values
        Select Case cboxCalculateWhich.SelectedIndex
            ' Fields that match the selected target are set to zero before being read, so they go
            ' into the calculation as unknowns.
            Case 0
                ccCutSpeedRPM.Text = "0"
                ccCutSpeedSPM.Text = "0"
            Case 1
                ccXYFeedPM.Text = "0.0"
                ccXYFeedPT.Text = "0.0"
            Case 2
                ccStepover.Text = "0.0"
            Case 3
                ccChipThickness.Text = "0.0"
        End Select
        ' Material removal rate is always cleared, whatever the target.
        ccMaterialRemovalRate.Text = "0.0"
        'Obtain values from the machine tool form
        Dim toolDiameter As Double
        Dim apDepth As Double
        Dim toolApDepth As Double
        Dim isMetric As Boolean
        Dim stepover As Double
        Dim numberOfFlutes As Integer
        'Obtain value neeceaary for the calculations
        Dim cutSpeedRPM As Double = Convert.ToDouble(ccCutSpeedRPM.Text)
        Dim cutSpeedSFM As Double = Convert.ToDouble(ccCutSpeedSPM.Text)
        Dim feedPM As Double = Convert.ToDouble(ccXYFeedPM.Text)
        Dim feedPT As Double = Convert.ToDouble(ccXYFeedPT.Text)
        stepover = Convert.ToDouble(ccStepover.Text)
        Dim stepoverPercent As Double = 0.0
        Dim chipThickness As Double = Convert.ToDouble(ccChipThickness.Text)
        Dim materialRemovalRate As Double = Convert.ToDouble(ccMaterialRemovalRate.Text)
        apDepth = Convert.ToDouble(Depth_Of_Cut.Text)
        'Need to handle metric and English
        isMetric = (CType(m_Document, Esprit.IDualDocument).SystemUnit = EspritConstants.espUnitType.espMetric)
        'Obtain tool parameters
        If Not MillToolParameters(m_Document, ToolName.Text, toolDiameter, toolApDepth, numberOfFlutes, _
                                  Nothing, "-666") Then
            ' On failure nothing has been written back to the form yet, apart from the zeroes set
            ' above.
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Sub
        End If
        Dim metric As Integer
        metric = 0
        If (isMetric) Then metric = 1
        Dim cutterDirection As Integer
        cutterDirection = Convert.ToInt32(cutSpeedSFM)
        ' The calculated values are read back from these same variables after the call, so it is
        ' expected to return its results through them.
        calculateMachiningParameters(toolDiameter, apDepth, numberOfFlutes, isMetric, _
                                           cutSpeedRPM, cutSpeedSFM, feedPM, feedPT, _
                                           stepover, chipThickness, materialRemovalRate)
        ' Percent is recomputed from the returned stepover; for example 2.5 on a 10 diameter gives
        ' 25. A zero diameter makes a Double division give Infinity or NaN here, not an exception.
        stepoverPercent = 100.0 * stepover / toolDiameter
        ' Convert.ToInt32 rounds to the nearest even integer on a .5 tie, so 1234.5 shows as 1234
        ' and 1235.5 as 1236.
        UpdateControlText(m_FormControls, m_FormControls_Save, ccCutSpeedRPM.Name, Format(Convert.ToInt32(cutSpeedRPM), ""), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccCutSpeedSPM.Name, Format(Convert.ToInt32(cutSpeedSFM), ""), Utilities_General.Technology_User)
        ' Each result is written by control name through UpdateControlText with the user colour,
        ' together with both form-control collections.
        UpdateControlText(m_FormControls, m_FormControls_Save, ccXYFeedPM.Name, FormatDouble(feedPM), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccXYFeedPT.Name, FormatDouble(feedPT), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccStepover.Name, FormatDouble(stepover), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccStepoverPercent.Name, FormatDouble(stepoverPercent), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccChipThickness.Name, FormatDouble(chipThickness), Utilities_General.Technology_User)
        UpdateControlText(m_FormControls, m_FormControls_Save, ccMaterialRemovalRate.Name, FormatDouble(materialRemovalRate), Utilities_General.Technology_User)
    End Sub
    Private Sub ccCutSpeedRPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccCutSpeedRPM.Leave
        ' The calculation runs only when EvaluateInput accepts the entry. The companion surface
        ' speed and the per-tooth feed are cleared so the calculation sees them as zero.
        If EvaluateInput(ccCutSpeedRPM) Then
            ccCutSpeedSPM.Text = "0"
            ccXYFeedPT.Text = "0.0"
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccCutSpeedSPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccCutSpeedSPM.Leave
        ' Mirror of the RPM case: entering surface speed clears RPM and per-tooth feed before
        ' recalculating.
        If EvaluateInput(ccCutSpeedSPM) Then
            ccCutSpeedRPM.Text = "0"
            ccXYFeedPT.Text = "0.0"
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccXYFeedPM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccXYFeedPM.Leave
        If EvaluateInput(ccXYFeedPM) Then
            ' When speed is the target (index 0), both feeds are kept; otherwise per-tooth feed is
            ' cleared so it is derived from the feed per minute.
            If (cboxCalculateWhich.SelectedIndex <> 0) Then _
                ccXYFeedPT.Text = "0.0"
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccXYFeedPT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccXYFeedPT.Leave
        If EvaluateInput(ccXYFeedPT) Then
            ' Inverse of the per-minute case: a new per-tooth feed clears the per-minute feed
            ' unless speed is the target.
            If (cboxCalculateWhich.SelectedIndex <> 0) Then _
                ccXYFeedPM.Text = "0.0"
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccStepover_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccStepover.Leave
        ' Tool data is fetched only after the entry is accepted. A failure shows the message and
        ' leaves the box as typed, without recalculating.
        If EvaluateInput(ccStepover) Then
            Dim toolDiameter As Double
            Dim apDepth As Double
            Dim numberOfFlutes As Integer
            'Obtain tool parameters
            If Not MillToolParameters(m_Document, ToolName.Text, toolDiameter, apDepth, numberOfFlutes, _
                                      Nothing, "-666") Then
                MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
                Exit Sub
            End If
            ' The tool diameter is passed as RangeInput's third argument, and whatever text it
            ' returns replaces the box before the recalculation reads it.
            ccStepover.Text = RangeInput(ccStepover.Name, ccStepover.Text, _
                                         Format(toolDiameter, ""))
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccStepoverPercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccStepoverPercent.Leave
        'Get the tool diameter
        Dim toolDiameter As Double
        Dim apDepth As Double
        Dim numberOfFlutes As Integer
        'Obtain tool parameters
        If Not MillToolParameters(m_Document, ToolName.Text, toolDiameter, apDepth, numberOfFlutes, _
                                  Nothing, "-666") Then
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Sub
        End If
        If EvaluateInput(ccStepoverPercent) Then
            ' The range-checked text is written back first, so the stepover below is computed from
            ' it. For example, 40 percent of a 10 diameter gives a stepover of 4.0.
            ccStepoverPercent.Text = RangeInput(ccStepoverPercent.Name, ccStepoverPercent.Text, "100.0")
            ccStepover.Text = FormatDouble(toolDiameter * Convert.ToDouble(ccStepoverPercent.Text) / 100.0)
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
    Private Sub ccChipThickness_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccChipThickness.Leave
        If EvaluateInput(ccChipThickness) Then
            ' Passes Nothing as the third argument, unlike the stepover boxes, and the returned
            ' text replaces the entry before recalculating.
            ccChipThickness.Text = RangeInput(ccChipThickness.Name, ccChipThickness.Text, Nothing)
            btnCalculateChipControl_Click(sender, e)
        End If
    End Sub
#End Region
#End Region

End Class
