' Lays out, sizes and reacts to the group boxes on the rough-milling form's tabs. Each box's rows
' are stacked top-down from its header button, and each box's height is set from the rows that are
' visible. ConfigureTabPages puts an ordered array of boxes for the selected tab into m_Boxes;
' ConfigureGroupBoxes then lets box-specific routines recompute heights before PositionBoxTop
' restacks the boxes, so heights must be settled first. Stock automation handlers toggle dependent
' rows, collect matching earlier operations into paired list boxes and record their IDs and line
' weights for highlighting. Small handlers open combos behind display text boxes, route Escape
' keys and exchange cutting values with the chip thickness dialog.
Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

#Region "   boxStockAutomation routines"

    ''' <summary>
    ''' Each row is placed at the running vTopSpace, which then grows by the row control's height
    ''' plus TopSpace2. The three dependent rows are still positioned but then hidden, so the box
    ''' first ends just under the stock automation combo.
    ''' </summary>
    Private Sub boxStockAutomation_Appearance()

        '   This subroutine defines the underlying graphics appearance of each visible control on the tab form

        InitializeGroupBox(m_Appearance, boxStockAutomation, btnStockAutomation)

#If True Then

        ' The first row starts below the header button; for example, a button with Top 0 and
        ' Height 20 and a TopSpace2 of 4 gives 24.
        Dim vTopSpace As Integer = btnStockAutomation.Top + btnStockAutomation.Height + m_Appearance.TopSpace2
        Dim vWidth1 As Integer = btnStockAutomation.Width

        FormatLine1(vTopSpace, vWidth1, m_Appearance, lblStockAutomation, cbxStockAutomation)
        vTopSpace += cbxStockAutomation.Height + m_Appearance.TopSpace2

        FormatLine1(vTopSpace, vWidth1, m_Appearance, lblAllPreviousOperations, cbxAllPreviousOperations)
        vTopSpace += cbxAllPreviousOperations.Height + m_Appearance.TopSpace2

        FormatLine10(vTopSpace, vWidth1, m_Appearance, lblPreviousOperations, lbxPreviousOperations)


#End If

        ' These rows stay hidden until cbxStockAutomation shows "Yes", so the height below covers
        ' only the header and the first row.
        lblAllPreviousOperations.Visible = False
        cbxAllPreviousOperations.Visible = False
        lblPreviousOperations.Visible = False
        lbxPreviousOperations.Visible = False

        boxStockAutomation.Height = cbxStockAutomation.Top + cbxStockAutomation.Height + m_Appearance.TopSpace2
        ' The size label mirrors the computed height as text.
        boxStockAutomation_size.Text = CStr(boxStockAutomation.Height)

    End Sub

    ''' <summary>
    ''' When the previous operations list is visible, the box ends at that list's bottom plus
    ''' TopSpace; otherwise it ends at the stock automation combo's bottom plus TopSpace2. The
    ''' result depends on the list's Visible flag, so call this only after that flag is changed.
    ''' </summary>
    Private Function boxStockAutomation_HSize() As Integer

        If lbxPreviousOperations.Visible Then
            boxStockAutomation_HSize = lbxPreviousOperations.Top + lbxPreviousOperations.Height + m_Appearance.TopSpace
        Else
            boxStockAutomation_HSize = cbxStockAutomation.Top + cbxStockAutomation.Height + m_Appearance.TopSpace2
        End If

    End Function


    Private Sub boxStockAutomation_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxStockAutomation.Paint

        Call DrawBoxBorder(boxStockAutomation, e)

    End Sub

    ''' <summary>
    ''' "Yes" shows all three dependent rows, and any other text, including an empty one, hides
    ''' them. The box is then resized, and ConfigureTabPages restacks the tab's boxes so the ones
    ''' below follow the new height.
    ''' </summary>
    Private Sub cbxStockAutomation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxStockAutomation.SelectedIndexChanged

        If cbxStockAutomation.Text = "Yes" Then
            lblAllPreviousOperations.Visible = True
            cbxAllPreviousOperations.Visible = True
            lblPreviousOperations.Visible = True
            lbxPreviousOperations.Visible = True
        Else
            lblAllPreviousOperations.Visible = False
            cbxAllPreviousOperations.Visible = False
            lblPreviousOperations.Visible = False
            lbxPreviousOperations.Visible = False
        End If

        boxStockAutomation.Height = boxStockAutomation_HSize()
        boxStockAutomation_size.Text = CStr(boxStockAutomation.Height)

        ' Focus moves on through m_FormControls, starting from the display text box tied to this
        ' combo.
        AdvanceFocus(tboxStockAutomation, m_FormControls)

        Me.Cursor = Cursors.Default

        ' This must come after the height change so PositionBoxTop stacks the boxes with the new
        ' height.
        ConfigureTabPages()

    End Sub


#End Region

#Region "    boxMillPocket_12 routines"

    ''' <summary>
    ''' Uses the same row stacking as the stock automation box, with btnMillPocket_15 as the header.
    ''' The last row is Label9 with CheckClearance, and the box height is taken from Label9.
    ''' </summary>
    Private Sub boxMillPocket_12_Appearance()

        InitializeGroupBox(m_Appearance, boxMillPocket_12, btnMillPocket_15)

        Dim vTopSpace As Integer = btnMillPocket_15.Top + btnMillPocket_15.Height + m_Appearance.TopSpace2
        Dim vWidth1 As Integer = btnMillPocket_15.Width

        ' FormatLine6 also places btnMillPocket_17 on the rapid plane row.
        FormatLine6(vTopSpace, vWidth1, m_Appearance, lblMillPocket_25, Rapid_Plane_Z, btnMillPocket_17)
        vTopSpace += Rapid_Plane_Z.Height + m_Appearance.TopSpace2

        FormatLine5(vTopSpace, vWidth1, m_Appearance, lblMillPocket_26, Plunge_Clearance)
        vTopSpace += Plunge_Clearance.Height + m_Appearance.TopSpace2

        FormatLine5(vTopSpace, vWidth1, m_Appearance, lblMillPocket_27, Reposition_Clearance)
        vTopSpace += Reposition_Clearance.Height + m_Appearance.TopSpace2

        FormatLine5(vTopSpace, vWidth1, m_Appearance, Label9, CheckClearance)

        boxMillPocket_12.Height = boxMillPocket_12_HSize()
        boxMillPocket_12_size.Text = CStr(boxMillPocket_12_HSize())

    End Sub

    ''' <summary>
    ''' The box ends at Label9's bottom plus TopSpace, which is only meaningful after
    ''' boxMillPocket_12_Appearance has placed Label9.
    ''' </summary>
    Private Function boxMillPocket_12_HSize() As Integer

        boxMillPocket_12_HSize = _
            Label9.Top + _
            Label9.Height + _
            m_Appearance.TopSpace

    End Function

    Private Sub boxMillPocket_12_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_12.Paint

        Call DrawBoxBorder(boxMillPocket_12, e)

    End Sub

#End Region

#Region "    boxMillPocket_13 routines"

    ''' <summary>
    ''' The box has a single row, and its height is taken from that row's label.
    ''' </summary>
    Private Sub boxMillPocket_13_Appearance()

        InitializeGroupBox(m_Appearance, boxMillPocket_13, btnMillPocket_16)

        Dim vTopSpace As Integer = btnMillPocket_16.Top + btnMillPocket_16.Height + m_Appearance.TopSpace2
        Dim vWidth1 As Integer = btnMillPocket_16.Width

        FormatLine1(vTopSpace, vWidth1, m_Appearance, lblMillPocket_28, Machining_Priority)

        boxMillPocket_13.Height = boxMillPocket_13_HSize()
        boxMillPocket_13_size.Text = CStr(boxMillPocket_13_HSize())

    End Sub

    ''' <summary>
    ''' The box ends at lblMillPocket_28's bottom plus TopSpace, which depends on FormatLine1 having
    ''' placed it first.
    ''' </summary>
    Private Function boxMillPocket_13_HSize() As Integer

        boxMillPocket_13_HSize = _
            lblMillPocket_28.Top + _
            lblMillPocket_28.Height + _
            m_Appearance.TopSpace

    End Function

    Private Sub boxMillPocket_13_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_13.Paint

        Call DrawBoxBorder(boxMillPocket_13, e)

    End Sub
#End Region

    ''' <summary>
    ''' On "Yes", every document operation is checked, and only those passing both
    ''' IsRenroraTechnology and Is3xRoughTechnologyType are kept. lbxPreviousOperations and
    ''' lbxPreviousOperations_ID are parallel lists, with a name and its ID text at the same index.
    ''' Any other selection leaves both lists as they are.
    ''' </summary>
    Private Sub cbxAllPreviousOperations_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAllPreviousOperations.SelectedIndexChanged

        If cbxAllPreviousOperations.SelectedItem = "Yes" Then
            Dim vOperation As Esprit.Operation
            Dim vOperationID As Integer
            Dim vTech As EspritTechnology.Technology

            For Each vOperation In m_Document.Operations
                vTech = vOperation.Technology
                If IsRenroraTechnology(vTech) Then
                    If Is3xRoughTechnologyType(vTech) Then
                        vOperationID = GetOperationID(vOperation)
                        ' The ID is formatted to a string so Contains compares against the string
                        ' items added below. This skips duplicates, so picking "Yes" again adds
                        ' only operations not yet listed.
                        If Not lbxPreviousOperations_ID.Items.Contains(Format(vOperationID)) Then

                            lbxPreviousOperations.Items.Add(vOperation.Name)
                            lbxPreviousOperations_ID.Items.Add(Format(vOperationID))

                            ' Both stacks are pushed together, so each operation ID pairs with the
                            ' line weight at the same stack position.
                            Call PushStack(m_HighLightOperationIDs, vOperationID)
                            Call PushStack(m_HighLightOperationWeight, vOperation.LineWeight)

                        End If
                    End If
                End If
            Next vOperation
        End If

        AdvanceFocus(tboxAllPreviousOperations, m_FormControls)

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Before the m_FirstTime exit, only the display text box is synced. Afterwards m_Boxes is
    ''' replaced by the selected tab's list, whose array order is the display order. A tab name not
    ''' matched below leaves m_Boxes unchanged.
    ''' </summary>
    Private Sub ConfigureTabPages()

        '   This subroutine configures the screen display for each tab page

        '   This routine is called after an input field is modified

        '       Refer to the ConfigureGroupBoxes() routine to validate the box display sequence

        tboxStockAutomation.Text = cbxStockAutomation.Text

        '   After initial screen loading,
        '       set the current tab form
        '       display controls according to tool technology

        If m_FirstTime Then
            Exit Sub
        End If

        '       Now, define the boxes, in the order of display under the current tab form

        Select Case tabMillPocketing.SelectedTab.Name

            '   On initial form load, these values are not set, and the array is not set

            Case "tabPocket_General"
                '   On first entry to this routine, this code is not executed
                '       ConfigureTab is also called when the user clicks the TabPage
                '       The array is not created here
                '       
                '   However, on user entry from another form, this routine is executed before OnSelectedIndexChanged
                '       So, it is necessary to define the array here to support display re-configuration
                '       due to user entry from another form.
                If m_ShowWorkSetupBox Then

                    ' A VB array bound is the upper index, so (4) holds five boxes, with
                    ' boxWorkSetup third. The (3) array below holds four.
                    Dim vPocketGeneralBoxes(4) As GroupBox
                    vPocketGeneralBoxes(0) = boxMillPocket_1
                    vPocketGeneralBoxes(1) = boxMillPocket_2
                    vPocketGeneralBoxes(2) = boxWorkSetup
                    vPocketGeneralBoxes(3) = boxMillPocket_3
                    vPocketGeneralBoxes(4) = boxMillPocket_4

                    m_Boxes = vPocketGeneralBoxes

                Else

                    Dim vPocketGeneralBoxes(3) As GroupBox
                    vPocketGeneralBoxes(0) = boxMillPocket_1
                    vPocketGeneralBoxes(1) = boxMillPocket_2
                    vPocketGeneralBoxes(2) = boxMillPocket_3
                    vPocketGeneralBoxes(3) = boxMillPocket_4

                    m_Boxes = vPocketGeneralBoxes

                End If

            Case "tabPocket_Strategy"
                ' boxMillPocket_7 is last, so the strategy box with the most variable height sits
                ' at the bottom of the tab.
                Dim vMillPocket_7Boxes(5) As GroupBox
                vMillPocket_7Boxes(0) = boxMillPocket_6
                vMillPocket_7Boxes(1) = boxMillPocket_8
                vMillPocket_7Boxes(2) = boxMillPocket_9
                vMillPocket_7Boxes(3) = boxMillPocket_10
                vMillPocket_7Boxes(4) = AccuracyBox
                vMillPocket_7Boxes(5) = boxMillPocket_7

                m_Boxes = vMillPocket_7Boxes

            Case "tab_Limits"
                ' For a "Feature" boundary, boxIslandFeatures is inserted between the boundary and
                ' stock automation boxes; any other selection gives three boxes.
                If cbxToolPathBoundary.SelectedItem = "Feature" Then
                    Dim vLimits_Boxes(3) As GroupBox
                    vLimits_Boxes(0) = boxMillPocket_11
                    vLimits_Boxes(1) = boxToolPathBoundary
                    vLimits_Boxes(2) = boxIslandFeatures
                    vLimits_Boxes(3) = boxStockAutomation

                    m_Boxes = vLimits_Boxes
                Else
                    Dim vLimits_Boxes(2) As GroupBox
                    vLimits_Boxes(0) = boxMillPocket_11
                    vLimits_Boxes(1) = boxToolPathBoundary
                    vLimits_Boxes(2) = boxStockAutomation

                    m_Boxes = vLimits_Boxes
                End If

            Case "tabPocket_Links"
                Dim vMillPocket_12Boxes(1) As GroupBox
                vMillPocket_12Boxes(0) = boxMillPocket_12
                vMillPocket_12Boxes(1) = boxMillPocket_13

                m_Boxes = vMillPocket_12Boxes

        End Select


        ' Heights are recomputed before positioning; reversing the two calls would stack the boxes
        ' using stale heights.
        Call ConfigureGroupBoxes()

        ' The whole array is passed, from index 0 with m_Boxes.Count entries, using TopSpace2 as
        ' the spacing.
        PositionBoxTop(m_Boxes, 0, m_Boxes.Count, m_Appearance.TopSpace2)

        Call ComputeTabFormHeight()

    End Sub


    Private Sub ConfigureGroupBoxes()

        '   This routine calls the ConfigureGroupBox routine to perform configuration of the individual renroRa groupboxes
        '   associating the control array assignments with each specific group box.

        '   Expects that the m_Boxes array variable is assigned in the caller routine

        Dim vBox As Integer

        ' The loop runs from 0 to UBound, so every element is configured, including the last.
        For vBox = 0 To UBound(m_Boxes)

            '   Configure the control value assignments within a specific Groupbox
            Call ConfigureGroupBox(m_Boxes(vBox))

        Next vBox

    End Sub

    ''' <summary>
    ''' Dispatch matches on the control's Name string, so renaming one of these boxes stops its
    ''' special sizing. Boxes not listed keep their current height.
    ''' </summary>
    Private Sub ConfigureGroupBox(ByRef aBox As System.Windows.Forms.GroupBox)

        '   This routine configures the control value assignments within a specific Groupbox
        Select Case aBox.Name

            Case "boxMillPocket_7"
                ConfigureStategyBox()

            Case "boxMillPocket_10"
                Call ConfigureDepthBox()

            Case "boxToolPathBoundary"
                Call ConfigureToolPathBoundaryBox()

            Case "boxWorkSetup"

                Call ConfigureWorkSetupBox()


        End Select

    End Sub

    Private Sub ComputeTabFormHeight()

    End Sub

    Private Sub ConfigureWorkSetupBox()

        ' This follows the same m_ShowWorkSetupBox flag that ConfigureTabPages uses to include the
        ' box in the General tab list.
        boxWorkSetup.Visible = m_ShowWorkSetupBox

    End Sub

    ''' <summary>
    ''' Stacks the strategy rows below btnMillPocket_10, and optional rows take space only when
    ''' Visible. Some rows advance by another control's height (btnMillPocket_4, _16, _17) rather
    ''' than their own. For example, with a header height of 20 and spacing of 4, SideMillOnly sits
    ''' at 24 and the next row at 48 if btnMillPocket_4 is 20.
    ''' </summary>
    Private Sub ConfigureStategyBox()

#If True Then


        Dim vSpace As Integer
        Dim vTop As Integer

        vSpace = m_Appearance.TopSpace2

        vTop = btnMillPocket_10.Height + vSpace

        SideMillOnly.Top = vTop
        lblMillPocket_14.Top = vTop

        ' The step after the side mill row uses btnMillPocket_4's height, not SideMillOnly's.
        vTop = vTop + btnMillPocket_4.Height + vSpace

        ' Visible reflects the control's parent visibility too, so a hidden box can make these
        ' optional rows collapse in the layout.
        If OverrideMaxSlotDepth.Visible Then
            OverrideMaxSlotDepth.Top = vTop
            lblMillPocket_29.Top = vTop
            vTop = vTop + btnMillPocket_16.Height + vSpace
        End If

        If Slot_Depth_of_Cut.Visible Then
            Slot_Depth_of_Cut.Top = vTop
            lblMillPocket_17.Top = vTop
            vTop = vTop + Slot_Depth_of_Cut.Height + vSpace
        End If

        If OverrideSlotFeedrate.Visible Then
            OverrideSlotFeedrate.Top = vTop
            lblMillPocket_30.Top = vTop
            vTop = vTop + btnMillPocket_17.Height + vSpace
        End If

        If Slot_Feedrate_PM.Visible Then
            Slot_Feedrate_PM.Top = vTop
            Slot_Feedrate_PT.Top = vTop
            lblMillPocket_18.Top = vTop
            vTop = vTop + Slot_Feedrate_PM.Height + vSpace
        End If

        ' The stepover override and ramp override rows are always placed; only the rows after them
        ' are optional.
        SideMillStepOver_Override.Top = vTop
        lblMillPocket_15.Top = vTop

        vTop = vTop + SideMillStepOver_Override.Height + vSpace


        If Side_mill_Stepover.Visible Then

            Side_mill_Stepover.Top = vTop
            Side_mill_Stepover_PCT.Top = vTop
            lblMillPocket_16.Top = vTop
            Label1.Top = vTop
            vTop = vTop + Side_mill_Stepover.Height + vSpace

        End If

        Override_Ramp.Top = vTop
        lblMillPocket_19.Top = vTop

        vTop = vTop + Override_Ramp.Height + vSpace

        If Ramp_Spindle_Speed_SPM.Visible Then
            Ramp_Spindle_Speed_SPM.Top = vTop
            Ramp_Spindle_Speed_RPM.Top = vTop
            lblMillPocket_31.Top = vTop
            vTop = vTop + Ramp_Spindle_Speed_SPM.Height + vSpace
        End If

        If Dwell_After_Plunge.Visible Then
            Dwell_After_Plunge.Top = vTop
            lblMillPocket_32.Top = vTop
            vTop = vTop + Dwell_After_Plunge.Height + vSpace
        End If

        ' In the "Collapsed" state, rows keep their positions but the box height shrinks to the
        ' header plus spacing, clipping them from view.
        If btnMillPocket_10.Tag = "Collapsed" Then
            vTop = btnMillPocket_10.Height + vSpace
        End If

        boxMillPocket_7.Height = vTop

#End If

    End Sub


    ''' <summary>
    ''' Computes only the box height and moves no controls. For example, with a header of 20,
    ''' spacing of 4 and rows of 21: collapsed gives 24, expanded without a final step gives 24 + 3
    ''' × 25 = 99, and "Yes" adds 25 for 124.
    ''' </summary>
    Private Sub ConfigureDepthBox()


#If True Then

        Dim vSpace As Integer
        Dim vTop As Integer

        vSpace = m_Appearance.TopSpace2

        vTop = btnMillPocket_13.Height + vSpace

        ' Any Tag other than "Collapsed", including an empty one, counts as expanded here.
        If btnMillPocket_13.Tag <> "Collapsed" Then
            vTop = vTop + Depth_Of_Cut.Height + vSpace

            vTop = vTop + Incr_Depth_of_Cut.Height + vSpace
            vTop = vTop + cbxFinalStepHeight.Height + vSpace
            If cbxFinalStepHeight.Text = "Yes" Then
                vTop = vTop + FinalStepHeight.Height + vSpace
            End If
        End If

        boxMillPocket_10.Height = vTop

#End If


    End Sub

    ''' <summary>
    ''' Rows are laid out only when the Tag is exactly "Expanded"; any other value leaves only the
    ''' header height. The profile offset row follows either the feature row or, for other boundary
    ''' choices, the boundary combo directly.
    ''' </summary>
    Private Sub ConfigureToolPathBoundaryBox()
        Dim vSpace As Integer
        Dim vTop As Integer

        vSpace = m_Appearance.TopSpace2

        vTop = btnToolPathBoundary.Height + vSpace

        If btnToolPathBoundary.Tag = "Expanded" Then

            cbxToolPathBoundary.Top = vTop
            lblBoundaryContour.Top = vTop

            vTop = vTop + cbxToolPathBoundary.Height + vSpace

            ' For "Feature", the row of text box, label and button is shown on one line and the
            ' offset row moves down by its height.
            If cbxToolPathBoundary.SelectedItem = "Feature" Then

                txtBoundaryFeature.Top = vTop
                lblBoundaryFeature.Top = vTop
                btnBoundaryFeature.Top = vTop

                txtBoundaryFeature.Visible = True
                lblBoundaryFeature.Visible = True
                btnBoundaryFeature.Visible = True

                vTop = vTop + txtBoundaryFeature.Height + vSpace

                ' This matches ConfigureTabPages, which adds boxIslandFeatures to the Limits list
                ' for the "Feature" case.
                Me.boxIslandFeatures.Visible = True

            End If

            txtProfileOffset.Top = vTop
            lblProfileOffset.Top = vTop

            vTop = vTop + txtProfileOffset.Height + vSpace

        End If

        boxToolPathBoundary.Height = vTop

    End Sub

    ''' <summary>
    ''' Each tbox*_Click below follows one pattern: the text box acts as the face of a combo, so a
    ''' click opens that combo's list and sets the arrow cursor.
    ''' </summary>
    Private Sub tboxFinalStepHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxFinalStepHeight.Click

        cbxFinalStepHeight.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxIncr_Depth_of_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxIncr_Depth_of_Cut.Click

        Incr_Depth_of_Cut.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxOverrideMaxSlotDepth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxOverrideMaxSlotDepth.Click

        OverrideMaxSlotDepth.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxOverrideSlotFeedrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxOverrideSlotFeedrate.Click

        OverrideSlotFeedrate.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub


    Private Sub tboxSideMillStepOver_Override_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxSideMillStepOver_Override.Click

        SideMillStepOver_Override.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxOverride_Ramp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxOverride_Ramp.Click

        Override_Ramp.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxToolPathBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxToolPathBoundary.Click

        cbxToolPathBoundary.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxUseFeedAndSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxUseFeedAndSpeed.Click

        UseFeedAndSpeed.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxStockAutomation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxStockAutomation.Click

        cbxStockAutomation.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxAllPreviousOperations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tboxAllPreviousOperations.Click

        cbxAllPreviousOperations.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub tboxSpindleName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxSpindleName.KeyDown

        ' Key handling goes to OverrideTextBoxEscapeKey along with the combo this text box stands
        ' for.
        OverrideTextBoxEscapeKey(e, Me.cboxSpindleName)

    End Sub
    Private Sub tboxHeadID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxHeadID.KeyDown

        OverrideTextBoxEscapeKey(e, Me.cboxHeadID)

    End Sub

    ''' <summary>
    ''' This handles clicks on both the combo and its text box. The list is refilled from m_Document
    ''' before opening, so it reflects the document's current spindles.
    ''' </summary>
    Private Sub cboxSpindleName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.Click, tboxSpindleName.Click

        PopulateSpindleBox(m_Document, cboxSpindleName)

        cboxSpindleName.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub cboxSpindleName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.SelectedIndexChanged

        ' Technology_User colours the combo to mark a value the user picked.
        cboxSpindleName.BackColor = Technology_User

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs on text, colour, visibility, size and location changes so the display text box keeps
    ''' matching the combo.
    ''' </summary>
    Private Sub cboxSpindleName_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxSpindleName.TextChanged, cboxSpindleName.BackColorChanged, cboxSpindleName.VisibleChanged, cboxSpindleName.SizeChanged, cboxSpindleName.LocationChanged

        UpdateComboText(tboxSpindleName, cboxSpindleName)

    End Sub
    ''' <summary>
    ''' As with the spindle combo, heads are reloaded from the document on each click before the
    ''' list drops down.
    ''' </summary>
    Private Sub cboxHeadID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.Click, tboxHeadID.Click

        PopulateHeadBox(m_Document, cboxHeadID)

        cboxHeadID.DroppedDown = True

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub cboxHeadID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.SelectedIndexChanged

        cboxHeadID.BackColor = Technology_User

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cboxHeadID_Update(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboxHeadID.TextChanged, cboxHeadID.BackColorChanged, cboxHeadID.VisibleChanged, cboxHeadID.SizeChanged, cboxHeadID.LocationChanged

        UpdateComboText(tboxHeadID, cboxHeadID)

    End Sub

    ''' <summary>
    ''' Tool geometry comes from MillToolParameters, and depth, speed, feedrate and stepover come
    ''' from the form fields. These are handed to displayChipControlDialogEx, and only a result of 0
    ''' writes speed, feedrate and stepover back and recomputes feeds and speeds.
    ''' </summary>
    Private Sub btnChipThicknessControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChipThicknessControl.Click

        Dim vToolDiameter As Double
        Dim vTccUnitsWebSetting As Integer
        Dim vToolCornerRadius As Double
        Dim vTccBldDCC As Double
        Dim vTccSpindleSpeed As Integer
        Dim vTccStepover As Double
        Dim vTccFeedrate As Double

        Dim vStatus As Boolean
        Dim vFunctionResult As Integer
        Dim vToolSpindleDirection As Integer
        Dim vMM As Boolean

        Dim vSpindleDirection As EspritConstants.espSpindleDirection

        ' vToolDiameter, vToolCornerRadius and both spindle direction variables are read after
        ' this call, so they carry its results.
        vStatus = MillToolParameters(m_Document, ToolName.Text, vToolDiameter, vToolCornerRadius, _
                        vToolSpindleDirection, vSpindleDirection, "-666")

        ' A False status stops here, before any field is read or changed.
        If Not vStatus Then
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Sub
        End If

        '   define the WEB settings that are constant for a technician

        vTccUnitsWebSetting = &H12C0000
        ' Field text is converted with ForceToDouble and ForceToInteger before being passed to the
        ' dialog.
        vTccBldDCC = ForceToDouble(Depth_Of_Cut.Text)

        vTccSpindleSpeed = ForceToInteger(Spindle_Speed_RPM.Text)
        vTccFeedrate = ForceToDouble(Feedrate_PM.Text)
        vTccStepover = ForceToDouble(Stepover.Text)

        ' vMM is True only when the document's system unit is espMM.
        If m_Document.SystemUnit = EspritConstants.espUnitType.espMM Then
            vMM = True
        Else
            vMM = False
        End If

        vFunctionResult = displayChipControlDialogEx(vTccUnitsWebSetting, vToolDiameter, _
                            vTccBldDCC, vToolSpindleDirection, _
                            vTccSpindleSpeed, vTccFeedrate, vTccStepover, vMM)

        If vFunctionResult = 0 Then

            Spindle_Speed_RPM.Text = Format(vTccSpindleSpeed)
            Feedrate_PM.Text = FormatDouble(vTccFeedrate)
            Stepover.Text = FormatDouble(vTccStepover)

            ' Each pair links the field just written to its companion field before
            ' ComputeFeedsAndSpeeds recomputes from the "PM" side.
            MakeMasterSlaveControl(Spindle_Speed_RPM, Spindle_Speed_SPM)
            MakeMasterSlaveControl(Feedrate_PM, Feedrate_PT)
            MakeMasterSlaveControl(Stepover, Stepover_PCT)

            ComputeFeedsAndSpeeds(Nothing, "PM")

        End If

    End Sub

    ''' <summary>
    ''' One handler routes KeyDown from every combo listed here to OverrideComboBoxEscapeKey.
    ''' </summary>
    Private Sub ProcessComboBoxEscapeKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        ToolName.KeyDown, _
        UseFeedAndSpeed.KeyDown, _
        Override_Ramp.KeyDown, _
        SideMillStepOver_Override.KeyDown, _
        OverrideMaxSlotDepth.KeyDown, _
        OverrideSlotFeedrate.KeyDown, _
        Incr_Depth_of_Cut.KeyDown, _
        cbxFinalStepHeight.KeyDown, _
        cbxToolPathBoundary.KeyDown, _
        cbxStockAutomation.KeyDown, _
        cbxAllPreviousOperations.KeyDown, _
        cboxHeadID.KeyDown, _
        cboxSpindleName.KeyDown

        OverrideComboBoxEscapeKey(sender, e)

    End Sub
    Private Sub tboxStockAutomation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxStockAutomation.KeyDown

        ' Escape on this display text box is handled together with cbxStockAutomation, the combo
        ' it stands for.
        OverrideTextBoxEscapeKey(e, Me.cbxStockAutomation)

    End Sub

    Private Sub tboxAllPreviousOperations_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxAllPreviousOperations.KeyDown

        OverrideTextBoxEscapeKey(e, Me.cbxAllPreviousOperations)

    End Sub


End Class
