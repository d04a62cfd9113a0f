' Runs the roughing form's picture pickers, tool selection, feature highlighting and per-field
' edit handlers. Clicking a choice combo such as Plunge_Type, Machining_Priority, SideMillOnly or
' Toolpath_CCW opens a panel of two pictures beneath it through InitializePicturePanel. Clicking a
' picture writes its wording into the combo, colours the combo Technology_User, hides the panel
' and usually moves focus on. Hovering enlarges one picture and shrinks its partner by
' m_PictureBorder. The feature list handlers read the parallel name and line-weight stacks that
' InitializeHighlights builds, and they redraw m_Document after changing chain weights.
Partial Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors PictureBox_Ramp_Click step for step, with helix wording for the same four labels.
    ''' </summary>
    Private Sub PictureBox_Helix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Helix.Click
        Me.Plunge_Type.Text = "Helix"
        Me.Plunge_Type.BackColor = Technology_User
        Me.pnlRampHelix_Image.Visible = False
        lblMillPocket_19.Text = "Override Helix RPM, SPM"
        lblMillPocket_21.Text = "Helix Angle"
        lblMillPocket_31.Text = "Helix RPM SPM"
        lblMillPocket_32.Text = "Dwell Time after Helix"
        ' Collapses the group back to the height held as text in boxMillPocket_8_size, undoing the
        ' growth from Plunge_Type_Click. Visual Basic converts the text to an Integer implicitly,
        ' so non-numeric text there raises a cast error here.
        boxMillPocket_8.Height = boxMillPocket_8_size.Text
        ConfigureTabPages()
        AdvanceFocus(Plunge_Type, m_FormControls)
    End Sub

    Private Sub PictureBox_Ramp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Ramp.Click
        Me.Plunge_Type.Text = "Ramp"
        Me.Plunge_Type.BackColor = Technology_User
        Me.pnlRampHelix_Image.Visible = False
        ' These labels take the ramp wording when Ramp is chosen.
        lblMillPocket_19.Text = "Override Ramp RPM, SPM"
        lblMillPocket_21.Text = "Ramp Angle"
        lblMillPocket_31.Text = "Ramp RPM SPM"
        lblMillPocket_32.Text = "Dwell Time after Ramp"
        ' Same collapse as in the Helix handler; both choices end with identical height, tab
        ' configuration and focus steps.
        boxMillPocket_8.Height = boxMillPocket_8_size.Text
        ConfigureTabPages()
        AdvanceFocus(Plunge_Type, m_FormControls)
    End Sub

    ''' <summary>
    ''' Opens the Ramp/Helix pictures under the combo. boxMillPocket_8 grows to hold them and the
    ''' boxes below are restacked in the order Plunge_Type_KeyDown uses: 9, 10, AccuracyBox, 7.
    ''' </summary>
    Private Sub Plunge_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plunge_Type.Click
        ' The panel is anchored at the combo's bottom-left corner, so it opens directly under the
        ' box the user clicked.
        Call InitializePicturePanel(pnlRampHelix_Image, PictureBox_Ramp, PictureBox_Helix, Plunge_Type.Top + Plunge_Type.Height, Plunge_Type.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        ' Max only lets the group grow. For example, with Plunge_Type.Top 40, Height 21 and a
        ' panel 100 high, the group needs 161; if it is already 200 it stays 200.
        boxMillPocket_8.Height = System.Math.Max(boxMillPocket_8.Height, Plunge_Type.Top + Plunge_Type.Height + pnlRampHelix_Image.Height)
        ' Each box starts 5 pixels below the box above it. For example, group 8 at Top 10 with
        ' Height 161 puts group 9 at 176; the boxes below follow in the same way.
        boxMillPocket_9.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + 5
        boxMillPocket_10.Top = boxMillPocket_9.Top + boxMillPocket_9.Height + 5
        AccuracyBox.Top = boxMillPocket_10.Top + boxMillPocket_10.Height + 5
        boxMillPocket_7.Top = AccuracyBox.Top + AccuracyBox.Height + 5
        ' Focus goes back to the combo so keyboard handling stays on it while the pictures are
        ' open.
        Plunge_Type.Focus()
    End Sub

    ''' <summary>
    ''' Enter grows this picture and shrinks the other by the same border, and Leave reverses both,
    ''' so an enter and leave pair returns both pictures to their starting sizes. Every hover pair
    ''' in this class follows this pattern.
    ''' </summary>
    Private Sub PictureBox_Ramp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Ramp.MouseEnter
        GrowPictureBox(PictureBox_Ramp, m_PictureBorder)
        GrowPictureBox(PictureBox_Helix, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Ramp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Ramp.MouseLeave
        GrowPictureBox(PictureBox_Ramp, -m_PictureBorder)
        GrowPictureBox(PictureBox_Helix, m_PictureBorder)
    End Sub
    Private Sub PictureBox_Helix_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Helix.MouseEnter
        GrowPictureBox(PictureBox_Helix, m_PictureBorder)
        GrowPictureBox(PictureBox_Ramp, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Helix_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Helix.MouseLeave
        GrowPictureBox(PictureBox_Helix, -m_PictureBorder)
        GrowPictureBox(PictureBox_Ramp, m_PictureBorder)
    End Sub

    ''' <summary>
    ''' Opens the tool library dialog and, if a tool comes back, puts its ID into ToolName and
    ''' recomputes feeds and speeds.
    ''' </summary>
    Private Sub btnMillPocket_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_8.Click
        Dim tl As EspritTechnology.Tool = Nothing
        ToolStripStatusLabel2.Text = "Retrieving Tool Library..."
        ' The status text is set before this call so it shows while the dialog is open, and it is
        ' cleared afterwards whatever the dialog returns.
        tl = ShowToolDialog(m_Document)
        ' When the tool library returns no tool, the name, feeds and colour stay as they were.
        If Not (tl Is Nothing) Then
            ToolName.Text = tl.ToolID
            ' Feeds are recomputed in "PM" mode only after ToolName holds the new ID.
            ComputeFeedsAndSpeeds(Nothing, "PM")
            ToolName.BackColor = Technology_User
        End If
        ToolStripStatusLabel2.Text = ""
    End Sub

    ' Once laid out, ToolName ends 5 pixels left of the tool button, and each pair of text boxes
    ' shares its row again when its right box moves (ReConfigureTextBoxes).
    Private Sub btnMillPocket_8_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMillPocket_8.LocationChanged
        ' Skipped while m_FirstTime is set, so the initial layout does not trigger these width
        ' changes. The same guard applies to each pair handler below.
        If Not m_FirstTime Then ToolName.Width = btnMillPocket_8.Left - ToolName.Left - 5
    End Sub
    Private Sub Spindle_Speed_SPM_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Spindle_Speed_SPM.LocationChanged
        ' Keeps the RPM box and its SPM partner on one row; the other pair handlers do the same
        ' for their own boxes.
        If Not m_FirstTime Then ReConfigureTextBoxes(Spindle_Speed_RPM, Spindle_Speed_SPM, 0)
    End Sub
    Private Sub Feedrate_PT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Feedrate_PT.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Feedrate_PM, Feedrate_PT, 0)
    End Sub
    Private Sub Ramp_Feedrate_PT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Feedrate_PT.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 0)
    End Sub
    Private Sub High_Feedrate_PT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles High_Feedrate_PT.LocationChanged
        ' High_Feedrate_PT is hidden and High_Feedrate_PM fills its row alone, so nothing is
        ' resized, as in frm2dMillPocket.
    End Sub
    Private Sub Slot_Feedrate_PT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Feedrate_PT.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Slot_Feedrate_PM, Slot_Feedrate_PT, 0)
    End Sub
    Private Sub Ramp_Spindle_Speed_SPM_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Spindle_Speed_SPM.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 0)
    End Sub
    Private Sub Stepover_PCT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stepover_PCT.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Stepover, Stepover_PCT, 0)
    End Sub
    Private Sub Side_mill_Stepover_PCT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Side_mill_Stepover_PCT.LocationChanged
        If Not m_FirstTime Then ReConfigureTextBoxes(Side_mill_Stepover, Side_mill_Stepover_PCT, 0)
    End Sub

    ''' <summary>
    ''' Opens the Region/Z-Level pictures and makes group 13 tall enough to hold them.
    ''' </summary>
    Private Sub Machining_Priority_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Machining_Priority.Click
        ' Visibility is read before InitializePicturePanel runs, so a second click while the panel
        ' is showing does not add the picture height again. For example, a base height of 80 with
        ' 60-pixel pictures gives 140, and a repeat click leaves it at 140.
        If pnlRegionZLevel_Image.Visible = False Then
            boxMillPocket_13.Height = boxMillPocket_13_HSize() + m_PictureHeight
        End If
        Call InitializePicturePanel(pnlRegionZLevel_Image, pbxRegion, pbxZLevel, Machining_Priority.Top + Machining_Priority.Height, Machining_Priority.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        Machining_Priority.Focus()
    End Sub

    ''' <summary>
    ''' Choosing a priority picture closes the panel and returns group 13 to its base height from
    ''' boxMillPocket_13_HSize.
    ''' </summary>
    Private Sub pbxRegion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxRegion.Click
        Machining_Priority.Text = "Region"
        Machining_Priority.BackColor = Technology_User
        pnlRegionZLevel_Image.Visible = False
        boxMillPocket_13.Height = boxMillPocket_13_HSize()
    End Sub
    Private Sub pbxZLevel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxZLevel.Click
        Machining_Priority.Text = "Z-Level"
        Machining_Priority.BackColor = Technology_User
        pnlRegionZLevel_Image.Visible = False
        boxMillPocket_13.Height = boxMillPocket_13_HSize()
    End Sub
    Private Sub pbxRegion_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxRegion.MouseEnter
        GrowPictureBox(pbxRegion, m_PictureBorder)
        GrowPictureBox(pbxZLevel, -m_PictureBorder)
    End Sub
    Private Sub pbxRegion_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxRegion.MouseLeave
        GrowPictureBox(pbxRegion, -m_PictureBorder)
        GrowPictureBox(pbxZLevel, m_PictureBorder)
    End Sub
    Private Sub pbxZLevel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxZLevel.MouseEnter
        GrowPictureBox(pbxZLevel, m_PictureBorder)
        GrowPictureBox(pbxRegion, -m_PictureBorder)
    End Sub
    Private Sub pbxZLevel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxZLevel.MouseLeave
        GrowPictureBox(pbxZLevel, -m_PictureBorder)
        GrowPictureBox(pbxRegion, m_PictureBorder)
    End Sub
    ''' <summary>
    ''' Opens the Yes/No side-mill pictures below SideMillOnly.
    ''' </summary>
    Private Sub SideMillOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SideMillOnly.Click
        Call InitializePicturePanel(pnlSideMill_Image, PictureBox_SideMillYES, PictureBox_SideMIllNO, SideMillOnly.Top + SideMillOnly.Height, SideMillOnly.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        ' Child index 0 is the front of the WinForms z-order, so the panel draws over the other
        ' controls in boxMillPocket_7 instead of hiding behind them.
        boxMillPocket_7.Controls.SetChildIndex(pnlSideMill_Image, 0)
        SideMillOnly.Focus()
    End Sub
    ''' <summary>
    ''' Choosing side-mill only hides both slot override combos, the slot depth box and both slot
    ''' feedrate boxes, together with their labels.
    ''' </summary>
    Private Sub PictureBox_SideMillYES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMillYES.Click
        SideMillOnly.Text = "Yes" : SideMillOnly.BackColor = Technology_User
        pnlSideMill_Image.Visible = False
        lblMillPocket_29.Visible = False
        OverrideMaxSlotDepth.Visible = False
        lblMillPocket_30.Visible = False
        OverrideSlotFeedrate.Visible = False

        lblMillPocket_17.Visible = False
        Slot_Depth_of_Cut.Visible = False

        lblMillPocket_18.Visible = False
        Slot_Feedrate_PM.Visible = False
        Slot_Feedrate_PT.Visible = False

        ' Both overrides are forced to "No", so a hidden slot field cannot keep an active
        ' override. The Slot_Depth_of_Cut handlers also test this value.
        OverrideMaxSlotDepth.Text = "No"
        OverrideSlotFeedrate.Text = "No"

        ' Tab pages are reconfigured after the visibility changes so they match the new side-mill
        ' setting.
        ConfigureTabPages()
        AdvanceFocus(SideMillOnly, m_FormControls)
    End Sub
    ''' <summary>
    ''' Shows every slot control that the Yes choice hides.
    ''' </summary>
    Private Sub PictureBox_SideMIllNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMIllNO.Click
        SideMillOnly.Text = "No" : SideMillOnly.BackColor = Technology_User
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


        ' Overrides are reset to "No" here too, so showing the slot fields again never restores an
        ' earlier override.
        OverrideMaxSlotDepth.Text = "No"
        OverrideSlotFeedrate.Text = "No"

        ConfigureTabPages()
        AdvanceFocus(SideMillOnly, m_FormControls)
    End Sub
    Private Sub PictureBox_SideMillYES_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMillYES.MouseEnter
        GrowPictureBox(PictureBox_SideMillYES, m_PictureBorder)
        GrowPictureBox(PictureBox_SideMIllNO, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_SideMillYES_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMillYES.MouseLeave
        GrowPictureBox(PictureBox_SideMillYES, -m_PictureBorder)
        GrowPictureBox(PictureBox_SideMIllNO, m_PictureBorder)
    End Sub
    Private Sub PictureBox_SideMIllNO_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMIllNO.MouseEnter
        GrowPictureBox(PictureBox_SideMIllNO, m_PictureBorder)
        GrowPictureBox(PictureBox_SideMillYES, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_SideMIllNO_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_SideMIllNO.MouseLeave
        GrowPictureBox(PictureBox_SideMIllNO, -m_PictureBorder)
        GrowPictureBox(PictureBox_SideMillYES, m_PictureBorder)
    End Sub
    ''' <summary>
    ''' Same open pattern as SideMillOnly_Click, with the climb/conventional panel brought to the
    ''' front of boxMillPocket_6.
    ''' </summary>
    Private Sub Toolpath_CCW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolpath_CCW.Click
        Call InitializePicturePanel(pnlClimbConventional_Image, PictureBox_Climb, PictureBox_Conventional, Toolpath_CCW.Top + Toolpath_CCW.Height, Toolpath_CCW.Left, m_PictureWidth, m_PictureHeight, m_PictureBorder, vmlGroupBox)
        boxMillPocket_6.Controls.SetChildIndex(pnlClimbConventional_Image, 0)
        Toolpath_CCW.Focus()
    End Sub
    ''' <summary>
    ''' Unlike the plunge and side-mill choices, the climb/conventional choices do not call
    ''' ConfigureTabPages.
    ''' </summary>
    Private Sub PictureBox_Climb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Climb.Click
        Toolpath_CCW.Text = "Climb"
        Toolpath_CCW.BackColor = Technology_User
        pnlClimbConventional_Image.Visible = False
        AdvanceFocus(Toolpath_CCW, m_FormControls)
    End Sub
    Private Sub PictureBox_Conventional_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Conventional.Click
        Toolpath_CCW.Text = "Conventional"
        Toolpath_CCW.BackColor = Technology_User
        pnlClimbConventional_Image.Visible = False
        AdvanceFocus(Toolpath_CCW, m_FormControls)
    End Sub
    Private Sub PictureBox_Climb_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Climb.MouseEnter
        GrowPictureBox(PictureBox_Climb, m_PictureBorder)
        GrowPictureBox(PictureBox_Conventional, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Climb_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Climb.MouseLeave
        GrowPictureBox(PictureBox_Climb, -m_PictureBorder)
        GrowPictureBox(PictureBox_Conventional, m_PictureBorder)
    End Sub
    Private Sub PictureBox_Conventional_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Conventional.MouseEnter
        GrowPictureBox(PictureBox_Conventional, m_PictureBorder)
        GrowPictureBox(PictureBox_Climb, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Conventional_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Conventional.MouseLeave
        GrowPictureBox(PictureBox_Conventional, -m_PictureBorder)
        GrowPictureBox(PictureBox_Climb, m_PictureBorder)
    End Sub

    ''' <summary>
    ''' Bolds the feature chains selected in the list and restores the saved weight of the
    ''' unselected ones, then redraws once.
    ''' </summary>
    Private Sub lbxIslandFeatures_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxBoundaryIslandFeatures.SelectedIndexChanged
        Dim iFeat, i As Integer
        Dim FeatureName, FeatureKey As String

        FeatureName = Nothing : FeatureKey = Nothing
        With lbxBoundaryIslandFeatures.SelectedIndices
            ' Every item is visited, not only the selected ones, so a chain that was just
            ' deselected gets its old weight back.
            For i = 0 To lbxBoundaryIslandFeatures.Items.Count - 1
                ' iFeat indexes both m_HighLightChainNames and m_HighLightChainWeight, which
                ' InitializeHighlights fills in pairs. Items not found (iFeat below 0) are left as
                ' they are.
                iFeat = FindText(lbxBoundaryIslandFeatures.Items(i), m_HighLightChainNames)
                If iFeat >= 0 Then
                    UnPackFeatureName(lbxBoundaryIslandFeatures.Items(i), FeatureName, FeatureKey)
                    ' SelectedIndices.Contains tests the item's list position, so duplicate item
                    ' texts are handled by position.
                    If .Contains(i) Then
                        SetFeatureChainWeight_Key(m_Document, FeatureKey, EspritConstants.espLineWeight.espLineWeight6)
                    Else
                        ' Restores the weight captured by InitializeHighlights, not the default
                        ' weight.
                        SetFeatureChainWeight_Key(m_Document, FeatureKey, m_HighLightChainWeight(iFeat))
                    End If
                End If
            Next
        End With
        ' One refresh after the loop repaints all weight changes together.
        m_Document.Refresh()
    End Sub
    ''' <summary>
    ''' Removes the selected features from the list and gives each removed chain back its saved line
    ''' weight.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim iFeat, i As Integer
        Dim FeatureName, FeatureKey As String

        FeatureName = Nothing : FeatureKey = Nothing
        With lbxBoundaryIslandFeatures.SelectedIndices
            ' Selected indices are walked from the highest down. Each RemoveAt then only shifts
            ' items above the ones still to be removed, so the lower entries of the live
            ' SelectedIndices collection still point at the right items.
            For i = .Count - 1 To 0 Step -1
                iFeat = FindText(lbxBoundaryIslandFeatures.Items(.Item(i)), m_HighLightChainNames)
                ' The name and key are read before RemoveAt, because the item cannot be read from
                ' the list once it is removed.
                UnPackFeatureName(lbxBoundaryIslandFeatures.Items(.Item(i)), FeatureName, FeatureKey)
                lbxBoundaryIslandFeatures.Items.RemoveAt(.Item(i))
                If iFeat >= 0 Then
                    ' Restoring the saved weight undoes the bold weight that selection applied.
                    SetFeatureChainWeight_Key(m_Document, FeatureKey, m_HighLightChainWeight(iFeat))
                End If
            Next
        End With
        m_Document.Refresh()
    End Sub
    
    ''' <summary>
    ''' Records the current line weight of each listed feature chain and previous operation, and
    ''' drops list entries whose chain or operation no longer exists in m_Document.
    ''' </summary>
    Private Sub InitializeHighlights()
        Dim FC As Esprit.FeatureChain = Nothing
        Dim FeatureName, FeatureKey As String
        Dim OP As Esprit.Operation = Nothing

        FeatureName = Nothing : FeatureKey = Nothing
        ' The four stacks are reset first, so this run's values are not mixed with pushes from an
        ' earlier call.
        m_HighLightChainNames = Nothing : m_HighLightChainWeight = Nothing
        m_HighLightOperationIDs = Nothing : m_HighLightOperationWeight = Nothing

        With lbxBoundaryIslandFeatures.Items
            ' Walks backwards so that RemoveAt on a missing chain does not shift items that are
            ' still to be visited.
            For i As Integer = .Count - 1 To 0 Step -1
                UnPackFeatureName(.Item(i), FeatureName, FeatureKey)
                ' The key stored inside the list text is used to look up the chain, and the lookup
                ' result decides whether the entry stays.
                FC = GetFeatureChainByKey(FeatureKey, m_Document)
                If Not FC Is Nothing Then
                    ' The name and weight are pushed together so that index iFeat in one stack
                    ' matches the same index in the other.
                    PushStack(m_HighLightChainNames, .Item(i))
                    PushStack(m_HighLightChainWeight, CInt(FC.LineWeight))
                Else
                    ' A chain that can no longer be found is removed from the list and gets no
                    ' highlight entry.
                    lbxBoundaryIslandFeatures.Items.RemoveAt(i)
                End If
            Next
        End With

        ' Operations are checked by the IDs held in lbxPreviousOperations_ID.
        With lbxPreviousOperations_ID.Items
            For i As Integer = .Count - 1 To 0 Step -1
                OP = GetOperationByID(m_Document, .Item(i))
                If Not OP Is Nothing Then
                    PushStack(m_HighLightOperationIDs, .Item(i))
                    PushStack(m_HighLightOperationWeight, CInt(OP.LineWeight))
                Else
                    ' The display list and the ID list are kept parallel, so a missing operation
                    ' is removed at the same index from both.
                    lbxPreviousOperations.Items.RemoveAt(i)
                    lbxPreviousOperations_ID.Items.RemoveAt(i)
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Refills the tool combo from m_Document and opens its drop-down. The text box tboxToolName
    ''' uses the same handler.
    ''' </summary>
    Private Sub ToolName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolName.Click, tboxToolName.Click
        PopulateToolBox(m_Document, ToolName)
        ToolName.DroppedDown = True
        ' ToolName_SelectedIndexChanged sets the cursor back to Default once a tool is picked.
        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Links each rate or percentage box to its partner before recomputing feeds, then marks the
    ''' tool as user-set.
    ''' </summary>
    Private Sub ToolName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolName.SelectedIndexChanged
        MakeMasterSlaveControl(Spindle_Speed_SPM, Spindle_Speed_RPM)
        MakeMasterSlaveControl(Feedrate_PT, Feedrate_PM)
        MakeMasterSlaveControl(Ramp_Feedrate_PT, Ramp_Feedrate_PM)
        MakeMasterSlaveControl(High_Feedrate_PT, High_Feedrate_PM)
        MakeMasterSlaveControl(Stepover_PCT, Stepover)
        MakeMasterSlaveControl(Side_mill_Stepover_PCT, Side_mill_Stepover)
        ' Runs after every MakeMasterSlaveControl call, so the recalculation sees the boxes
        ' already linked.
        ComputeFeedsAndSpeeds(Nothing, "PM")
        ToolName.BackColor = Technology_User
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Toolpath_CCW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolpath_CCW.SelectedIndexChanged
        Toolpath_CCW.BackColor = Technology_User
    End Sub
    Private Sub UseFeedAndSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseFeedAndSpeed.SelectedIndexChanged
        UseFeedAndSpeed.BackColor = Technology_User
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Marks the increment choice as user-set and moves focus on from the companion text box
    ''' tboxIncr_Depth_of_Cut rather than from the combo itself.
    ''' </summary>
    Private Sub Incr_Depth_of_Cut_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Incr_Depth_of_Cut.SelectedIndexChanged
        Incr_Depth_of_Cut.BackColor = Technology_User
        AdvanceFocus(tboxIncr_Depth_of_Cut, m_FormControls)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Colours through UpdateControlColor, which takes m_FormControls_Save, rather than setting
    ''' BackColor directly as the other combo handlers do.
    ''' </summary>
    Private Sub Machining_Priority_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Machining_Priority.SelectedIndexChanged
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Machining_Priority.Name, Technology_User)
    End Sub

    ''' <summary>
    ''' Each text field has a KeyDown handler that passes keys to ProcessKeyDown with the user
    ''' colour, and a Leave handler that recolours the field by its Name through UpdateControlColor.
    ''' </summary>
    Private Sub GeneralComment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GeneralComment.KeyDown
        Call ProcessKeyDown(GeneralComment, e, Technology_User)
    End Sub

    Private Sub OperationName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OperationName.KeyDown
        Call ProcessKeyDown(OperationName, e, Technology_User)
    End Sub
    Private Sub OperationName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OperationName.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, OperationName.Name, Technology_User)
    End Sub

    Private Sub Top_Z_Limit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Top_Z_Limit.KeyDown
        Call ProcessKeyDown(Top_Z_Limit, e, Technology_User)
    End Sub
    Private Sub Top_Z_Limit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Top_Z_Limit.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Top_Z_Limit.Name, Technology_User)

    End Sub

    Private Sub Bottom_Z_Limit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Bottom_Z_Limit.KeyDown
        Call ProcessKeyDown(Bottom_Z_Limit, e, Technology_User)
    End Sub
    Private Sub Bottom_Z_Limit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bottom_Z_Limit.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Bottom_Z_Limit.Name, Technology_User)
    End Sub

    Private Sub Rapid_Plane_Z_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Rapid_Plane_Z.KeyDown
        Call ProcessKeyDown(Rapid_Plane_Z, e, Technology_User)
    End Sub
    Private Sub Rapid_Plane_Z_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rapid_Plane_Z.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Rapid_Plane_Z.Name, Technology_User)
    End Sub

    Private Sub Plunge_Clearance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Plunge_Clearance.KeyDown
        Call ProcessKeyDown(Plunge_Clearance, e, Technology_User)
    End Sub
    Private Sub Plunge_Clearance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Plunge_Clearance.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Plunge_Clearance.Name, Technology_User)
    End Sub


    Private Sub Reposition_Clearance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Reposition_Clearance.KeyDown
        Call ProcessKeyDown(Reposition_Clearance, e, Technology_User)
    End Sub
    Private Sub Reposition_Clearance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reposition_Clearance.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Reposition_Clearance.Name, Technology_User)

    End Sub

    Private Sub CheckClearance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckClearance.KeyDown
        Call ProcessKeyDown(CheckClearance, e, Technology_User)
    End Sub
    Private Sub CheckClearance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckClearance.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, CheckClearance.Name, Technology_User)
    End Sub


    ''' <summary>
    ''' The slot depth is processed only when the key passes ProcessKey and the max slot depth
    ''' override is not "No". Otherwise the key gets no further handling here.
    ''' </summary>
    Private Sub Slot_Depth_of_Cut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Slot_Depth_of_Cut.KeyDown
        If Not ProcessKey(e) Then Exit Sub
        If OverrideMaxSlotDepth.Text = "No" Then Exit Sub
        Call ProcessKeyDown(Slot_Depth_of_Cut, e, Technology_User)
    End Sub
    Private Sub Slot_Depth_of_Cut_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Slot_Depth_of_Cut.Leave
        ' On leaving, the field is recoloured only while the override is active, matching the
        ' KeyDown rule.
        If OverrideMaxSlotDepth.Text = "No" Then Exit Sub
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Slot_Depth_of_Cut.Name, Technology_User)
    End Sub

    Private Sub Smoothing_Radius_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Smoothing_Radius.KeyDown
        Call ProcessKeyDown(Smoothing_Radius, e, Technology_User)
    End Sub
    ''' <summary>
    ''' Leaving the field calls the KeyDown handler with Nothing as the key arguments, so it goes
    ''' through ProcessKeyDown instead of the UpdateControlColor call that the other fields use.
    ''' </summary>
    Private Sub Smoothing_Radius_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Smoothing_Radius.Leave
        Call Smoothing_Radius_KeyDown(sender, Nothing)
    End Sub

    Private Sub Dwell_After_Plunge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dwell_After_Plunge.KeyDown
        Call ProcessKeyDown(Dwell_After_Plunge, e, Technology_User)
    End Sub
    Private Sub Dwell_After_Plunge_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dwell_After_Plunge.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Dwell_After_Plunge.Name, Technology_User)
    End Sub

    Private Sub Ramp_Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ramp_Angle.KeyDown
        Call ProcessKeyDown(Ramp_Angle, e, Technology_User)
    End Sub
    Private Sub Ramp_Angle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ramp_Angle.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Ramp_Angle.Name, Technology_User)
    End Sub

    ''' <summary>
    ''' Slot controls are recomputed only when ProcessKeyDown returns True for the key.
    ''' </summary>
    Private Sub Depth_Of_Cut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Depth_Of_Cut.KeyDown
        If ProcessKeyDown(Depth_Of_Cut, e, Technology_User) Then
            Call ComputeSlotControls()
        End If
    End Sub
    Private Sub Depth_Of_Cut_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Depth_Of_Cut.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Depth_Of_Cut.Name, Technology_User)
        ' Leaving the depth field also recomputes feeds and speeds in "PM" mode, after the field
        ' has been recoloured.
        Call ComputeFeedsAndSpeeds(Nothing, "PM")
    End Sub


    Private Sub StockToLeave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StockToLeave.KeyDown
        Call ProcessKeyDown(StockToLeave, e, Technology_User)
    End Sub
    Private Sub StockToLeave_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockToLeave.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, StockToLeave.Name, Technology_User)
    End Sub

    Private Sub CheckAllowance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckAllowance.KeyDown
        Call ProcessKeyDown(CheckAllowance, e, Technology_User)
    End Sub
    Private Sub CheckAllowance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckAllowance.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, CheckAllowance.Name, Technology_User)
    End Sub


    Private Sub FinalStepHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FinalStepHeight.KeyDown
        Call ProcessKeyDown(FinalStepHeight, e, Technology_User)
    End Sub
    Private Sub FinalStepHeight_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FinalStepHeight.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, FinalStepHeight.Name, Technology_User)
    End Sub

    Private Sub Accuracy_Tolerance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Accuracy_Tolerance.KeyDown
        Call ProcessKeyDown(Accuracy_Tolerance, e, Technology_User)
    End Sub
    Private Sub Accuracy_Tolerance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Accuracy_Tolerance.Leave
        Call UpdateControlColor(m_FormControls, m_FormControls_Save, Accuracy_Tolerance.Name, Technology_User)
    End Sub
End Class
