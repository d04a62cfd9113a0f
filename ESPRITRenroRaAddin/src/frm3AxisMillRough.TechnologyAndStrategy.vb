' Holds the 3-axis rough-milling form's logic for turning its fields into an Esprit operation and
' for laying out its collapsible boxes. ConvertUserParametersToRenrora copies and derives values
' from the form into the shared m_VMUParameters store. CreateEspritProcess then reads from that
' store, so the conversion must run first. It builds a new operation, fills its technology through
' FillInTechnologyParameters and ConvertRenroraRecords, and replaces any edited operation in
' place. The remaining handlers show or hide dependent fields, and a timer animates boxes that
' expand or collapse and slide the boxes below them.
Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

#Region "Create-Recreate RenroRa Operation"
    ''' <summary>
    ''' Builds a new operation from the values in m_VMUParameters and the RenroRa output file. When
    ''' AnOperation is given, the new operation takes that operation's ID and list position. The
    ''' return value starts at -666 and is replaced by the new operation's ID once that ID is set.
    ''' </summary>
    Private Function CreateEspritProcess(ByRef AnOperation As Esprit.Operation, ByRef Geometry As Esprit.SelectionSet, ByVal aPlane As Esprit.Plane, ByVal JobID As Integer, ByRef OutputFile As String) As Integer
        CreateEspritProcess = -666

        Dim LocalOperation As Esprit.Operation
        LocalOperation = AnOperation
        Dim c_GeometryList() As String
        Dim Index As Integer
        ToolStripStatusLabel2.Text = "Create Esprit technology"
        Dim Depth, StepOver, Feedrate As Double
        Dim Name As String = ""
        Dim Speed As Integer
        Dim ToolName As String = ""
        ' Name, tool, dwell and speed come from m_VMUParameters, not from the form, so they
        ' reflect the last ConvertUserParametersToRenrora call.
        m_VMUParameters.getParameter(VMU_Parameter.Name, Name)
        m_VMUParameters.getParameter(VMU_Parameter.Tool_Name, ToolName)
        ' The value passed on as Depth is read from the Dwell_After_Plunge entry.
        m_VMUParameters.getParameter(VMU_Parameter.Dwell_After_Plunge, Depth)
        m_VMUParameters.getParameter(VMU_Parameter.Spindle_Speed, Speed)
        Dim AnOperationIndex As Integer
        Dim OperationID As Integer = -666
        AnOperationIndex = -666
        ' In edit mode, the old operation's position and ID are kept so the replacement can take
        ' its place. The local reference is then cleared, so the Else branch below runs in both
        ' the new and the edit case, and a fresh operation is built each time.
        If IsNothing(LocalOperation) = False Then
            AnOperationIndex = GetOperationIndex(m_Document, LocalOperation)
            OperationID = GetOperationID(LocalOperation)
            LocalOperation = Nothing
        End If
        If IsNothing(LocalOperation) = False Then
            LocalOperation.Name = Name
        Else
            Dim FeatureSet As Esprit.FeatureSet = Nothing
            ' The rebuild flags are set explicitly so the new operation starts rebuildable and not
            ' suppressed.
            LocalOperation = CreateEmptyOperation(Geometry, m_Document, ToolName, Name, Get3xParentType(m_TechType), FeatureSet)
            With LocalOperation
                .NeedsRebuild = False
                .NeedsPartialRebuild = False
                .Rebuildable = True
                .SuppressRebuildOnModify = False
                .Suppress = False
            End With

        End If
        ' For a new operation OperationID is still -666 here; in edit mode the replacement
        ' inherits the old ID, so anything keyed on the ID still finds it.
        SetOperationID(LocalOperation, OperationID)
        CreateEspritProcess = GetOperationID(LocalOperation)

        ' The rebuild flag follows the document's current batch mode.
        SetOperationRebuildFlag(LocalOperation, m_Document.Operations.BatchMode)

#Region "Fill out Esprit Technology"
        ' This has to happen before CreateEspritProcess on ConvertRenroraRecords below, which
        ' receives the operation with its tool, feeds and speeds already set.
        FillInTechnologyParameters(LocalOperation, ToolName, Name)
#End Region

        ' -666 is passed as the block height reference, together with fresh, unset tool-axis
        ' vector and point objects.
        Dim ref_Block_Height As Double = System.Convert.ToDouble(-666)
        ' Convert.ToBoolean(1) is True, so coordinates are passed as absolute, which matches the
        ' "Absolute" string beside it.
        Dim Absolute As System.Boolean = System.Convert.ToBoolean(1)
        Dim localNegativeToolAxisVector As EspritGeometry.ComVector
        localNegativeToolAxisVector = New EspritGeometry.ComVector

        Dim localPointOnToolAxis As EspritGeometry.ComPoint
        localPointOnToolAxis = New EspritGeometry.ComPoint
        Dim aRenrora As ConvertRenroraRecords
        aRenrora = New ConvertRenroraRecords
        ' Reads the RenroRa output file and writes its toolpath into the operation on aPlane. It
        ' uses the tool chosen on the form together with the speed and dwell read above.
        aRenrora.CreateEspritTechnology(OutputFile, LocalOperation, aPlane, Me.ToolName.Text, _
                        Speed, Depth, "Absolute", Absolute, ref_Block_Height, localNegativeToolAxisVector, localPointOnToolAxis)


#Region "Delete and re-order operations"
        'You are editing, need to delete old op.
        If AnOperationIndex > 0 Then
            ' Reorder takes an array, so the single new operation is wrapped in a one-element
            ' array.
            Dim aDummyOperationList(0) As Esprit.Operation
            aDummyOperationList(0) = LocalOperation
            ' The old operation is removed first, and the new one is then moved to the freed index
            ' so it keeps its place in the operation list. This runs only when the old index is
            ' greater than zero.
            m_Document.Operations.Remove(AnOperationIndex)
            m_Document.Operations.Reorder(aDummyOperationList, AnOperationIndex, True)

            ' In edit mode, the replacement becomes the only selected item and the view is
            ' refreshed, so the user sees the rebuilt operation.
            If Utilities_General.m_EditMode = True Then
                m_Document.Group.Clear()
                m_Document.Group.Add(LocalOperation)
                m_Document.Refresh()

            End If
        End If

#End Region

        ' The form state is stored on the operation, so a later edit can reload it. It is also
        ' written to the per-technology defaults file, with "#" as the separator argument.
        Call SaveFormToTechnology(m_FormControls, LocalOperation)
        SaveFormToFile(m_FormControls, TechToString(m_TechType, 3), PreviousFile, "#")

    End Function

#Region "Equipment Parameters and Parameters"


#Region "Equipment - NC, Tool, Spindle, Head, Turret & Parameters"
    Private Sub FillInTechnologyParameters(ByRef Operation As Esprit.Operation, ByVal ToolID As String, ByVal OperationName As String)
        Dim aTech As EspritTechnology.Technology
        aTech = Operation.Technology
        Dim aTechlatheMill3Drough As EspritTechnology.TechLatheMill3DRough
        Dim aTechMill3DRough As EspritTechnology.TechMill3DRough
        Dim i As Integer
        Dim aParameter As EspritTechnology.Parameter
        ' The two cases set the same fields through different interfaces. The lathe-mill case also
        ' resolves spindle, head and turret IDs.
        Select Case aTech.TechnologyType
            Case EspritConstants.espTechnologyType.espTechMill3DRough
                aTechMill3DRough = aTech

                aTechMill3DRough.Comment = GeneralComment.Text
                aTechMill3DRough.ToolID = ToolID
                aTechMill3DRough.OperationName = OperationName

                aTechMill3DRough.TypeOfCut = Toolpath_CCW.Text

                ' The knowledge base is turned off, so the feeds and speeds written next are used
                ' as given.
                aTechMill3DRough.UseFeedSpeedKB = False
                aTechMill3DRough.XYFeedratePM = System.Convert.ToDouble(Feedrate_PM.Text)
                aTechMill3DRough.XYFeedratePT = System.Convert.ToDouble(Feedrate_PT.Text)
                aTechMill3DRough.ZFeedratePM = System.Convert.ToDouble(Ramp_Feedrate_PM.Text)
                aTechMill3DRough.ZFeedratePT = System.Convert.ToDouble(Ramp_Feedrate_PT.Text)
                ' RPM comes from m_VMUParameters, not from the form, so
                ' ConvertUserParametersToRenrora must run first.
                m_VMUParameters.getParameter(VMU_Parameter.Spindle_Speed, aTechMill3DRough.SpindleSpeedRPM)
                aTechMill3DRough.SpindleSpeedSPM = System.Convert.ToInt32(Spindle_Speed_SPM.Text)

                ' Technology parameters are indexed from 1 to Count. Every one is hidden, so the
                ' Esprit technology page does not show values that this form controls.
                For i = 1 To aTech.Count
                    aParameter = aTech.Item(i)
                    aParameter.Hidden = True
                Next

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough
                aTechlatheMill3Drough = aTech

                aTechlatheMill3Drough.Comment = GeneralComment.Text
                aTechlatheMill3Drough.ToolID = ToolID
                aTechlatheMill3Drough.OperationName = OperationName

                aTechlatheMill3Drough.TypeOfCut = Toolpath_CCW.Text

                aTechlatheMill3Drough.UseFeedSpeedKB = False
                aTechlatheMill3Drough.XYFeedratePM = System.Convert.ToDouble(Feedrate_PM.Text)
                aTechlatheMill3Drough.XYFeedratePT = System.Convert.ToDouble(Feedrate_PT.Text)
                aTechlatheMill3Drough.ZFeedratePM = System.Convert.ToDouble(Ramp_Feedrate_PM.Text)
                aTechlatheMill3Drough.ZFeedratePT = System.Convert.ToDouble(Ramp_Feedrate_PT.Text)

                ' Resolves spindle, head and turret IDs from the tool name and the spindle and
                ' head text boxes, writing them straight into the technology's properties.
                GetSpindleHeadTurretID(m_Document, _
                                              ToolName.Text, _
                                              tboxSpindleName.Text, _
                                              tboxHeadID.Text, _
                                              aTechlatheMill3Drough.SpindleID, aTechlatheMill3Drough.HeadID, aTechlatheMill3Drough.TurretID)

                ' As in the mill case, RPM comes from m_VMUParameters, so the conversion must run
                ' before this.
                m_VMUParameters.getParameter(VMU_Parameter.Spindle_Speed, aTechlatheMill3Drough.SpindleSpeedRPM)
                aTechlatheMill3Drough.SpindleSpeedSPM = System.Convert.ToInt32(Spindle_Speed_SPM.Text)

                For i = 1 To aTech.Count
                    aParameter = aTech.Item(i)
                    aParameter.Hidden = True
                Next
        End Select
    End Sub
#End Region


#End Region
#End Region

#Region "Save / Get form information"


#End Region

#Region "Convert User parameters to Renrora's parameters: Depth of cut, # stepovers, etc."
    ''' <summary>
    ''' Fills m_VMUParameters from the form and the tool's data, deriving the values that depend on
    ''' the tool diameter or on option combinations. Returns False, and writes nothing, when the
    ''' tool parameters cannot be read. Otherwise it returns True. Steps that read a value back from
    ''' m_VMUParameters depend on the earlier setParameter calls in this function.
    ''' </summary>
    Private Function ConvertUserParametersToRenrora() As Boolean
        ConvertUserParametersToRenrora = False
        Dim ToolDiameter As Double
        Dim Angle, IncrDepthOfCut, DepthOfCut, FinalStep, Feedrate As Double
        Dim ToolStepOver As Double
        Dim SpindleSpeed As Integer
        Dim CCW As EspritConstants.espSpindleDirection
        Dim anError As String
        anError = "-666"
        ' Supplies the tool diameter, the Angle value, the spindle direction CCW and the spindle
        ' speed. The diameter drives the smoothing and slot values, and CCW drives the cut
        ' direction.
        If Utilities_General.MillToolParameters(m_Document, ToolName.Text, ToolDiameter, Angle, SpindleSpeed, CCW, anError) = False Then
            MsgBox("...CANNOT get tool parameters????? ", , " RenroRa")
        Else
            Dim anInteger As ParameterType = ParameterType.anInteger
            Dim aDouble As ParameterType = ParameterType.aDouble
            Dim aString As ParameterType = ParameterType.aString
            Dim Value As Double

            'Tool
            m_VMUParameters.setParameter(VMU_Parameter.Cut_Tolerance, aDouble, Accuracy_Tolerance.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Name, OperationName.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Tool_Name, ToolName.Text)
            ' The tool number is always written as 0. The Angle value returned by
            ' MillToolParameters is stored as the corner radius.
            m_VMUParameters.setParameter(VMU_Parameter.Tool_Number, 0)
            m_VMUParameters.setParameter(VMU_Parameter.Tool_Diameter, ToolDiameter)
            m_VMUParameters.setParameter(VMU_Parameter.Tool_Corner_Radius, Angle)

            'Movement
            m_VMUParameters.setParameter(VMU_Parameter.Spindle_Speed, anInteger, Spindle_Speed_RPM.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Feedrate, aDouble, Feedrate_PM.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Ramp_Feedrate, aDouble, Ramp_Feedrate_PM.Text)

            'Heights
            m_VMUParameters.setParameter(VMU_Parameter.Rapid_Plane_Z, aDouble, Rapid_Plane_Z.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Plunge_Clearance, aDouble, Plunge_Clearance.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Check_Clearance, aDouble, CheckClearance.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Depth_Of_Cut, aDouble, Depth_Of_Cut.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Reposition_Clearance, aDouble, Reposition_Clearance.Text)

            'Finishing
            m_VMUParameters.setParameter(VMU_Parameter.Stepover, aDouble, Stepover.Text)
            ' The form gives the smoothing radius as a percentage of the tool diameter. For
            ' example, 50 with a 10 mm tool gives 50 / 100 * 10 = 5 mm.
            m_VMUParameters.setParameter(VMU_Parameter.Smoothing_Radius, aDouble, CStr(System.Convert.ToDouble(Smoothing_Radius.Text) / 100 * ToolDiameter))

            'Esoteric
            m_VMUParameters.setParameter(VMU_Parameter.High_Feedrate, aDouble, High_Feedrate_PM.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Ramp_Angle, aDouble, Ramp_Angle.Text)
            m_VMUParameters.setParameter(VMU_Parameter.StockToLeave, aDouble, StockToLeave.Text)

            'DO NOT fill out-must be computed
            m_VMUParameters.setParameter(VMU_Parameter.Final_Step_Height, aDouble, Depth_Of_Cut.Text)
            ' Both values here repeat the Depth_Of_Cut text. Final_Step_Height is overwritten near
            ' the end of this function, from cbxFinalStepHeight.
            m_VMUParameters.setParameter(VMU_Parameter.Depth_Of_Cut, aDouble, Depth_Of_Cut.Text)

            'Toolpath Boundary
            m_VMUParameters.setParameter(VMU_Parameter.Top_Material_Z, aDouble, Top_Z_Limit.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Bottom_Material_Z, aDouble, Bottom_Z_Limit.Text)

            'Strategy
            If cbxToolPathBoundary.Text = "Cavity Only" Then
                ' Any boundary choice other than "Cavity Only" writes 0.
                m_VMUParameters.setParameter(VMU_Parameter.Cavity_Milling_Only, anInteger, CStr(1))
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Cavity_Milling_Only, anInteger, CStr(0))
            End If
            ' The three depth modes map to 0, 1 and 2. Any text other than the first two,
            ' including empty text, falls through to 2.
            If Incr_Depth_of_Cut.Text = "Constant" Then
                m_VMUParameters.setParameter(VMU_Parameter.Hit_Flats, 0)
            ElseIf Incr_Depth_of_Cut.Text = "Before Next Depth of Cut" Then
                m_VMUParameters.setParameter(VMU_Parameter.Hit_Flats, 1)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Hit_Flats, 2)
            End If
            ' The flag combines the cut style with the tool's spindle direction. Climb with a
            ' left-hand spindle, or Conventional with a right-hand spindle, gives 1. Every other
            ' pairing gives 0, including text that is neither choice.
            If (Toolpath_CCW.Text = "Climb" And CCW = EspritConstants.espSpindleDirection.espLeft) Or _
                    (Toolpath_CCW.Text = "Conventional" And CCW = EspritConstants.espSpindleDirection.espRight) Then
                m_VMUParameters.setParameter(VMU_Parameter.Toolpath_CCW, 1)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Toolpath_CCW, 0)
            End If

            ' "Region" sets Depth_First to 1; any other priority sets 0.
            If Machining_Priority.Text = "Region" Then
                m_VMUParameters.setParameter(VMU_Parameter.Depth_First, 1)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Depth_First, 0)
            End If

            ' Helix maps to 0, and every other plunge choice maps to 1.
            If Plunge_Type.Text = "Helix" Then
                m_VMUParameters.setParameter(VMU_Parameter.Plunge_Type, 0)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Plunge_Type, 1)
            End If
            ' Side milling only disables slotting, so both slot values are 0. Otherwise the slot
            ' values start at 0 and are replaced by user overrides and by computed values.
            If (SideMillOnly.Text = "Yes") Then
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.0)
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, 0.0)
            Else
                Dim SlotDepthOfCut, SlotFeedrate As Double
                Dim UserFeedrate As Boolean
                SlotDepthOfCut = 0.0
                SlotFeedrate = 0.0
                UserFeedrate = False
                ' These reads depend on the Stepover, Depth_Of_Cut and Feedrate writes earlier in
                ' this function.
                m_VMUParameters.getParameter(VMU_Parameter.Stepover, ToolStepOver)
                m_VMUParameters.getParameter(VMU_Parameter.Depth_Of_Cut, DepthOfCut)
                m_VMUParameters.getParameter(VMU_Parameter.Feedrate, Feedrate)
                'Initialize
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, aDouble, "0.0")
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, aDouble, "0.0")
                ' With both overrides set to No, UserFeedrate stays False, and both slot values
                ' remain at the 0.0 written just above.
                If OverrideMaxSlotDepth.Text = "Yes" Then
                    UserFeedrate = True
                    m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, aDouble, Slot_Depth_of_Cut.Text)
                    SlotDepthOfCut = Utilities_Form.ForceToDouble(Slot_Depth_of_Cut.Text)
                End If
                If OverrideSlotFeedrate.Text = "Yes" Then
                    UserFeedrate = True
                    m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, aDouble, Slot_Feedrate_PM.Text)
                    SlotFeedrate = Utilities_Form.ForceToDouble(Slot_Feedrate_PM.Text)
                End If

                If UserFeedrate Then
                    ' The overridden values pass through unchanged, and the other one is computed from
                    ' them.
                    ' This reads Stepover, Depth_Of_Cut and Feedrate back from m_VMUParameters, so
                    ' those must already have been set earlier in this function.
                    Utilities_Math.ComputeSlotParameters(ToolDiameter, ToolStepOver, DepthOfCut, Feedrate, SlotDepthOfCut, SlotFeedrate)
                    ' The results of ComputeSlotParameters replace the raw override text written
                    ' above.
                    m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, aDouble, CStr(SlotDepthOfCut))
                    m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, aDouble, CStr(SlotFeedrate))
                End If

            End If



            ' Unless overridden, the side-mill stepover equals the general stepover.
            If SideMillStepOver_Override.Text = "No" Then
                m_VMUParameters.setParameter(VMU_Parameter.Side_mill_Stepover, aDouble, Stepover.Text)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Side_mill_Stepover, aDouble, Side_mill_Stepover.Text)
            End If

            'Override Ramp RPM SPM
            If Override_Ramp.Text = "No" Then
                ' Without a ramp override, the ramp runs at the main spindle speed with no dwell.
                ' CreateEspritProcess later reads this dwell value.
                m_VMUParameters.setParameter(VMU_Parameter.Ramp_Spindle_Speed, anInteger, Spindle_Speed_RPM.Text)
                m_VMUParameters.setParameter(VMU_Parameter.Dwell_After_Plunge, aDouble, CStr(0.0))
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Ramp_Spindle_Speed, anInteger, Ramp_Spindle_Speed_RPM.Text)
                m_VMUParameters.setParameter(VMU_Parameter.Dwell_After_Plunge, aDouble, Dwell_After_Plunge.Text)

            End If
            ' "No" makes the final step height equal the depth of cut already stored. Any other
            ' choice takes the explicit FinalStepHeight text.
            If cbxFinalStepHeight.Text = "No" Then
                Dim aHeight As Double
                m_VMUParameters.getParameter(VMU_Parameter.Depth_Of_Cut, aHeight)
                m_VMUParameters.setParameter(VMU_Parameter.Final_Step_Height, aHeight)
            Else
                m_VMUParameters.setParameter(VMU_Parameter.Final_Step_Height, aDouble, FinalStepHeight.Text)
            End If


            ConvertUserParametersToRenrora = True
        End If
    End Function
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Shows the side-mill stepover fields only when the override is not "No". It then refreshes
    ''' the tab layout, marks the combo as user-set by colour, and moves focus on.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SideMillStepOver_Override.SelectedIndexChanged
        If SideMillStepOver_Override.SelectedItem = "No" Then
            lblMillPocket_16.Visible = False
            Side_mill_Stepover.Visible = False
            Side_mill_Stepover_PCT.Visible = False
            Label1.Visible = False
        Else
            lblMillPocket_16.Visible = True
            Side_mill_Stepover.Visible = True
            Side_mill_Stepover_PCT.Visible = True
            Label1.Visible = True
        End If
        ConfigureTabPages()
        SideMillStepOver_Override.BackColor = Technology_User
        AdvanceFocus(tboxSideMillStepOver_Override, m_FormControls)
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Sizes the depths group box from the heights of its visible rows, then places AccuracyBox
    ''' below it. Example with a 23 px button, 20 px rows, TopSpace2 = 5, TopSpace = 10 and the
    ''' final-step row hidden: 28, 53, 78, 103, then 103 - 5 + 10 = 108.
    ''' </summary>
    Private Sub ComputeDepthsBox()
        Dim topSpace As Integer
        topSpace = m_Appearance.TopSpace2
        Dim groupBoxHeight As Integer
        ' When collapsed, the box is only the button height plus one gap.
        groupBoxHeight = System.Convert.ToInt32(btnMillPocket_13.Height) + topSpace

        ' Only the expanded height is saved into boxMillPocket_10_size. A collapsed box keeps the
        ' last expanded value there for the next expansion.
        If btnMillPocket_13.Tag <> "Collapsed" Then
            groupBoxHeight = groupBoxHeight + System.Convert.ToInt32(Depth_Of_Cut.Height) + topSpace
            groupBoxHeight = groupBoxHeight + System.Convert.ToInt32(Incr_Depth_of_Cut.Height) + topSpace
            groupBoxHeight = (groupBoxHeight + System.Convert.ToInt32(cbxFinalStepHeight.Height) + topSpace)

            If cbxFinalStepHeight.Text = "Yes" Then
                groupBoxHeight = groupBoxHeight + System.Convert.ToInt32(FinalStepHeight.Height) + topSpace
            End If
            ' The last row's small gap is swapped for the larger bottom margin TopSpace.
            groupBoxHeight = groupBoxHeight - topSpace + m_Appearance.TopSpace
            boxMillPocket_10_size.Text = System.Convert.ToString(groupBoxHeight)
        End If
        ' AccuracyBox is moved to follow the new height, so the two boxes never overlap.
        boxMillPocket_10.Height = groupBoxHeight
        AccuracyBox.Top = boxMillPocket_10.Top + boxMillPocket_10.Height + topSpace
    End Sub
    Private Sub ComputeStrategyBox()

    End Sub
    Private Sub ComputeToolPathBoundaryBox()

    End Sub
    ''' <summary>
    ''' The slot depth row stays visible in both cases; "No" only greys it out and disables input.
    ''' </summary>
    Private Sub cbxMillPocket_16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverrideMaxSlotDepth.SelectedIndexChanged
        lblMillPocket_17.Visible = True
        Slot_Depth_of_Cut.Visible = True

        If OverrideMaxSlotDepth.SelectedItem = "No" Then
            lblMillPocket_17.ForeColor = Color.Gray
            Slot_Depth_of_Cut.Enabled = False
        Else
            lblMillPocket_17.ForeColor = Color.Black
            Slot_Depth_of_Cut.Enabled = True
        End If
        ConfigureTabPages()
        OverrideMaxSlotDepth.BackColor = Technology_User
        AdvanceFocus(tboxOverrideMaxSlotDepth, m_FormControls)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Greys out and disables the slot feedrate inputs when the override is "No". Unlike the
    ''' sibling handlers, this one does not call ConfigureTabPages.
    ''' </summary>
    Private Sub OverrideSlotFeedrate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverrideSlotFeedrate.SelectedIndexChanged
        lblMillPocket_18.Visible = True
        Slot_Depth_of_Cut.Visible = True

        If OverrideSlotFeedrate.SelectedItem = "No" Then
            lblMillPocket_18.ForeColor = Color.Gray
            Slot_Feedrate_PM.Enabled = False
            Slot_Feedrate_PT.Enabled = False
        Else
            lblMillPocket_18.ForeColor = Color.Black
            Slot_Feedrate_PM.Enabled = True
            Slot_Feedrate_PT.Enabled = True
        End If

        OverrideSlotFeedrate.BackColor = Technology_User
        AdvanceFocus(tboxOverrideSlotFeedrate, m_FormControls)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the explicit final step height field only when the choice is not "No". This matches
    ''' how ConvertUserParametersToRenrora picks the value.
    ''' </summary>
    Private Sub cbxFinalStepHeight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxFinalStepHeight.SelectedIndexChanged
        If cbxFinalStepHeight.SelectedItem = "No" Then
            Label8.Visible = False
            FinalStepHeight.Visible = False
        Else
            Label8.Visible = True
            FinalStepHeight.Visible = True
        End If
        ConfigureTabPages()
        cbxFinalStepHeight.BackColor = Technology_User
        ' Focus goes to FinalStepHeight, and then AdvanceFocus runs on tboxFinalStepHeight with
        ' the form's control list.
        FinalStepHeight.Focus()
        AdvanceFocus(tboxFinalStepHeight, m_FormControls)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Relabels the shared plunge-override fields to match the plunge type. Only the captions
    ''' change; the same controls feed the same parameters.
    ''' </summary>
    Private Sub cbxMillPocket_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plunge_Type.SelectedIndexChanged
        If Plunge_Type.SelectedItem = "Ramp" Then
            lblMillPocket_19.Text = "Override Ramp RPM, SPM"
            lblMillPocket_21.Text = "Ramp Angle"
            lblMillPocket_31.Text = "Ramp RPM SPM"
            lblMillPocket_32.Text = "Dwell Time after Ramp"

        Else
            lblMillPocket_19.Text = "Override Helix RPM, SPM"
            lblMillPocket_21.Text = "Helix Angle"
            lblMillPocket_31.Text = "Helix RPM SPM"
            lblMillPocket_32.Text = "Dwell Time after Helix"
        End If
        Plunge_Type.BackColor = Technology_User
        Ramp_Angle.Focus()
    End Sub

    Private Sub lblMillPocket_31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMillPocket_31.Click
    End Sub

    ''' <summary>
    ''' Shows or hides the ramp speed and dwell inputs. ConvertUserParametersToRenrora ignores them
    ''' when the choice is "No".
    ''' </summary>
    Private Sub cbxMillPocket_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Override_Ramp.SelectedIndexChanged
        If Override_Ramp.SelectedItem = "No" Then
            lblMillPocket_31.Visible = False
            lblMillPocket_32.Visible = False
            Ramp_Spindle_Speed_RPM.Visible = False
            Ramp_Spindle_Speed_SPM.Visible = False
            Dwell_After_Plunge.Visible = False
        Else
            lblMillPocket_31.Visible = True
            lblMillPocket_32.Visible = True
            Ramp_Spindle_Speed_RPM.Visible = True
            Ramp_Spindle_Speed_SPM.Visible = True
            Dwell_After_Plunge.Visible = True
        End If
        ConfigureTabPages()
        Override_Ramp.BackColor = Technology_User
        AdvanceFocus(tboxOverride_Ramp, m_FormControls)
        Cursor = Cursors.Default
    End Sub

#Region "Progress Bar Timer"
    ''' <summary>
    ''' Each tick advances the bar by one and wraps it to zero at the maximum, giving a looping busy
    ''' indicator.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ProgressBar1.Increment(1)
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            ProgressBar1.Value = 0
        End If
    End Sub
#End Region

#Region "Renrora Call Failed??"

    Private Sub TimerForRenroraCall_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerForRenroraCall.Tick
    End Sub

#End Region
#Region "Expand or collapse boxes, slide to desired location"

    ''' <summary>
    ''' Animates one expand or collapse step per tick. m_Boxes(0) changes height by 40 px, and every
    ''' later box moves by the same amount so the column stays packed. On the final step the height
    ''' is snapped to its target, later boxes are restacked 5 px apart, the timer stops and the tab
    ''' pages are reconfigured.
    ''' </summary>
    Private Sub Timer1_tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim i As Integer


        Const deltaY As Integer = 40

        Const topspace As Integer = 5

        Dim ubx, k As Integer

        If m_Expand = True Then 'expand
            ' The snap test stops overshoot. For example, a box at 30 px growing to 100 px goes to
            ' 70 px, then, since 70 + 40 = 110 exceeds 100, snaps to 100 px.
            If (m_Boxes(0).Height + deltaY) > m_boxHeight Then
                m_Boxes(0).Height = m_boxHeight
                ' The restack positions each box from the one above it, so any drift from the 40
                ' px steps is cleared.
                For i = 1 To UBound(m_Boxes)
                    m_Boxes(i).Top = (m_Boxes(i - 1).Top() + m_Boxes(i - 1).Height + topspace)
                Next i
                Timer1.Enabled = False
                ConfigureTabPages()
            Else
                With m_Boxes(0)
                    m_Boxes(0).Height += deltaY
                End With
                For i = 1 To UBound(m_Boxes)
                    With m_Boxes(i)
                        k = i
                        m_Boxes(k).Top += deltaY
                    End With
                Next i
            End If
        Else 'collapse
            ' Collapsing stops at m_btnHeight, which is the button height plus 4 px, so the header
            ' button stays visible.
            If (m_Boxes(0).Height - deltaY) < m_btnHeight Then
                m_Boxes(0).Height = m_btnHeight
                For i = 1 To UBound(m_Boxes)
                    m_Boxes(i).Top = (m_Boxes(i - 1).Top() + m_Boxes(i - 1).Height + topspace)
                Next i
                Timer1.Enabled = False
                ConfigureTabPages()
            Else
                With m_Boxes(0)
                    m_Boxes(0).Height -= deltaY
                End With
                For i = 1 To UBound(m_Boxes)
                    With m_Boxes(i)
                        k = i
                        m_Boxes(k).Top -= deltaY
                    End With
                Next i
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Flips the button between Expanded and Collapsed, sets the arrow image, and starts Timer1.
    ''' The timer reads m_Expand and the box list that the click handler set up. Any Tag other than
    ''' "Expanded", including an empty one, counts as collapsed, so the first click expands.
    ''' </summary>
    Private Sub SetUpTimer(ByRef Button As Button)
        m_Button = Button
        m_btnHeight = Button.Height + 4
        If m_Button.Tag = "Expanded" Then
            m_Expand = False
            m_Button.Tag = "Collapsed"
            m_Button.Image = My.Resources.Up_Arrow
        Else
            m_Expand = True
            m_Button.Tag = "Expanded"
            m_Button.Image = My.Resources.Down_Arrow
        End If
        ' The timer is enabled here with a 1 ms interval.
        Timer1.Enabled = True
        Timer1.Interval = 1
    End Sub

    ''' <summary>
    ''' Lists the clicked box first, followed by every box below it in screen order, because
    ''' Timer1_tick resizes element 0 and slides the rest.
    ''' </summary>
    Private Sub btnMillPocket_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_1.Click

        Dim localButton As Button
        ' ReDim discards the previous list, so each click sets up only its own group.
        ReDim m_Boxes(4)
        m_Boxes(0) = boxMillPocket_1
        m_Boxes(1) = boxMillPocket_2
        m_Boxes(2) = boxWorkSetup
        m_Boxes(3) = boxMillPocket_3
        m_Boxes(4) = boxMillPocket_4
        ' The expanded target height is read from a companion size text box. Convert.ToInt32
        ' throws if that text is not numeric.
        m_boxHeight = System.Convert.ToInt32(boxMillPocket_1_size.Text)
        localButton = btnMillPocket_1
        SetUpTimer(localButton)
        ' SetUpTimer takes the button ByRef, so it is passed through a local and assigned back to
        ' the field.
        btnMillPocket_1 = localButton
    End Sub

    Private Sub btnMillPocket_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_2.Click

        Dim localButton As Button
        ReDim m_Boxes(3)
        m_Boxes(0) = boxMillPocket_2
        m_Boxes(1) = boxWorkSetup
        m_Boxes(2) = boxMillPocket_3
        m_Boxes(3) = boxMillPocket_4
        m_boxHeight = System.Convert.ToInt32(boxMillPocket_2_size.Text)
        localButton = btnMillPocket_2
        SetUpTimer(localButton)
        btnMillPocket_2 = localButton
    End Sub

    Private Sub btnWorkSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkSetup.Click

        Dim localButton As Button
        ReDim m_Boxes(2)
        m_Boxes(0) = boxWorkSetup
        m_Boxes(1) = boxMillPocket_3
        m_Boxes(2) = boxMillPocket_4
        m_boxHeight = System.Convert.ToInt32(boxWorkSetup_size.Text)
        localButton = btnWorkSetup
        SetUpTimer(localButton)
        btnWorkSetup = localButton
    End Sub
#End Region

End Class
