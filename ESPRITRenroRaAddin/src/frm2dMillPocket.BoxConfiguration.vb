' Lays out the pocket-milling form's group boxes and picks which boxes each tab shows. Each
' *_Appearance routine starts just below the box's header button and stacks label/control rows
' downward through the FormatLine helpers, advancing a running top coordinate. It then sets the
' box height from the matching _HSize function, which measures from the bottom of the last row.
' ConfigureTabPages rebuilds m_Boxes for the selected tab, runs per-box setup, then stacks the
' boxes with PositionBoxTop. The remaining handlers open a combo's list when its overlaid text box
' is clicked and copy combo text back into that text box, while m_FirstTime blocks reconfiguration
' during setup.
Imports System.Text
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices

Partial Public Class frm2dMillPocket
	Inherits System.Windows.Forms.Form

   Private Sub boxIslandFeatures_Appearance()

     ' InitializeGroupBox runs before the header button's Top and Height are read, because the
     ' first row is placed from those values.
     InitializeGroupBox(m_Appearance, boxIslandFeatures, btnIslandFeatures)

     Dim iTop As Integer = btnIslandFeatures.Top + btnIslandFeatures.Height + m_Appearance.TopSpace2
     Dim iLeft As Integer = btnIslandFeatures.Width
     lbxIslandFeatures.Top = iTop
     lbxIslandFeatures.Left = m_Appearance.SideSpace1
     lbxIslandFeatures.Width = m_Appearance.FormWidth - (2 * lbxIslandFeatures.Left)
     ' The list box gets a fixed height of 115 pixels, and the box height below is derived from
     ' it.
     lbxIslandFeatures.Height = 115
     ' The same computed height is also written to the size label as text.
     boxIslandFeatures.Height = boxIslandFeatures_HSize()
     boxIslandFeatures_size.Text = boxIslandFeatures_HSize()

   End Sub

   Private Function boxIslandFeatures_HSize() As Integer

     ' Bottom edge of the list plus one TopSpace margin; for example, a list at top 30 with height
     ' 115 and TopSpace 5 gives a box height of 150.
     Dim iSys As Integer = lbxIslandFeatures.Top + lbxIslandFeatures.Height + m_Appearance.TopSpace
     Return iSys
   End Function
   Private Sub boxIslandFeatures_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxIslandFeatures.Paint
     DrawBoxBorder(boxIslandFeatures, e)
   End Sub

   Private Sub boxRotaryMachining_Appearance()

     InitializeGroupBox(m_Appearance, boxRotaryMachining, btnRotaryMachining)

     Dim iTop As Integer = btnRotaryMachining.Top + btnRotaryMachining.Height + m_Appearance.TopSpace2
     Dim iLeft As Integer = btnRotaryMachining.Width

     FormatLine5(iTop, iLeft, m_Appearance, lblWorkingDiameter, tboxWorkingDiameter, 0)
     ' Each row moves iTop down by the height of the control just placed plus TopSpace2, so rows
     ' never overlap.
     iTop += tboxWorkingDiameter.Height + m_Appearance.TopSpace2
     FormatLine1(iTop, iLeft, m_Appearance, lblTypeOfWork, cboxTypeOfWork, 0)
     iTop += cboxTypeOfWork.Height + m_Appearance.TopSpace2
     FormatLine1(iTop, iLeft, m_Appearance, lblWorkType, WorkType, 0)
     ' The step after the WorkType row uses CylindricalInterpolation's height.
     iTop += CylindricalInterpolation.Height + m_Appearance.TopSpace2
     FormatLine5(iTop, iLeft, m_Appearance, lblRotaryMachineTolerance, RotaryMachineTolerance, 0)

     boxRotaryMachining.Height = boxRotaryMachining_HSize()
     boxRotaryMachining_size.Text = boxRotaryMachining_HSize()

   End Sub

   Private Function boxRotaryMachining_HSize() As Integer

     ' The tolerance label is on the last row, so its bottom edge fixes the box height.
     Dim iSys As Integer = lblRotaryMachineTolerance.Top + lblRotaryMachineTolerance.Height + m_Appearance.TopSpace
     Return iSys
   End Function

   Private Sub boxRotaryMachining_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxRotaryMachining.Paint
     DrawBoxBorder(boxRotaryMachining, e)
   End Sub

   Private Sub boxMillPocket_12_Appearance()

     InitializeGroupBox(m_Appearance, boxMillPocket_12, btnMillPocket_15)

     Dim iTop As Integer = btnMillPocket_15.Top + btnMillPocket_15.Height + m_Appearance.TopSpace2
     Dim iLeft As Integer = btnMillPocket_15.Width

     ' FormatLine6 takes a trailing button, so this first row places a label, a field and
     ' btnMillPocket_17.
     FormatLine6(iTop, iLeft, m_Appearance, lblMillPocket_25, Rapid_Plane_Z, btnMillPocket_17)
     iTop += Rapid_Plane_Z.Height + m_Appearance.TopSpace2
     FormatLine5(iTop, iLeft, m_Appearance, lblMillPocket_26, Plunge_Clearance, 0)
     iTop += Plunge_Clearance.Height + m_Appearance.TopSpace2
     FormatLine5(iTop, iLeft, m_Appearance, lblMillPocket_27, Reposition_Clearance, 0)

     boxMillPocket_12.Height = boxMillPocket_12_HSize()
     boxMillPocket_12_size.Text = boxMillPocket_12_HSize()

   End Sub

   Private Function boxMillPocket_12_HSize() As Integer

     ' Reposition_Clearance's label is on the last row, so the measurement starts from it.
     Dim iSys As Integer = lblMillPocket_27.Top + lblMillPocket_27.Height + m_Appearance.TopSpace
     Return iSys
   End Function

   Private Sub boxMillPocket_12_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_12.Paint
     DrawBoxBorder(boxMillPocket_12, e)
   End Sub

   Private Sub boxMillPocket_13_Appearance()

     InitializeGroupBox(m_Appearance, boxMillPocket_13, btnMillPocket_16)

     Dim iTop As Integer = btnMillPocket_16.Top + btnMillPocket_16.Height + m_Appearance.TopSpace2
     Dim iLeft As Integer = btnMillPocket_16.Width

     ' This box holds a single row, so no iTop advance is needed before sizing.
     FormatLine1(iTop, iLeft, m_Appearance, lblMillPocket_28, Machining_Priority, 0)
     boxMillPocket_13.Height = boxMillPocket_13_HSize()
     boxMillPocket_13_size.Text = boxMillPocket_13_HSize()

   End Sub

   Private Function boxMillPocket_13_HSize() As Integer

     Dim iSys As Integer = Machining_Priority.Top + Machining_Priority.Height + m_Appearance.TopSpace
     Return iSys
   End Function

   Private Sub boxMillPocket_13_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_13.Paint
     DrawBoxBorder(boxMillPocket_13, e)
   End Sub

   Private Sub boxChipControl_Appearance()

     InitializeGroupBox(m_Appearance, boxChipControl, btnChipControl)

     Dim iTop As Integer = btnChipControl.Top + btnChipControl.Height + m_Appearance.TopSpace2
     Dim iLeft As Integer = btnChipControl.Width
     ' m_FirstTime is saved and forced to True while controls move. This stops the LocationChanged
     ' handlers below from calling ReConfigureTextBoxes mid-layout, and the saved value is
     ' restored at the end.
     Dim bSaveFirstTime As Boolean = m_FirstTime

     m_FirstTime = True
     FormatLine1(iTop, iLeft, m_Appearance, Label2, cboxCalculateWhich, 0)
     ' The companion text box takes the combo's background colour so the two look like one
     ' control.
     tboxCalculateWhich.BackColor = cboxCalculateWhich.BackColor
     iTop += cboxCalculateWhich.Height + m_Appearance.TopSpace2

     FormatLine9(iTop, iLeft, m_Appearance, Label12, Label8, ccCutSpeedRPM, ccCutSpeedSPM, 0, 0)
     iTop += ccCutSpeedRPM.Height + m_Appearance.TopSpace2

     FormatLine9(iTop, iLeft, m_Appearance, Label11, Label5, ccXYFeedPM, ccXYFeedPT, 0, 0)
     iTop += ccXYFeedPM.Height + m_Appearance.TopSpace2

     FormatLine4_B(iTop, iLeft, m_Appearance, Label10, ccStepover, ccStepoverPercent, Label4, 0, 0)
     iTop += ccStepover.Height + m_Appearance.TopSpace2

     FormatLine5(iTop, iLeft, m_Appearance, Label9, ccChipThickness, 0)
     iTop += ccChipThickness.Height + m_Appearance.TopSpace2

     ' Position Calculate button under Chip Thickness
     btnCalculateChipControl.Top = iTop
     ' The Calculate button uses a fixed left of 100 rather than a FormatLine helper.
     btnCalculateChipControl.Left = 100

     iTop += btnCalculateChipControl.Height + m_Appearance.TopSpace2
     FormatLine5(iTop, iLeft, m_Appearance, Label13, ccMaterialRemovalRate, 0)
     ' A triple gap is left before Apply/Cancel; the Paint handler draws a separator line in the
     ' middle of that gap.
     iTop += ccMaterialRemovalRate.Height + (3 * m_Appearance.TopSpace2)

     btnApplyChipControl.Top = iTop
     btnApplyChipControl.Left = 100
     btnCancelChipControl.Top = iTop
     btnCancelChipControl.Left = btnApplyChipControl.Left + btnApplyChipControl.Width + 20

     ' Apply and Cancel are re-centred on the Calculate button. For example, if Calculate has left
     ' 100 and width 80, its centre is 140. With width 75, Apply gets left 140-75-10 = 55, and
     ' Cancel gets 55+75+20 = 150, leaving a 10-pixel margin on each side of the centre.
     Dim iCalcCenter As Double = btnCalculateChipControl.Left + (btnCalculateChipControl.Width / 2)
     btnApplyChipControl.Left = CInt(iCalcCenter - btnApplyChipControl.Width - 10)
     btnCancelChipControl.Left = btnApplyChipControl.Left + btnApplyChipControl.Width + 20

     boxChipControl.Height = boxChipControl_HSize()
     boxChipControl.Text = boxChipControl_HSize()
     boxChipControl_size.Text = boxChipControl_HSize()
     m_FirstTime = bSaveFirstTime

   End Sub
   Private Function boxChipControl_HSize() As Integer

     ' Height is Cancel's top plus ccStepover's height plus TopSpace, so the button row's height
     ' is taken from ccStepover.
     Dim iSys As Integer = btnCancelChipControl.Top + ccStepover.Height + m_Appearance.TopSpace
     Return iSys
   End Function

   Private Sub boxChipControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxChipControl.Paint
     DrawBoxBorder(boxChipControl, e)

     ' The pen is created on each paint and disposed after the line is drawn.
     Dim gLine As Drawing.Pen = New Drawing.Pen(Color.Black)
     ' The separator sits halfway between the bottom of the removal-rate field and the top of
     ' Apply. For example, a bottom of 200 and a top of 230 give y = 215.
     Dim yPosition As Integer = CInt((ccMaterialRemovalRate.Top + ccMaterialRemovalRate.Height + btnApplyChipControl.Top) / 2)

     ' The horizontal line runs from Label12's left edge to the right edge of the removal-rate
     ' field.
     e.Graphics.DrawLine( _
       gLine, _
       Label12.Left, _
       yPosition, _
       ccMaterialRemovalRate.Left + ccMaterialRemovalRate.Width, _
       yPosition)
     gLine.Dispose()

   End Sub
   Private Sub CutSpeedSPM_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccCutSpeedSPM.LocationChanged
     ' Moving the right-hand field of a pair makes ReConfigureTextBoxes relayout that pair, but
     ' only after the first-time setup has finished.
     If Not m_FirstTime Then Call ReConfigureTextBoxes(ccCutSpeedRPM, ccCutSpeedSPM, 0)
   End Sub
   Private Sub XYFeedPT_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccXYFeedPT.LocationChanged
     If Not m_FirstTime Then Call ReConfigureTextBoxes(ccXYFeedPM, ccXYFeedPT, 0)
   End Sub
   Private Sub StepoverDiameterPercent_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccStepoverPercent.LocationChanged
     ' The stepover pair passes Label4's width, because a unit label follows the percent field;
     ' the other pairs pass 0.
     If Not m_FirstTime Then Call ReConfigureTextBoxes(ccStepover, ccStepoverPercent, Label4.Width)
   End Sub
   Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
     ' Selects the first tab page.
     Me.tabMillPocketing.SelectedIndex = 0
   End Sub

   ' Each time you flip to another tabpage, you may have to reconfigure (ie add or remove groupboxes)

   Private Sub ConfigureTabPages()

     ' Nothing is reconfigured while the form is still in its first-time setup.
     If m_FirstTime = True Then Exit Sub

     ' Cases match the tab pages' Name strings, so renaming a page in the designer needs a
     ' matching change here. An unmatched name keeps the previous m_Boxes, which are still
     ' configured and positioned below.
     Select Case Me.tabMillPocketing.SelectedTab.Name
       Case "tabPocket_General"
         ' When the work-setup flag is set, boxWorkSetup is inserted third and the array grows by
         ' one slot.
         If m_ShowWorkSetupBox Then
           ReDim m_Boxes(4)
           m_Boxes(0) = boxMillPocket_1
           m_Boxes(1) = boxMillPocket_2
           m_Boxes(2) = boxWorkSetup
           m_Boxes(3) = boxMillPocket_3
           m_Boxes(4) = boxMillPocket_4
         Else
           ReDim m_Boxes(3)
           m_Boxes(0) = boxMillPocket_1
           m_Boxes(1) = boxMillPocket_2
           m_Boxes(2) = boxMillPocket_3
           m_Boxes(3) = boxMillPocket_4
         End If
       Case "tabPocket_Strategy"
         ' Modified 4/08/05 to handle rest machining
         ' RM : IF rest machining boxes will change
         If IsRest(m_TechType) Then
           If m_ShowWorkSetupBox Then
             ReDim m_Boxes(4)
             m_Boxes(0) = boxPolarInterpolation
             m_Boxes(1) = boxMillPocket_6
             m_Boxes(2) = boxMillPocket_8
             m_Boxes(3) = boxMillPocket_10
             m_Boxes(4) = boxMillPocket_7
           Else
             ReDim m_Boxes(3)
             m_Boxes(0) = ( boxMillPocket_6 )
             m_Boxes(1) = ( boxMillPocket_8 )
             m_Boxes(2) = ( boxMillPocket_10 )
             m_Boxes(3) = ( boxMillPocket_7 )
           End If
         Else
           If m_ShowWorkSetupBox Then
             ReDim m_Boxes(5)
             m_Boxes(0) = boxPolarInterpolation
             m_Boxes(1) = boxMillPocket_6
             m_Boxes(2) = boxMillPocket_8
             m_Boxes(3) = boxMillPocket_9
             m_Boxes(4) = boxMillPocket_10
             m_Boxes(5) = boxMillPocket_7
           Else
             ReDim m_Boxes(4)
             m_Boxes(0) = boxMillPocket_6
             m_Boxes(1) = boxMillPocket_8
             m_Boxes(2) = boxMillPocket_9
             m_Boxes(3) = boxMillPocket_10
             m_Boxes(4) = boxMillPocket_7
           End If
         End If

       Case "tabPocket_Pocket"
         ' This tab always shows two boxes: a technology-dependent first box and the island box.
         ReDim m_Boxes(1)
         ' Modified 4/11/05 so 2d roughing form shows correct
         ' rotary machining options
         If ( m_TechType = eTechn.eRotaryMachining ) Then
           m_Boxes(0) = boxRotaryMachining
         Else
           m_Boxes(0) = boxMillPocket_11
         End If
         m_Boxes(1) = boxIslandFeatures
       Case "tabPocket_Links"
         ReDim m_Boxes(1)
         m_Boxes(0) = boxMillPocket_12
         m_Boxes(1) = boxMillPocket_13
       Case "tabPocket_Calculator"
         ' The calculator tab shows only the chip-control box.
         ReDim m_Boxes(0)
         m_Boxes(0) = boxChipControl
         Dim dDiameter As Double = 0
         Dim dCornerRadius As Double = 0
         Dim lToolType As Integer = 0
         Dim lSpindleDirection As EspritConstants.espSpindleDirection
         ' The tool named in ToolName is looked up. Chip-control values are initialised and output
         ' only when this returns True; otherwise the fields keep their current text.
         If MillToolParameters( _
               m_Document, _
               ToolName.Text, _
               dDiameter, _
               dCornerRadius, _
               lToolType, _
               lSpindleDirection, _
               "-666") = True Then
           ' The document's system unit is passed so the calculations follow its unit type.
           Dim eUnit As EspritConstants.espUnitType = m_Document.SystemUnit
           m_ChipControl.InitializeParameterValues( _
               ccCutSpeedRPM.Text, _
               ccCutSpeedSPM.Text, _
               ccXYFeedPM.Text, _
               ccXYFeedPT.Text, _
               ccStepover.Text, _
               ccStepoverPercent.Text, _
               dDiameter, _
               lToolType, _
               eUnit)

           ' OutputParameter runs after InitializeParameterValues with the same argument list.
           m_ChipControl.OutputParameter( _
               ccCutSpeedRPM.Text, _
               ccCutSpeedSPM.Text, _
               ccXYFeedPM.Text, _
               ccXYFeedPT.Text, _
               ccStepover.Text, _
               ccStepoverPercent.Text, _
               dDiameter, _
               lToolType, _
               eUnit)
         End If
     End Select
     ' Boxes are configured before stacking, because configuration can change their visibility and
     ' height, and PositionBoxTop reads both.
     Call ConfigureGroupBoxes()
     ' m_Boxes.Count is the element count, one more than the upper bound given to ReDim.
     Call PositionBoxTop(m_Boxes, 0, m_Boxes.Count, m_Appearance.TopSpace2)
     Call ComputeTabFormHeight()

   End Sub

   Private Sub ConfigureGroupBoxes()
     Dim i As Integer
     ' Walks every slot from 0 to the upper bound of m_Boxes.
     For i = 0 To UBound(m_Boxes, 1)
       Call ConfigureGroupBox(m_Boxes(i))
     Next
   End Sub

   ''' <summary>
   ''' Only the four box names listed here get extra setup; any other box passes through unchanged.
   ''' </summary>
   Private Sub ConfigureGroupBox(ByRef aBox As GroupBox)

     Select Case aBox.Name
       Case "boxMillPocket_7"
         Call ConfigureStategyBox()
       Case "boxIslandFeatures"
         Call ConfigureIslandBox()
       Case "boxWorkSetup"
         Call ConfigureWorkSetupBox()
       Case "boxPolarInterpolation"
         Call ConfigurePolarInterpolationBox()

     End Select

   End Sub
   ''' <summary>
   ''' This routine has no body, so the call at the end of ConfigureTabPages changes nothing.
   ''' </summary>
   Private Sub ComputeTabFormHeight()

   End Sub
   Private Sub ConfigureIslandBox()

     ' Island box visibility follows m_ShowIslandBox on every tab switch that includes it.
     boxIslandFeatures.Visible = m_ShowIslandBox

   End Sub
   Private Sub ConfigureWorkSetupBox()
     boxWorkSetup.Visible = m_ShowWorkSetupBox
   End Sub
   Private Sub ConfigurePolarInterpolationBox()
     ' Visibility follows the work-setup flag, the same flag that decides whether
     ' ConfigureTabPages puts this box in the list.
     boxPolarInterpolation.Visible = m_ShowWorkSetupBox
   End Sub
   Private Sub ConfigureStategyBox()
     ' Set up some spacing variables
     Dim iTopSpace As Integer = m_Appearance.TopSpace2
     ' Rows start one header height plus a gap below the box top, under btnMillPocket_10.
     Dim iTop As Integer = System.Convert.ToInt32(btnMillPocket_10.Height) + iTopSpace

     ' Side Mill options

     SideMillOnly.Top = iTop
     lblMillPocket_14.Top = iTop
     ' Each step adds a control's height plus the gap; some steps use the height of a button from
     ' another box.
     iTop = iTop + System.Convert.ToInt32(btnMillPocket_4.Height) + iTopSpace
     ' Optional rows are placed and add to iTop only when visible, so hidden rows leave no empty
     ' gap.
     If OverrideMaxSlotDepth.Visible Then
       OverrideMaxSlotDepth.Top = iTop
       lblMillPocket_29.Top = iTop
       iTop = iTop + System.Convert.ToInt32(btnMillPocket_16.Height) + iTopSpace
     End If
     If Slot_Depth_of_Cut.Visible Then
       Slot_Depth_of_Cut.Top = iTop
       lblMillPocket_17.Top = iTop
       iTop = iTop + System.Convert.ToInt32(Slot_Depth_of_Cut.Height) + iTopSpace
     End If
     If OverrideSlotFeedrate.Visible Then
       OverrideSlotFeedrate.Top = iTop
       lblMillPocket_30.Top = iTop
       iTop = iTop + System.Convert.ToInt32(btnMillPocket_17.Height) + iTopSpace
     End If
     If Slot_Feedrate_PM.Visible Then
       Slot_Feedrate_PM.Top = iTop
       Slot_Feedrate_PT.Top = iTop
       lblMillPocket_18.Top = iTop
       iTop = iTop + System.Convert.ToInt32(Slot_Feedrate_PM.Height) + iTopSpace
     End If
     SideMillStepOver_Override.Top = iTop
     lblMillPocket_15.Top = iTop
     iTop = iTop + System.Convert.ToInt32(SideMillStepOver_Override.Height) + iTopSpace
     If Side_mill_Stepover.Visible Then
       Side_mill_Stepover.Top = iTop
       Side_mill_Stepover_PCT.Top = iTop
       lblMillPocket_16.Top = iTop
       Label1.Top = iTop
       iTop = iTop + System.Convert.ToInt32(Side_mill_Stepover.Height) + iTopSpace
     End If

     Override_Ramp.Top = iTop
     lblMillPocket_19.Top = iTop
     iTop = iTop + System.Convert.ToInt32(Override_Ramp.Height) + iTopSpace
     If Ramp_Spindle_Speed_SPM.Visible Then
       Ramp_Spindle_Speed_SPM.Top = iTop
       Ramp_Spindle_Speed_RPM.Top = iTop
       lblMillPocket_31.Top = iTop
       iTop = iTop + System.Convert.ToInt32(Ramp_Spindle_Speed_SPM.Height) + iTopSpace
     End If
     If Dwell_After_Plunge.Visible Then
       Dwell_After_Plunge.Top = iTop
       lblMillPocket_32.Top = iTop
       iTop = iTop + System.Convert.ToInt32(Dwell_After_Plunge.Height) + iTopSpace
     End If

     ' In the collapsed state the height shrinks back to the header plus one gap, even though the
     ' rows were already positioned.
     If btnMillPocket_10.Tag = "Collapsed" Then
       iTop = btnMillPocket_10.Height + iTopSpace
     End If
     ' iTop now holds the bottom of the last placed row plus a gap, which becomes the box height.
     boxMillPocket_7.Height = iTop

   End Sub

   Private Sub tboxOverrideMaxSlotDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxOverrideMaxSlotDepth.Click
     ' Clicking the overlaid text box opens the real combo's list and restores the arrow cursor.
     OverrideMaxSlotDepth.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub tboxOverrideSlotFeedrate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxOverrideSlotFeedrate.Click
     OverrideSlotFeedrate.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub tboxSideMillStepOver_Override_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxSideMillStepOver_Override.Click
     SideMillStepOver_Override.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub tboxOverride_Ramp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxOverride_Ramp.Click
     Override_Ramp.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub tboxReadTaperFromFeature_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tboxReadTaperFromFeature.Click
     cbxReadTaperFromFeature.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub
   Private Sub Update_ReadTaperFromFeature(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles cbxReadTaperFromFeature.TextChanged, _
                 cbxReadTaperFromFeature.VisibleChanged, _
                 cbxReadTaperFromFeature.LocationChanged, _
                 cbxReadTaperFromFeature.SizeChanged, _
                 cbxReadTaperFromFeature.BackColorChanged

     ' Any change to the combo's text, visibility, position, size or colour is mirrored into its
     ' overlaid text box.
     UpdateComboText(tboxReadTaperFromFeature, cbxReadTaperFromFeature)

   End Sub
   Private Sub cbxReadTaperFromFeature_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxReadTaperFromFeature.SelectedIndexChanged
     ' The user-set colour marks the value as chosen by the user.
     cbxReadTaperFromFeature.BackColor = Technology_User
     Cursor = Cursors.Default
     ' The following code automatically reads those parameters and writes them.
     If cbxReadTaperFromFeature.SelectedItem = "Yes" Then
       Outer_Wall_Taper_Angle.Text = FormatDouble(m_FeatureDraft)
     End If
   End Sub

   Private Sub tboxUseFeedAndSpeed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxUseFeedAndSpeed.KeyDown
     ' Escape handling for the combo runs before the general key processing.
     Call OverrideTextBoxEscapeKey(e, UseFeedAndSpeed)
     Call ProcessKeyDown(tboxUseFeedAndSpeed, e, Technology_User)
   End Sub

   Private Sub tboxUseFeedAndSpeed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxUseFeedAndSpeed.Click
     UseFeedAndSpeed.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub tboxReadTaperFromFeature_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxReadTaperFromFeature.KeyDown
     Call OverrideTextBoxEscapeKey(e, cbxReadTaperFromFeature)
     Call ProcessKeyDown(tboxReadTaperFromFeature, e, Technology_User)
   End Sub

   Private Sub tboxFeedUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxFeedUnit.KeyDown
     Call OverrideTextBoxEscapeKey(e, FeedUnit)
     Call ProcessKeyDown(tboxFeedUnit, e, Technology_User)
   End Sub

   Private Sub tboxFeedUnit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxFeedUnit.Click
     FeedUnit.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

   Private Sub FeedUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedUnit.SelectedIndexChanged
     ' A new unit selection is marked with the user-set colour, and the cursor is reset.
     FeedUnit.BackColor = Technology_User
     Cursor = Cursors.Default
   End Sub

   Private Sub FeedUnit_Update(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles FeedUnit.TextChanged, _
                 FeedUnit.VisibleChanged, _
                 FeedUnit.LocationChanged, _
                 FeedUnit.SizeChanged, _
                 FeedUnit.BackColorChanged

     UpdateComboText(tboxFeedUnit, FeedUnit)

   End Sub

   Private Sub tboxWorkType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxWorkType.KeyDown
     Call ProcessKeyDown(tboxWorkType, e, Technology_User)
   End Sub

   Private Sub WorkType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WorkType.SelectedIndexChanged
     WorkType.BackColor = Technology_User
     Cursor = Cursors.Default
   End Sub

   Private Sub WorkType_Update(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles WorkType.TextChanged, _
                 WorkType.VisibleChanged, _
                 WorkType.LocationChanged, _
                 WorkType.SizeChanged, _
                 WorkType.BackColorChanged
     ' Keeps tboxWorkType's text in step with the WorkType combo.
     UpdateComboText(tboxWorkType, WorkType)
   End Sub

   ' Selected cylindrical Work Piece shape
   Private Sub tboxCylindricalInterpolation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxCylindricalInterpolation.Click, CylindricalInterpolation.Click
     ' The message is shown first, and the list is then still opened.
     MsgBox(" Cylindrical Interpolation is currently not available ", MsgBoxStyle.OkOnly, " RenroRa")
     CylindricalInterpolation.DroppedDown = True
     Cursor = Cursors.Arrow
   End Sub

End Class
