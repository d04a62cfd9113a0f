' Converts the 2D mill pocket form's entries into a RenroRa parameter set, and manages the form's
' collapsible group boxes and option-dependent fields. ConvertUserParametersToRenrora looks up the
' chosen tool and builds a new m_VMUParameters from the text fields. It reads some of those values
' back to derive the slot settings, so the order of its steps matters. The selection handlers
' show, hide, enable or relabel dependent fields and usually call ConfigureTabPages afterwards.
' Each group-box button fills the shared m_Boxes array and m_boxHeight, then SetUpTimer picks
' expand or collapse from the button's Tag and starts Timer1, which animates the height change and
' restacks the boxes below.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math


Imports EspritConstants
Imports EspritTechnology
Imports EspritGeometry
Imports EspritGeometryBase
Imports EspritTools
Imports Esprit
Imports Extensibility
Imports EspritCommands

Imports System.Runtime.InteropServices.Marshal
Imports EspritMenus

Imports EspritTechnology.Enum
Imports EspritTechnology.PDParamMinType


Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form


#Region "convert to RenroRa"

    ''' <summary>
    ''' Returns False only when the tool named in ToolName cannot be looked up, after telling the
    ''' user; otherwise it fills m_VMUParameters and returns True. Fields converted here with CDbl
    ''' throw an exception on non-numeric text rather than producing a False result.
    ''' </summary>
    Private Function ConvertUserParametersToRenrora(ByVal firstFeatureType As espGraphicObjectType) _
           As Boolean
        '==============================================================================================================

        Dim Success As Boolean = False

        '=====
        Dim busCategory As ParameterType = ParameterType.anInteger
        ' These type tags tell setParameter how to read the text value it is given. busCategory,
        ' declared above, is the integer tag used for spindle speeds and the previous operation
        ' ID. Calls that pass a number directly carry no tag.
        Dim dblType As ParameterType = ParameterType.aDouble
        Dim strType As ParameterType = ParameterType.aString
        Dim ToolDia As Double
        Dim tool As Integer
        Dim TipRadius As Double
        Dim tipLength As Double
        Dim spinSpeed As Double
        Dim spindleDirection As espSpindleDirection
        Dim penetrationDepth As Double
        Dim penetrationKind As espZHardMachining


        ' The lookup fills ToolDia, TipRadius, tool and spindleDirection. ToolDia feeds the
        ' smoothing radius and the slot computation, and spindleDirection decides the Toolpath_CCW
        ' flag below.
        If Not MillToolParameters(m_Document, ToolName.Text, ToolDia, TipRadius, tool, spindleDirection) Then
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Return False
        End If

        Dim angleTangencyToToolCenterline As Double
        Dim ZMaxCheckBody As Double
        Dim ZMinCheckBody As Double
        Dim checkBodyLessZGain As Double
        Dim ZDepth As Double
        Dim ZMaxRapid As Double

        ' Each call replaces any earlier parameter set with a fresh one. Rest technologies get the
        ' rest-pocket operation type and all others the plain pocket type; the rest branch at the
        ' end then adds the previous-operation values.
        m_VMUParameters = New RenroraParameters(m_Document.SystemUnit, If(IsRest(m_TechType), VMU_OperationType.RestPocket_2X, VMU_OperationType.MillPocket_2X))
        m_VMUParameters.setParameter(VMU_Parameter.Name, OperationName.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Tool_Name, ToolName.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Tool_Number, 0)
        m_VMUParameters.setParameter(VMU_Parameter.Tool_Diameter, ToolDia)
        m_VMUParameters.setParameter(VMU_Parameter.Tool_Corner_Radius, TipRadius)
        m_VMUParameters.setParameter(VMU_Parameter.Spindle_Speed, busCategory, Spindle_Speed_RPM.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Feedrate, dblType, Feedrate_PM.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Ramp_Feedrate, dblType, Ramp_Feedrate_PM.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Outer_Wall_Taper_Angle, dblType, Outer_Wall_Taper_Angle.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Rapid_Plane_Z, dblType, Rapid_Plane_Z.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Plunge_Clearance, dblType, Plunge_Clearance.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Reposition_Clearance, dblType, Reposition_Clearance.Text)

        m_VMUParameters.setParameter(VMU_Parameter.Stepover, dblType, Stepover.Text)
        ' The form holds the smoothing radius as a percent of the tool diameter; for example, 25
        ' with a 10 diameter tool sends 2.5.
        m_VMUParameters.setParameter(VMU_Parameter.Smoothing_Radius, dblType, CStr(Smoothing_Radius.Text / 100.0 * (ToolDia)))

        m_VMUParameters.setParameter(VMU_Parameter.High_Feedrate, dblType, High_Feedrate_PM.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Ramp_Angle, dblType, Ramp_Angle.Text)

        m_VMUParameters.setParameter(VMU_Parameter.XY_StockToLeave, dblType, XY_StockToLeave.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Z_StockToLeave, dblType, Z_StockToLeave.Text)

        ' Top_Material_Z and Total_Depth are entered as distances down from m_FeatureMaxZ, and
        ' they become absolute Z levels here.
        Dim topMaterialZ As Double = m_FeatureMaxZ - CDbl(Top_Material_Z.Text)

        ZDepth = m_FeatureMaxZ - CDbl(Total_Depth.Text)

        ' VMU through depth is absolute value (not from the top)

        m_VMUParameters.setParameter(VMU_Parameter.Through_Depth, dblType, Through_Depth.Text)
        m_VMUParameters.setParameter(VMU_Parameter.Depth_Of_Cut, dblType, Depth_Of_Cut.Text)

        m_VMUParameters.setParameter(VMU_Parameter.Top_Material_Z, topMaterialZ)
        ' Total_Depth is sent as the span from top material to floor. With a feature top of 10,
        ' top material 1 and total depth 5, topMaterialZ is 9, ZDepth is 5, and 4 is sent.
        m_VMUParameters.setParameter(VMU_Parameter.Total_Depth, topMaterialZ - ZDepth)

        If (m_TechType = EspritConstants.espTechnologyType.espRotaryMill) Then
            ' Cut tolerance is set here only for rotary milling; other technologies do not set it
            ' in this method.
            m_VMUParameters.setParameter(VMU_Parameter.Cut_Tolerance, dblType, RotaryMachineTolerance.Text)
        End If


        ' This is for RenroRa scaling
        If (m_TechType = EspritConstants.espTechnologyType.espCircularMill) Then
            ' CDbl throws if the working diameter field is not numeric.
            Dim CD As Double = CDbl(tboxWorkingDiameter.Text)
            ' For external; ID toolpath is offset internally
            Dim CZ As Double = CDbl(m_VMUParameters.getParameter(VMU_Parameter.Rapid_Plane_Z))
            ' The rapid plane is lowered by half the working diameter; for example, a rapid plane
            ' of 60 with a 100 diameter gives 10. This relies on Rapid_Plane_Z having been set
            ' above.
            m_VMUParameters.setParameter(VMU_Parameter.Rapid_Plane_Z, CZ - CD / 2.0)

        End If

        '   Toolpath_CCW is BOOLEAN => true for CCW
        '                           else => ClockWise
        If (Toolpath_CCW.Text = "Climb" And spindleDirection = espSpindleDirection.espCounterClockWise) Or _
      (Toolpath_CCW.Text = "Conventional" And spindleDirection = espSpindleDirection.espClockWise) Then
            ' Climb with a counter-clockwise spindle, or conventional with a clockwise spindle,
            ' sends 1. The opposite pairings, and any other text in Toolpath_CCW, send 0.
            m_VMUParameters.setParameter(VMU_Parameter.Toolpath_CCW, 1)
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Toolpath_CCW, 0)
        End If

        ' Only the exact text "Region" turns on depth-first ordering; any other choice sends 0.
        If (Machining_Priority.Text = "Region") Then
            m_VMUParameters.setParameter(VMU_Parameter.Depth_First, 1)
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Depth_First, 0)
        End If
        ' Helix maps to 0, and every other choice, including Ramp, maps to 1.
        If (Plunge_Type.Text = "Helix") Then
            m_VMUParameters.setParameter(VMU_Parameter.Plunge_Type, 0)
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Plunge_Type, 1)
        End If

        ' Side milling only zeroes both slot values, so no slot depth or slot feed is sent.
        If SideMillOnly.Text = "Yes" Then
            m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, 0.0)
            m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, 0.0)
        Else
            Dim overrideSlotSpeed As Boolean = False
            Dim slotDOC As Double = 0.0
            Dim slotFR As Double = 0.0
            Dim stepover As Double
            Dim axialDOC As Double
            Dim feedrate As Double
            ' These reads return the stepover, axial depth and feedrate set earlier in this
            ' method, so those setParameter calls must stay before this block.
            m_VMUParameters.getParameter(VMU_Parameter.Stepover, stepover)
            m_VMUParameters.getParameter(VMU_Parameter.Depth_Of_Cut, axialDOC)
            m_VMUParameters.getParameter(VMU_Parameter.Feedrate, feedrate)
            ' Both slot values start at zero and keep that value unless one of the overrides below
            ' is Yes.
            m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, dblType, "0.0")
            m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, dblType, "0.0")
            If (OverrideMaxSlotDepth.Text = "Yes") Then
                overrideSlotSpeed = True
                ' Send values of Slot_DOC and Slot_FeedRate
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, dblType, Slot_Depth_of_Cut.Text)
                slotDOC = ForceToDouble(Slot_Depth_of_Cut.Text)
            End If
            If (OverrideSlotFeedrate.Text = "Yes") Then
                overrideSlotSpeed = True
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, dblType, Slot_Feedrate_PM.Text)
                slotFR = ForceToDouble(Slot_Feedrate_PM.Text)
            End If
            ' Updating Slot_DOC and Slot_FeedRate fields
            If (overrideSlotSpeed) Then
                ' Runs only when at least one override is Yes. The value whose override is not Yes
                ' goes in as 0, and whatever slotDOC and slotFR hold afterwards replaces what was
                ' sent above.
                ComputeSlotParameters(ToolDia, stepover, axialDOC, feedrate, slotDOC, slotFR)
                ' The overridden values taken from the slot fields pass through unchanged, and the
                ' other one is computed from them.
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Depth_of_Cut, dblType, CStr(slotDOC))
                m_VMUParameters.setParameter(VMU_Parameter.Slot_Feedrate, dblType, CStr(slotFR))

            End If
        End If


        ' Do the stepOver
        If (SideMillStepOver_Override.Text = "No") Then
            ' "No" reuses the general stepover for side milling; any other choice sends the
            ' separate side-mill field.
            m_VMUParameters.setParameter(VMU_Parameter.Side_mill_Stepover, dblType, Stepover.Text)
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Side_mill_Stepover, dblType, Side_mill_Stepover.Text)
        End If

        If (Override_Ramp.Text = "No") Then
            ' Without a ramp override, the ramp uses the main spindle speed and no dwell.
            m_VMUParameters.setParameter(VMU_Parameter.Ramp_Spindle_Speed, busCategory, Spindle_Speed_RPM.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Dwell_After_Plunge, dblType, CStr(0.0))
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Ramp_Spindle_Speed, busCategory, Ramp_Spindle_Speed_RPM.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Dwell_After_Plunge, dblType, Dwell_After_Plunge.Text)
        End If

        ' Rest operations send four values describing the earlier operation; other operations send
        ' zero for each of the four.
        If (IsRest(m_TechType)) Then
            '   Pickup stock left in model from current operation
            m_VMUParameters.setParameter(VMU_Parameter.Previous_OperationID, busCategory, Previous_OperationID.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Previous_Tool_Diameter, dblType, Previous_ToolDiameter.Text)
            m_VMUParameters.setParameter(VMU_Parameter.Previous_XY_StockToLeave, dblType, Previous_XYStockToLeave.Text)
            ' The previous smoothing radius is derived like the current one, as a percent of the
            ' previous tool diameter; for example, 20 with a 12 diameter gives 2.4.
            m_VMUParameters.setParameter(VMU_Parameter.Previous_Smoothing_Radius, _
                                         dblType, CStr(CDbl(Previous_SmoothingRadius.Text) / 100.0 * CDbl(Previous_ToolDiameter.Text)))
        Else
            m_VMUParameters.setParameter(VMU_Parameter.Previous_OperationID, busCategory, CStr(0))
            m_VMUParameters.setParameter(VMU_Parameter.Previous_Tool_Diameter, 0.0)
            m_VMUParameters.setParameter(VMU_Parameter.Previous_Smoothing_Radius, 0.0)
            m_VMUParameters.setParameter(VMU_Parameter.Previous_XY_StockToLeave, 0.0)
        End If

        Success = True

        Return Success
    End Function

#End Region

#Region "Form control Processing"

    ''' <summary>
    ''' Left empty; this combo is handled in its SelectedIndexChanged handler below.
    ''' </summary>
    Private Sub SideMillStepOver_Override_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles SideMillStepOver_Override.Click

    End Sub

    ''' <summary>
    ''' "No" hides the side-mill stepover label, value field, percent field and Label1, and any
    ''' other item shows them. ConfigureTabPages then runs after the visibility change, and the
    ''' combo is recoloured with Technology_User, as in each selection handler here.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SideMillStepOver_Override.SelectedIndexChanged
        '===========================================================================================================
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
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

#Region "Slot and Plunge Controls"

    Private Sub ComputeStrategyBox()
        '===========================================================================================================

    End Sub

    ''' <summary>
    ''' Unlike the side-mill and ramp handlers, "No" here greys the label and disables the depth
    ''' field instead of hiding them, so the value stays on view.
    ''' </summary>
    Private Sub cbxMillPocket_16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OverrideMaxSlotDepth.SelectedIndexChanged
        '===========================================================================================================
        ' This keeps the controls in this group visible when a menu is changed.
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
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the slot feedrate: "No" greys the label and disables both slot
    ''' feedrate fields.
    ''' </summary>
    Private Sub cbxMillPocket_17_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OverrideSlotFeedrate.SelectedIndexChanged
        '===========================================================================================================
        ' This keeps the controls in this group visible when a menu is changed.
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
        ConfigureTabPages()

        OverrideSlotFeedrate.BackColor = Technology_User
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Changes only label wording, not values: "Ramp" gives the ramp labels and any other item
    ''' gives the helix labels.
    ''' </summary>
    Private Sub cbxMillPocket_6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Plunge_Type.SelectedIndexChanged
        '===========================================================================================================

        If (Plunge_Type.SelectedItem = "Ramp") Then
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
    End Sub

    Private Sub cbxMillPocket_5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Override_Ramp.SelectedIndexChanged
        '===========================================================================================================

        If Override_Ramp.SelectedItem = "No" Then

            ' With no ramp override, the ramp speed and dwell fields are hidden, matching the
            ' values that ConvertUserParametersToRenrora then ignores.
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
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Each tick advances ProgressBar1 by one and wraps it to zero on reaching Maximum, so the bar
    ''' cycles for as long as Timer2 runs rather than showing real progress.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Timer2.Tick
        '===========================================================================================================
        '   Increment the progress bar

        ProgressBar1.Increment(1)
        If (ProgressBar1.Value = ProgressBar1.Maximum) Then
            ProgressBar1.Value = 0
        End If

    End Sub

    Private Sub TimerForRenroraCall_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerForRenroraCall.Tick

    End Sub



#Region "Adjust Group Box Heights"

    ''' <summary>
    ''' Performs one animation step for m_Boxes, where entry 0 is the box being resized and the rest
    ''' sit beneath it. Each tick changes the height by 40; the step that would pass the target
    ''' snaps to it instead, stops Timer1 and calls ConfigureTabPages.
    ''' </summary>
    Private Sub Timer1_tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim Index As Integer
        Dim space As Integer = 40
        Dim Bottom As Integer = 5
        If m_Expand Then
            ' If expanding
            If m_Boxes(0).Height + space > m_boxHeight Then
                ' For example, expanding from 30 towards 100 gives 70 on one tick, then 110 would
                ' exceed 100, so the height snaps to 100.
                m_Boxes(0).Height = m_boxHeight
                ' Tops are rebuilt from each box's predecessor rather than shifted, so the final
                ' partial step still leaves a 5 pixel gap under every box.
                For Index = 1 To UBound(m_Boxes)
                    ' Adjust tops 
                    m_Boxes(Index).Top = m_Boxes(Index - 1).Top + m_Boxes(Index - 1).Height + Bottom
                Next Index
                Timer1.Enabled = False
                ConfigureTabPages()
            Else
                ' Until the last step, every box below moves by the same 40 the first box grows,
                ' so the gaps between boxes stay as they were.
                m_Boxes(0).Height = m_Boxes(0).Height + space
                For Index = 1 To UBound(m_Boxes)
                    m_Boxes(Index).Top = m_Boxes(Index).Top + space
                Next Index
            End If
        Else
            ' If collapsing
            If m_Boxes(0).Height - space < m_btnHeight Then
                ' Collapsing stops at m_btnHeight; for example, 100 shrinks to 60, then 20 would
                ' fall below a target of 27, so the height snaps to 27.
                m_Boxes(0).Height = m_btnHeight
                For Index = 1 To UBound(m_Boxes)
                    ' Adjust tops 
                    m_Boxes(Index).Top = m_Boxes(Index - 1).Top + m_Boxes(Index - 1).Height + Bottom
                Next Index
                Timer1.Enabled = False
                ConfigureTabPages()
            Else
                m_Boxes(0).Height = m_Boxes(0).Height - space
                For Index = 1 To UBound(m_Boxes)
                    ' Adjust tops 
                    m_Boxes(Index).Top = m_Boxes(Index).Top - space
                Next Index
            End If
        End If

    End Sub
    ''' <summary>
    ''' Toggles on the button's Tag: "Expanded" means collapse now and flips the tag to "Collapsed",
    ''' while any other tag, including an unset one, means expand. Callers must fill m_Boxes and
    ''' m_boxHeight first, because Timer1_tick reads them from its first tick.
    ''' </summary>
    Private Sub SetUpTimer(ByRef Button As Button)

        m_Button = Button
        ' The button height plus 4 is the collapsed box height that Timer1_tick uses as its
        ' collapse target.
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

        Timer1.Enabled = True
        Timer1.Interval = 1
    End Sub

#End Region

#Region "Click event for Groupbox collapse and expand"

    ''' <summary>
    ''' Each button handler lists its own box first and then every box stacked under it in the same
    ''' column, top to bottom, so the lower boxes follow the resize. The expanded height comes from
    ''' a companion size field's text, converted implicitly.
    ''' </summary>
    Private Sub btnMillPocket_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_1.Click

        ' ReDim without Preserve discards the previous list, so each click rebuilds m_Boxes from
        ' scratch.
        ReDim m_Boxes(4)
        m_Boxes(0) = boxMillPocket_1
        m_Boxes(1) = boxMillPocket_2
        m_Boxes(2) = boxWorkSetup
        m_Boxes(3) = boxMillPocket_3
        m_Boxes(4) = boxMillPocket_4
        m_boxHeight = boxMillPocket_1_size.Text
        SetUpTimer(btnMillPocket_1)

    End Sub

    Private Sub btnMillPocket_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_2.Click

        ReDim m_Boxes(3)
        m_Boxes(0) = boxMillPocket_2
        m_Boxes(1) = boxWorkSetup
        m_Boxes(2) = boxMillPocket_3
        m_Boxes(3) = boxMillPocket_4
        m_boxHeight = boxMillPocket_2_size.Text
        SetUpTimer(btnMillPocket_2)

    End Sub

    Private Sub btnWorkSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkSetup.Click

        ReDim m_Boxes(2)
        m_Boxes(0) = boxWorkSetup
        m_Boxes(1) = boxMillPocket_3
        m_Boxes(2) = boxMillPocket_4
        m_boxHeight = boxWorkSetup_size.Text
        SetUpTimer(btnWorkSetup)

    End Sub

    Private Sub btnMillPocket_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_3.Click

        ReDim m_Boxes(1)
        m_Boxes(0) = boxMillPocket_3
        m_Boxes(1) = boxMillPocket_4
        m_boxHeight = boxMillPocket_3_size.Text
        SetUpTimer(btnMillPocket_3)

    End Sub

    Private Sub btnMillPocket_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_4.Click

        ReDim m_Boxes(0)
        m_Boxes(0) = boxMillPocket_4
        m_boxHeight = boxMillPocket_4_size.Text
        SetUpTimer(btnMillPocket_4)

    End Sub

    ''' <summary>
    ''' This button resizes boxMillPocket_6, and the list follows the column order 6, 8, 9, 10, 7
    ''' rather than numeric order.
    ''' </summary>
    Private Sub btnMillPocket_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_9.Click

        ReDim m_Boxes(4)
        m_Boxes(0) = boxMillPocket_6
        m_Boxes(1) = boxMillPocket_8
        m_Boxes(2) = boxMillPocket_9
        m_Boxes(3) = boxMillPocket_10
        m_Boxes(4) = boxMillPocket_7

        m_boxHeight = boxMillPocket_6_size.Text
        SetUpTimer(btnMillPocket_9)

    End Sub

    Private Sub btnMillPocket_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_10.Click

        ReDim m_Boxes(0)
        m_Boxes(0) = boxMillPocket_7
        ' The target height here comes from a function call instead of a size field.
        m_boxHeight = boxMillPocket_7_HSize()
        SetUpTimer(btnMillPocket_10)

    End Sub

    Private Sub btnMillPocket_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_11.Click

        ReDim m_Boxes(3)
        m_Boxes(0) = boxMillPocket_8
        m_Boxes(1) = boxMillPocket_9
        m_Boxes(2) = boxMillPocket_10
        m_Boxes(3) = boxMillPocket_7
        m_boxHeight = boxMillPocket_8_size.Text
        SetUpTimer(btnMillPocket_11)

    End Sub

    Private Sub btnMillPocket_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_12.Click

        ReDim m_Boxes(2)
        m_Boxes(0) = boxMillPocket_9
        m_Boxes(1) = boxMillPocket_10
        m_Boxes(2) = boxMillPocket_7

        m_boxHeight = boxMillPocket_9_size.Text
        SetUpTimer(btnMillPocket_12)

    End Sub

    Private Sub btnMillPocket_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_13.Click

        ReDim m_Boxes(1)
        m_Boxes(0) = boxMillPocket_10
        m_Boxes(1) = boxMillPocket_7

        m_boxHeight = boxMillPocket_10_HSize()
        SetUpTimer(btnMillPocket_13)

    End Sub

    Private Sub btnMillPocket_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_14.Click

        ReDim m_Boxes(1)
        ' This box and boxRotaryMachining each list boxIslandFeatures as the only box beneath
        ' them.
        m_Boxes(0) = boxMillPocket_11
        m_Boxes(1) = boxIslandFeatures
        m_boxHeight = boxMillPocket_11_size.Text
        SetUpTimer(btnMillPocket_14)

    End Sub

    Private Sub btnRotaryMachining_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotaryMachining.Click

        ReDim m_Boxes(1)
        m_Boxes(0) = boxRotaryMachining
        m_Boxes(1) = boxIslandFeatures
        m_boxHeight = boxRotaryMachining_size.Text
        SetUpTimer(btnRotaryMachining)

    End Sub

    Private Sub btnIslandFeatures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIslandFeatures.Click

        ReDim m_Boxes(0)
        m_Boxes(0) = boxIslandFeatures
        m_boxHeight = boxIslandFeatures_size.Text
        SetUpTimer(btnIslandFeatures)

    End Sub

#Region "Mill Pocket Form"
    Private Sub btnMillPocket_15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMillPocket_15.Click
        ReDim m_Boxes(1)
        m_Boxes(0) = boxMillPocket_12
        m_Boxes(1) = boxMillPocket_13
        m_boxHeight = boxMillPocket_12_size.Text
        SetUpTimer(btnMillPocket_15)
    End Sub


    Private Sub btnMillPocket_16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMillPocket_16.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = boxMillPocket_13
        m_boxHeight = boxMillPocket_13_size.Text
        SetUpTimer(btnMillPocket_16)
    End Sub
#End Region

#Region "Chip Control Form"
    Private Sub btnChipControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChipControl.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = boxChipControl
        m_boxHeight = boxChipControl.Text
        SetUpTimer(btnChipControl)
    End Sub
#End Region

#End Region
#End Region

#End Region

#Region "Form Misc misc private Subs & Functions"

    ''' <summary>
    ''' This recomputes the slot fields from the current tool and entries. If the tool lookup fails
    ''' it exits with no message, unlike ConvertUserParametersToRenrora.
    ''' </summary>
    Private Sub ComputeSlotControls()
        '===========================================================================================================
        Dim toolDia As Double
        Dim overlap As Double
        Dim axialDOC As Double
        Dim tool As Integer
        Dim tipRadius As Double
        Dim tipLength As Double
        Dim spindleDirection As EspritConstants.espSpindleDirection

        Dim feedrate As Double
        Dim overrideSlotSpeed As Boolean = False
        Dim slotDOC As Double = 0.0
        Dim slotFR As Double = 0.0

        If Not MillToolParameters(m_Document, ToolName.Text, _
                                  toolDia, tipRadius, tool, _
                                  spindleDirection) Then Exit Sub

        ' Passes the form controls themselves rather than their text, together with m_FormControls
        ' and m_FormControls_Save, plus the tool diameter and tool number found by the lookup
        ' above.
        With Me
            ComputeSlotTriple(toolDia, tool, Spindle_Speed_RPM, _
                              Feedrate_PM, Stepover, Depth_Of_Cut, OverrideMaxSlotDepth, _
                              OverrideSlotFeedrate, m_FormControls, m_FormControls_Save, _
                              Slot_Depth_of_Cut, Slot_Feedrate_PM, Slot_Feedrate_PT)
        End With

    End Sub

#End Region

End Class
