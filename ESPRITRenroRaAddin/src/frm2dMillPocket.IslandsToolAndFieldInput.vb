' Handles the events of the island list, tool choice and cutting-parameter controls on the 2D mill
' pocket form. The island list and the Esprit document stay in step through two parallel arrays,
' m_HighLightChainNames and m_HighLightChainWeight, which InitializeHighlights fills. The
' selection, delete and leave handlers use those arrays to thicken or restore each chain's line
' weight, then refresh the document. Most text-box handlers send keys through ProcessKeyDown and
' colour the control with Technology_User on leave. Paired fields (per-tooth and per-minute feeds,
' stepover and stepover percent) are recomputed from each other through AdjustFeedrates,
' AdjustStepovers and AdjustSideMillStepovers.
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Esprit
Imports EspritConstants
Imports EspritTechnology

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    Private Sub Toolpath_CCW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Toolpath_CCW.Click
        ' Opens the climb/conventional picture panel just below the Toolpath_CCW combo box,
        ' aligned to its left edge, with the panel size and border taken from the form's picture
        ' fields.
        Utilities_Form.InitializePicturePanel(panel:=pnlClimbConventional_Image, leftPicture:=PictureBox_Climb, rightPicture:=PictureBox_Conventional, _
                                             Top:=Me.Toolpath_CCW.Top + Me.Toolpath_CCW.Height, Left:=Me.Toolpath_CCW.Left, Width:=m_PictureWidth, Height:=m_PictureHeight, _
                                             margin:=m_PictureBorder, color:=Utilities_General.vmlGroupBox)
        'Move control to the top
        Me.boxMillPocket_6.Controls.SetChildIndex(Me.pnlClimbConventional_Image, 0)
        ' Focus goes back to the combo box so the keyboard stays on the field while the picture
        ' panel is shown.
        Me.Toolpath_CCW.Focus()
    End Sub
    ''' <summary>
    ''' Picking a picture sets the combo text, marks it as user-changed, hides the panel and moves
    ''' focus on to the next control in m_FormControls.
    ''' </summary>
    Private Sub PictureBox_Climb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Climb.Click
        Me.Toolpath_CCW.Text = "Climb"
        Me.Toolpath_CCW.BackColor = Technology_User
        Me.pnlClimbConventional_Image.Visible = False
        Utilities_Form.AdvanceFocus(aControl:=Me.Toolpath_CCW, AllControls:=m_FormControls)
    End Sub
    Private Sub PictureBox_Conventional_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Conventional.Click
        Me.Toolpath_CCW.Text = "Conventional" 'without clicking on this picture, sometimes text doesn't update and "RANGE ERROR"
        Me.Toolpath_CCW.BackColor = Technology_User
        Me.pnlClimbConventional_Image.Visible = False
        Utilities_Form.AdvanceFocus(aControl:=Me.Toolpath_CCW, AllControls:=m_FormControls)
    End Sub
    ''' <summary>
    ''' Hovering one picture grows it by m_PictureBorder and shrinks the other by the same amount,
    ''' so the pair keeps its total size. The matching MouseLeave reverses both steps, so an enter
    ''' followed by a leave returns both boxes to their start size.
    ''' </summary>
    Private Sub PictureBox_Climb_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Climb.MouseEnter
        Utilities_Form.GrowPictureBox(PictureBox_Climb, m_PictureBorder)
        Utilities_Form.GrowPictureBox(PictureBox_Conventional, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Climb_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Climb.MouseLeave
        Utilities_Form.GrowPictureBox(PictureBox_Climb, -m_PictureBorder)
        Utilities_Form.GrowPictureBox(PictureBox_Conventional, m_PictureBorder)
    End Sub
    Private Sub PictureBox_Conventional_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Conventional.MouseEnter
        Utilities_Form.GrowPictureBox(PictureBox_Conventional, m_PictureBorder)
        Utilities_Form.GrowPictureBox(PictureBox_Climb, -m_PictureBorder)
    End Sub
    Private Sub PictureBox_Conventional_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox_Conventional.MouseLeave
        Utilities_Form.GrowPictureBox(PictureBox_Conventional, -m_PictureBorder)
        Utilities_Form.GrowPictureBox(PictureBox_Climb, m_PictureBorder)
    End Sub
    ''' <summary>
    ''' Thickens the chains of the selected islands and returns every other listed chain to the
    ''' weight saved by InitializeHighlights. For example, with items A, B and C and only B
    ''' selected, B's chain gets espLW300 while A and C get their saved weights.
    ''' </summary>
    Private Sub lbxIslandFeatures_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbxIslandFeatures.SelectedIndexChanged
        Dim Idx As Integer
        Dim sChainNumber As String = Nothing
        Dim sChainName As String = Nothing

        Dim SelectedItems As ListBox.SelectedIndexCollection = Me.lbxIslandFeatures.SelectedIndices

        Dim i As Integer
        For i = 0 To Me.lbxIslandFeatures.Items.Count - 1 Step 1
            ' FindText gives the item's position in m_HighLightChainNames, and that same position
            ' indexes the saved weight. Items not found (Idx < 0) are left as they are.
            Idx = Utilities_General.FindText(CStr(Me.lbxIslandFeatures.Items(i)), m_HighLightChainNames)
            If Idx >= 0 Then
                ' UnPackFeatureName splits the item text into a chain number and a chain name. The
                ' chain name is the key used to find the feature chain in the document.
                UnPackFeatureName(CStr(Me.lbxIslandFeatures.Items(i)), sChainNumber, sChainName)

                If SelectedItems.Contains(i) Then
                    SetFeatureChainWeight_Key(m_Document, sChainName, espLineWeight.espLW300)
                Else
                    SetFeatureChainWeight_Key(m_Document, sChainName, m_HighLightChainWeight(Idx))
                End If

            End If
        Next i

        ' Refreshes once after the whole loop rather than once per chain.
        m_Document.Refresh()
    End Sub
    ''' <summary>
    ''' Removes every selected island from the list and restores each removed chain's saved line
    ''' weight, so no deleted island stays drawn thick.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim Idx As Integer
        Dim sChainNumber As String = Nothing
        Dim sChainName As String = Nothing

        Dim SelectedItems As ListBox.SelectedIndexCollection = Me.lbxIslandFeatures.SelectedIndices

        'Loop backwards so the selected won't be offset
        Dim i As Integer
        ' Going from the highest selected index down, each RemoveAt only shifts items above the
        ' current one. The lower selected indices still to be handled keep their positions.
        For i = SelectedItems.Count - 1 To 0 Step -1
            ' The item text is read for the lookup and unpacking before RemoveAt, because it can
            ' no longer be read from the list after removal.
            Idx = Utilities_General.FindText(CStr(Me.lbxIslandFeatures.Items(SelectedItems(i))), m_HighLightChainNames)
            UnPackFeatureName(CStr(Me.lbxIslandFeatures.Items(SelectedItems(i))), sChainNumber, sChainName)
            'Remove item from listbox
            Me.lbxIslandFeatures.Items.RemoveAt(SelectedItems(i))

            If Idx >= 0 Then
                'reset to original weight
                SetFeatureChainWeight_Key(m_Document, sChainName, m_HighLightChainWeight(Idx))
            End If
        Next

        m_Document.Refresh()
    End Sub
    ''' <summary>
    ''' Works on a single selection: it clears the list selection, thickens that island's chain, and
    ''' asks the user whether to remove it. Whatever the answer, it then restores the chain's saved
    ''' weight.
    ''' </summary>
    Private Sub lbxIslandFeatures_SelectedIndexChanged_original(ByVal sender As Object, ByVal e As EventArgs)
        Dim Idx As Integer
        Dim iSelected As Integer
        Dim sChainNumber As String = Nothing
        Dim sChainName As String = Nothing

        iSelected = Me.lbxIslandFeatures.SelectedIndex
        ' A SelectedIndex of -1 means nothing is selected, for example when the selection was just
        ' cleared, so there is nothing to do.
        If (iSelected < 0) Then Exit Sub
        'Deselect 
        Me.lbxIslandFeatures.SelectedIndex = -1
        ' Leaves if the item has no entry in m_HighLightChainNames, because no saved weight could
        ' be restored for it.
        Idx = Utilities_General.FindText(CStr(Me.lbxIslandFeatures.Items(iSelected)), m_HighLightChainNames)
        If Idx < 0 Then Exit Sub
        UnPackFeatureName(CStr(Me.lbxIslandFeatures.Items(iSelected)), sChainNumber, sChainName)

        'Highlight the chain
        SetFeatureChainWeight_Key(m_Document, sChainName, espLineWeight.espLW300)
        m_Document.Refresh()

        ' The chain is refreshed at espLW300 before the question is shown, so the user sees which
        ' island the question refers to.
        If MsgBoxResult.Yes = MsgBox("          Remove this island? ", MsgBoxStyle.YesNo, " RenroRa") Then
            Me.lbxIslandFeatures.Items.RemoveAt(iSelected)
        End If

        'reset to original weight
        SetFeatureChainWeight_Key(m_Document, sChainName, m_HighLightChainWeight(Idx))
        m_Document.Refresh()

    End Sub
    Private Sub btnIslandFeature_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to -1 empties the selection, which fires SelectedIndexChanged. The
    ''' handler above then returns every listed chain to its saved weight before the island
    ''' selection set is aborted.
    ''' </summary>
    Private Sub lbxIslandFeatures_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles lbxIslandFeatures.Leave
        'well, you are leaving, deselect the highlights
        Me.lbxIslandFeatures.SelectedIndex = -1
        SelectionSet_IslandSelects_OnAbort()
    End Sub
    ''' <summary>
    ''' Rebuilds the two parallel highlight arrays from scratch, with one entry per list item in
    ''' list order. Entry k of m_HighLightChainWeight holds the weight for entry k of
    ''' m_HighLightChainNames.
    ''' </summary>
    Private Sub InitializeHighlights()
        Dim FeatureChain As FeatureChain = Nothing
        Dim sChainNumber As String = Nothing
        Dim sChainName As String = Nothing
        Dim ItemCollection As ListBox.ObjectCollection = Me.lbxIslandFeatures.Items
        Dim i As Integer
        ' Both arrays are cleared first, so an empty list leaves them as Nothing.
        m_HighLightChainNames = Nothing
        m_HighLightChainWeight = Nothing
        For i = 0 To ItemCollection.Count - 1
            ' Each pass grows both arrays by one slot. With three items the lengths go 1, 2, 3,
            ' and each new slot is the last one.
            If m_HighLightChainNames Is Nothing Then
                ReDim m_HighLightChainNames(0)
                ReDim m_HighLightChainWeight(0)
            Else
                ReDim Preserve m_HighLightChainNames(m_HighLightChainNames.Count)
                ReDim Preserve m_HighLightChainWeight(m_HighLightChainWeight.Count)
            End If
            UnPackFeatureName(CStr(ItemCollection.Item(i)), sChainNumber, sChainName)
            ' The full item text is stored, not the unpacked chain name, because the other
            ' handlers look up the full list text with FindText.
            m_HighLightChainNames(m_HighLightChainNames.Count - 1) = CStr(ItemCollection.Item(i))
            FeatureChain = GetFeatureChainByKey(sChainName, m_Document)
            ' When no chain matches the key, the weight slot keeps its default value, and that
            ' value is what the other handlers later restore for that island.
            If FeatureChain Is Nothing = False Then
                m_HighLightChainWeight(m_HighLightChainWeight.Count - 1) = FeatureChain.LineWeight
                ' Re-applies the chain's current weight through the same key-based setter that the
                ' other handlers use.
                SetFeatureChainWeight_Key(m_Document, sChainName, FeatureChain.LineWeight)
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Refills the tool list from the document on every click before opening the drop-down, so the
    ''' list shows the document's current tools. Clicking either the tool combo or tboxToolName does
    ''' this.
    ''' </summary>
    Private Sub ToolName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolName.Click, tboxToolName.Click
        Utilities_General.PopulateToolBox(m_Document, Me.ToolName)
        Me.ToolName.DroppedDown = True
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ToolName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolName.SelectedIndexChanged
        'Change background color to indicate that Feedrate/Spindle speed data has changed
        Utilities_Form.MakeMasterSlaveControl(Me.Spindle_Speed_SPM, Me.Spindle_Speed_RPM)
        Utilities_Form.MakeMasterSlaveControl(Me.Feedrate_PT, Me.Feedrate_PM)
        Utilities_Form.MakeMasterSlaveControl(Me.Ramp_Feedrate_PT, Me.Ramp_Feedrate_PM)
        Utilities_Form.MakeMasterSlaveControl(Me.High_Feedrate_PT, Me.High_Feedrate_PM)
        Utilities_Form.MakeMasterSlaveControl(Me.Stepover_PCT, Me.Stepover)
        Utilities_Form.MakeMasterSlaveControl(Me.Side_mill_Stepover_PCT, Me.Side_mill_Stepover)

        ' The "PM" argument and the Nothing first argument select how ComputeFeedsAndSpeeds
        ' recomputes the linked values.
        ComputeFeedsAndSpeeds(Nothing, "PM")

        Me.ToolName.BackColor = Technology_User
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Toolpath_CCW_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Toolpath_CCW.SelectedIndexChanged
        Me.Toolpath_CCW.BackColor = Technology_User
    End Sub
    Private Sub UseFeedAndSpeed_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UseFeedAndSpeed.SelectedIndexChanged
        Me.UseFeedAndSpeed.BackColor = Technology_User
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Machining_Priority_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Machining_Priority.SelectedIndexChanged
        ' Uses UpdateControlColor by control name instead of setting BackColor directly, as the
        ' text fields do on leave.
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Name:=Machining_Priority.Name, Color:=Technology_User)
    End Sub

    Private Sub GeneralComment_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GeneralComment.KeyDown
        ProcessKeyDown(aControl:=Me.GeneralComment, e:=e, Color:=Technology_User)
    End Sub
    Private Sub OperationName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles OperationName.KeyDown
        ProcessKeyDown(aControl:=Me.OperationName, e:=e, Color:=Technology_User)
    End Sub
    Private Sub OperationName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles OperationName.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Name:=OperationName.Name, Color:=Technology_User)
    End Sub
    ''' <summary>
    ''' m_UpdateTextBox is set before any checks, so it records this box even when the key is not
    ''' processed.
    ''' </summary>
    Private Sub Outer_Wall_Taper_Angle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Outer_Wall_Taper_Angle.KeyDown
        m_UpdateTextBox = Outer_Wall_Taper_Angle
        If ProcessKey(e) Then
            If EvaluateInput(aControl:=Me.Outer_Wall_Taper_Angle) Then
                ' A taper angle typed in successfully switches cbxReadTaperFromFeature to "No".
                ' Otherwise the angle would still be read from the feature.
                Me.cbxReadTaperFromFeature.SelectedItem = "No"
                ProcessKeyDown(aControl:=Me.Outer_Wall_Taper_Angle, e:=e, Color:=Technology_User)
            End If
        End If
    End Sub
    Private Sub Outer_Wall_Taper_Angle_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Outer_Wall_Taper_Angle.Leave
        m_UpdateTextBox = Outer_Wall_Taper_Angle
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Outer_Wall_Taper_Angle.Name, Color:=Technology_User)
    End Sub
    Private Sub Rapid_Plane_Z_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Rapid_Plane_Z.KeyDown
        ProcessKeyDown(aControl:=Me.Rapid_Plane_Z, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Rapid_Plane_Z_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Rapid_Plane_Z.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Rapid_Plane_Z.Name, Color:=Technology_User)
    End Sub
    Private Sub Plunge_Clearance_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Plunge_Clearance.KeyDown
        ProcessKeyDown(aControl:=Me.Plunge_Clearance, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Plunge_Clearance_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Plunge_Clearance.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Plunge_Clearance.Name, Color:=Technology_User)
    End Sub
    Private Sub Reposition_Clearance_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Reposition_Clearance.KeyDown
        ProcessKeyDown(aControl:=Me.Reposition_Clearance, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Reposition_Clearance_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Reposition_Clearance.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Reposition_Clearance.Name, Color:=Technology_User)
    End Sub
    Private Sub Smoothing_Radius_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Smoothing_Radius.KeyDown
        ProcessKeyDown(aControl:=Me.Smoothing_Radius, e:=e, Color:=Technology_User)
    End Sub
    ''' <summary>
    ''' Runs the key-down path with no key event instead of only recolouring, so this field goes
    ''' through the same ProcessKeyDown call on leave as on a key press.
    ''' </summary>
    Private Sub Smoothing_Radius_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Smoothing_Radius.Leave
        Smoothing_Radius_KeyDown(sender, Nothing)
    End Sub

    Private Sub Dwell_After_Plunge_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Dwell_After_Plunge.KeyDown
        ProcessKeyDown(aControl:=Me.Dwell_After_Plunge, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Dwell_After_Plunge_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Dwell_After_Plunge.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Dwell_After_Plunge.Name, Color:=Technology_User)
    End Sub
    Private Sub Ramp_Angle_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Ramp_Angle.KeyDown
        ProcessKeyDown(aControl:=Me.Ramp_Angle, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Ramp_Angle_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Ramp_Angle.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Ramp_Angle.Name, Color:=Technology_User)
    End Sub
    Private Sub Total_Depth_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Total_Depth.KeyDown
        ProcessKeyDown(aControl:=Me.Total_Depth, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Total_Depth_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Total_Depth.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Total_Depth.Name, Color:=Technology_User)
    End Sub
    Private Sub Depth_Of_Cut_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Depth_Of_Cut.KeyDown
        ProcessKeyDown(aControl:=Me.Depth_Of_Cut, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Depth_Of_Cut_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Depth_Of_Cut.Leave
        ' Like Smoothing_Radius, this reuses its key-down handler on leave, passing Nothing as the
        ' key arguments.
        Depth_Of_Cut_KeyDown(sender, Nothing)
    End Sub
    Private Sub Top_Material_Z_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Top_Material_Z.KeyDown
        ProcessKeyDown(aControl:=Me.Top_Material_Z, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Top_Material_Z_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Top_Material_Z.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Top_Material_Z.Name, Color:=Technology_User)
    End Sub

    Private Sub Through_Depth_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Through_Depth.KeyDown
        ProcessKeyDown(aControl:=Me.Through_Depth, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Through_Depth_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Through_Depth.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Name:=Through_Depth.Name, Color:=Technology_User)
    End Sub
    Private Sub Z_StockToLeave_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Z_StockToLeave.KeyDown
        ProcessKeyDown(aControl:=Me.Z_StockToLeave, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Z_StockToLeave_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Z_StockToLeave.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, Z_StockToLeave.Name, Color:=Technology_User)
    End Sub
    Private Sub XY_StockToLeave_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles XY_StockToLeave.KeyDown
        ProcessKeyDown(aControl:=Me.XY_StockToLeave, e:=e, Color:=Technology_User)
    End Sub
    Private Sub XY_StockToLeave_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles XY_StockToLeave.Leave
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, XY_StockToLeave.Name, Color:=Technology_User)
    End Sub
    Private Sub Stepover_PCT_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Stepover_PCT.KeyDown
        ' Only Tab or Enter triggers the update, and both AdjustStepovers and ProcessKeyDown are
        ' skipped for any other key. The percent box passes "PCT" and the value box passes "666",
        ' so the recalculation starts from the box that was edited.
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustStepovers("PCT")
            ProcessKeyDown(aControl:=Me.Stepover_PCT, e:=e, Color:=Technology_User)
        End If
    End Sub
    Private Sub Stepover_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Stepover.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustStepovers("666")
            ProcessKeyDown(aControl:=Me.Stepover, e:=e, Color:=Technology_User)
        End If
    End Sub
    ''' <summary>
    ''' Leaving either box recalculates the pair, even if Tab or Enter was never pressed, but does
    ''' not call ProcessKeyDown.
    ''' </summary>
    Private Sub Stepover_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Stepover.Leave
        AdjustStepovers("666")
    End Sub
    Private Sub Stepover_PCT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Stepover_PCT.Leave
        AdjustStepovers("PCT")
    End Sub
    ''' <summary>
    ''' Follows the same rule as the pocket stepover: Tab or Enter on the percent box passes "PCT"
    ''' and on the value box passes "666", here to AdjustSideMillStepovers.
    ''' </summary>
    Private Sub Side_mill_Stepover_PCT_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Side_mill_Stepover_PCT.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustSideMillStepovers("PCT")
            ProcessKeyDown(aControl:=Me.Side_mill_Stepover_PCT, e:=e, Color:=Technology_User)
        End If
    End Sub
    Private Sub Side_mill_Stepover_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Side_mill_Stepover.KeyDown
        If IsTabKey(e) Or IsEnterKey(e) Then
            AdjustSideMillStepovers("666")
            ProcessKeyDown(aControl:=Me.Side_mill_Stepover, e:=e, Color:=Technology_User)
        End If
    End Sub
    Private Sub Side_mill_Stepover_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Side_mill_Stepover.Leave
        AdjustSideMillStepovers("666")
    End Sub
    Private Sub Side_mill_Stepover_PCT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Side_mill_Stepover_PCT.Leave
        AdjustSideMillStepovers("PCT")
    End Sub
    ''' <summary>
    ''' When ProcessKey accepts the key and the text evaluates, the per-minute feed is recomputed
    ''' from this per-tooth value and the current spindle RPM text. When evaluation fails the
    ''' handler exits before ProcessKeyDown, but keys that ProcessKey does not accept still reach
    ''' ProcessKeyDown.
    ''' </summary>
    Private Sub Feedrate_PT_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Feedrate_PT.KeyDown
        Dim isFrPT As Boolean
        If ProcessKey(e) Then
            isFrPT = EvaluateInput(aControl:=Me.Feedrate_PT)
            If isFrPT Then
                ' The PT handlers pass 2 and the PM handlers pass 1, with the same PM, PT argument
                ' order. That integer is the only argument that differs between the two calls.
                AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)
            Else
                Exit Sub
            End If
        End If
        ProcessKeyDown(aControl:=Me.Feedrate_PT, e:=e, Color:=Technology_User)
    End Sub
    ''' <summary>
    ''' Mirrors Feedrate_PT_KeyDown with the mode argument 1. A failed evaluation exits before
    ''' ProcessKeyDown.
    ''' </summary>
    Private Sub Feedrate_PM_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Feedrate_PM.KeyDown
        Dim IsFrPM As Boolean

        If ProcessKey(e) Then
            IsFrPM = EvaluateInput(aControl:=Me.Feedrate_PM)
            If Not IsFrPM Then Exit Sub
            AdjustFeedrates(Feedrate_PM, Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(aControl:=Me.Feedrate_PM, e:=e, Color:=Technology_User)
    End Sub
    ''' <summary>
    ''' Leaving either feed box replays its key-down handler with Nothing as the key arguments, so
    ''' the same validation and recalculation path is taken on focus loss.
    ''' </summary>
    Private Sub Feedrate_PM_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Feedrate_PM.Leave
        Feedrate_PM_KeyDown(sender, Nothing)
    End Sub
    Private Sub Feedrate_PT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Feedrate_PT.Leave
        Feedrate_PT_KeyDown(sender, Nothing)
    End Sub
    Private Sub Ramp_Feedrate_PT_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Ramp_Feedrate_PT.KeyDown
        Dim isFrPT As Boolean
        If ProcessKey(e) Then
            isFrPT = EvaluateInput(aControl:=Me.Ramp_Feedrate_PT)
            If Not isFrPT Then Exit Sub
            ' After evaluation the ramp feed text is passed through RangeInput with the main
            ' per-tooth feed text as its limit. The returned text replaces the box contents before
            ' the per-minute ramp feed is recomputed from it.
            Ramp_Feedrate_PT.Text = RangeInput(Name:=Me.Ramp_Feedrate_PT.Name, Text:=Me.Ramp_Feedrate_PT.Text, TextLimit:=Me.Feedrate_PT.Text)
            AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, e)

        End If
        ProcessKeyDown(aControl:=Me.Ramp_Feedrate_PT, e:=e, Color:=Technology_User)
    End Sub
    Private Sub Ramp_Feedrate_PM_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Ramp_Feedrate_PM.KeyDown
        Dim isRampFrPM As Boolean
        If ProcessKey(e) Then
            isRampFrPM = EvaluateInput(aControl:=Me.Ramp_Feedrate_PM)
            If Not isRampFrPM Then Exit Sub
            ' Same as the per-tooth ramp handler, but limited by the main per-minute feed text and
            ' using mode argument 1.
            Ramp_Feedrate_PM.Text = RangeInput(Name:=Ramp_Feedrate_PM.Name, Text:=Me.Ramp_Feedrate_PM.Text, TextLimit:=Me.Feedrate_PM.Text)
            AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 1, Spindle_Speed_RPM.Text, e)
        End If
        ProcessKeyDown(aControl:=Me.Ramp_Feedrate_PM, e:=e, Color:=Technology_User)
    End Sub
    ''' <summary>
    ''' Both ramp feed boxes replay their key-down handlers on leave, so the range limit and the
    ''' recalculation also apply when focus moves away.
    ''' </summary>
    Private Sub Ramp_Feedrate_PM_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Ramp_Feedrate_PM.Leave
        Ramp_Feedrate_PM_KeyDown(sender, Nothing)
    End Sub
    Private Sub Ramp_Feedrate_PT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Ramp_Feedrate_PT.Leave
        Ramp_Feedrate_PT_KeyDown(sender, Nothing)
    End Sub
End Class
