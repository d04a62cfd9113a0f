' Lays out and paints the group boxes of the 2D mill pocket dialog, one region per box. Each box
' follows the same pattern. An _Appearance routine initializes the box around its header control,
' then moves a running vertical cursor down the box, placing one labelled row at a time through
' the Utilities_Form.FormatLine helpers. After each row the cursor advances by the row's height
' plus m_Appearance.TopSpace2. A matching _HSize function then derives the box height from the
' bottom of the last row plus TopSpace, and that height is also written to the box's _size
' control. Paint handlers draw each box's border; which rows appear depends on m_TechType and
' m_ShowUseFeedAndSpeed, and the _HSize functions re-test the same conditions, so layout and
' height rules must change together.
Option Explicit On 

Imports ESPRIT.Constants
Imports VB = Microsoft.VisualBasic

Imports ESPRIT.Constants_KBMmanager

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

#Region "Window Dialogs"

#Region "Initialize Boxes"
    ''' <summary>
    ''' Paint handler for the outer box; like the other simple Paint handlers in this file it only
    ''' passes the box and the event arguments to Utilities_Form.DrawBoxBorder.
    ''' </summary>
    Private Sub boxMillPocket_1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_1.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_1, e)

    End Sub

#Region "Tool Selection"
    '+---------------------------+
    '|                           |
    '|       Tool Selection      |
    '|                           |
    '+---------------------------+
    Private Sub boxMillPocket_2_Appearance()

        ' Must run before any row is placed, since every row position below is computed from the
        ' header button's Top and Height.
        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_2, btnMillPocket_2)

        Dim tmp_Top, tmp_Width As Integer
        ' Running cursor: the first row starts TopSpace2 below the header button, and every row
        ' uses the button's width so rows line up with the header.
        tmp_Top = btnMillPocket_2.Top + btnMillPocket_2.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_2.Width

        Utilities_Form.FormatLine8(tmp_Top, tmp_Width, m_Appearance, lbl_MillPocket_1, ToolName, btnMillPocket_8)

        ' HSize reads the Top that FormatLine8 just gave ToolName, so it has to run after the row
        ' is placed; the same height is shown as text in the _size control through an implicit
        ' Integer-to-String conversion.
        boxMillPocket_2.Height = boxMillPocket_2_HSize()
        boxMillPocket_2_size.Text = boxMillPocket_2_HSize()

    End Sub
    Private Function boxMillPocket_2_HSize() As Integer

        Dim tmp_HSize As Integer
        ' Box height is the bottom edge of the ToolName row plus TopSpace; for example Top 40,
        ' Height 20 and TopSpace 8 give 68.
        tmp_HSize = ToolName.Top + ToolName.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function

    Private Sub boxMillPocket_2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_2.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_2, e)
    End Sub
#End Region

#Region "Work Setup"

    '+------------------+
    '|                  |
    '|    Work Setup    |
    '|                  |
    '+------------------+
    Private Sub boxWorkSetup_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxWorkSetup, btnWorkSetup)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnWorkSetup.Top + btnWorkSetup.Height + m_Appearance.TopSpace2
        tmp_Width = btnWorkSetup.Width

        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblSpindleName, cboxSpindleName)

        ' Advance past the spindle row by the combo box height plus TopSpace2 before placing the
        ' head row.
        tmp_Top = tmp_Top + cboxSpindleName.Height + m_Appearance.TopSpace2
        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblHeadID, cboxHeadID)

        boxWorkSetup.Height = boxWorkSetup_HSize()
        boxWorkSetup_size.Text = boxWorkSetup_HSize()

    End Sub
    Private Function boxWorkSetup_HSize() As Integer

        Dim tmp_HSize As Integer
        ' Ends the box at the head row, the last of the two rows placed by
        ' boxWorkSetup_Appearance.
        tmp_HSize = cboxHeadID.Top + cboxHeadID.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxWorkSetup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxWorkSetup.Paint
        Utilities_Form.DrawBoxBorder(boxWorkSetup, e)
    End Sub
#End Region

#Region "Feed And Speed"
    '+-----------------------+
    '|                       |
    '|       Feed&Speed      |
    '|                       |
    '+-----------------------+

    'Shows and hides feed and speed

    Private Sub boxMillPocket_3_Appearance()

        Dim First As Boolean
        ' m_FirstTime is forced True while this box is laid out, and the caller's value is put
        ' back at the end, so the layout never leaves it changed.
        First = m_FirstTime     'Set boolean to original value after
        m_FirstTime = True

#Region "Initialize Box"

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_3, btnMillPocket_3)

#End Region

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_3.Top + btnMillPocket_3.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_3.Width

#Region "Line 1 — Spindle Speed"

        ' Each FormatLine9 row puts two labels and two value fields on one line; the cursor then
        ' moves down by the left field's height.
        Utilities_Form.FormatLine9(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_2, lblMillPocket_5, Spindle_Speed_RPM, Spindle_Speed_SPM)

#End Region

#Region "Line 2 — Feedrate"

        ' The next row starts below the previous row's RPM/PM field plus TopSpace2; the ramp
        ' feedrate row repeats the same step.
        tmp_Top = tmp_Top + Spindle_Speed_RPM.Height + m_Appearance.TopSpace2
        Utilities_Form.FormatLine9(tmp_Top, tmp_Width, m_Appearance, lblMIllPocket_3, lblMillPocket_6, Feedrate_PM, Feedrate_PT)

#End Region

#Region "Line 3 — Ramp Feedrate"

        tmp_Top = tmp_Top + Feedrate_PM.Height + m_Appearance.TopSpace2
        Utilities_Form.FormatLine9(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_4, lblMIllPocket_7, Ramp_Feedrate_PM, Ramp_Feedrate_PT)

#End Region

#Region "Chip Thickness"

        ' The chip thickness button gets a double TopSpace2 gap above it and is centered: Left =
        ' 0.5 * (width - button width), e.g. 0.5 * (300 - 100) = 100. A half-pixel result is
        ' rounded when assigned to the Integer Left.
        tmp_Top = tmp_Top + Ramp_Feedrate_PM.Height + 2 * m_Appearance.TopSpace2
        btnChipThicknessControl.Top = tmp_Top
        btnChipThicknessControl.Left = 0.5 * (tmp_Width - btnChipThicknessControl.Width)

#End Region

#Region "Feed Unit"
        ' The feed unit row exists only for rotary machining. The cursor is moved on to the next
        ' free line only when the UseFeedAndSpeed row will follow, because otherwise it is not
        ' read again.
        If m_TechType = eTechn.eRotaryMachining Then        'Show and set feed unit options
            lblFeedUnit.Visible = True
            FeedUnit.Visible = True
            tboxFeedUnit.Visible = True
            tmp_Top = tmp_Top + btnChipThicknessControl.Height + 2 * m_Appearance.TopSpace
            Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblFeedUnit, FeedUnit)
            If m_ShowUseFeedAndSpeed = True Then
                tmp_Top = tmp_Top + FeedUnit.Height + m_Appearance.TopSpace2       'Assign tmp-Top differently 
            End If
        Else                            'Hide feed unit options
            lblFeedUnit.Visible = False
            FeedUnit.Visible = False
            tboxFeedUnit.Visible = False
            If m_ShowUseFeedAndSpeed = True Then
                ' Without the feed unit row, the UseFeedAndSpeed row goes directly under the chip
                ' thickness button, using the same 2 * TopSpace gap that the feed unit row would
                ' have had.
                tmp_Top = tmp_Top + btnChipThicknessControl.Height + 2 * m_Appearance.TopSpace
            End If
        End If
#End Region

#Region "Use Feed And Speed"
        'Show and set operation.UseFeedAndSpeed
        If m_ShowUseFeedAndSpeed = True Then
            ' Placed at the cursor prepared by the Feed Unit block: below FeedUnit for rotary
            ' machining, otherwise below the chip thickness button.
            Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_8, UseFeedAndSpeed)
            lblMillPocket_8.Visible = True
            UseFeedAndSpeed.Visible = True
            tboxUseFeedAndSpeed.Visible = True
        Else
            lblMillPocket_8.Visible = False
            UseFeedAndSpeed.Visible = False
            tboxUseFeedAndSpeed.Visible = False
        End If
#End Region

#Region "Finish"

        ' Must follow the visibility and position changes above, because boxMillPocket_3_HSize
        ' chooses the last row from the same two flags.
        boxMillPocket_3.Height = boxMillPocket_3_HSize()
        boxMillPocket_3_size.Text = boxMillPocket_3_HSize()

#End Region

        m_FirstTime = First     'Set boolean to original value 
    End Sub

    Private Function boxMillPocket_3_HSize() As Integer
        Dim tmp_HSize As Integer
        ' Picks the lowest visible row in the same priority that the layout uses: UseFeedAndSpeed
        ' when shown, else FeedUnit for rotary machining, else the chip thickness button.
        If m_ShowUseFeedAndSpeed = True Then
            tmp_HSize = UseFeedAndSpeed.Top + UseFeedAndSpeed.Height + m_Appearance.TopSpace
        ElseIf m_TechType = eTechn.eRotaryMachining Then
            tmp_HSize = FeedUnit.Top + FeedUnit.Height + m_Appearance.TopSpace
        Else
            tmp_HSize = btnChipThicknessControl.Top + btnChipThicknessControl.Height + m_Appearance.TopSpace
        End If
        Return tmp_HSize
    End Function
    Private Sub boxMillPocket_3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_3.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_3, e)

        'Set Chip Thickness control location
        btnChipThicknessControl.Top = Ramp_Feedrate_PM.Top + Ramp_Feedrate_PM.Height + 2 * m_Appearance.TopSpace2
        ' Re-places the chip thickness button on every paint with the same formula as the layout:
        ' measured from the ramp feedrate row and centered on the header button's width.
        btnChipThicknessControl.Left = 0.5 * (btnMillPocket_3.Width - btnChipThicknessControl.Width)

        If m_ShowUseFeedAndSpeed = True Then
            'Draw Horizontal Ruler
            Dim pen1 As New Pen(Color.Black)
            Dim tmp_y As Integer
            If m_TechType = eTechn.eRotaryMachining Then
                ' The divider sits halfway between the chip button's bottom and the top of the
                ' next row; e.g. button Top 200, Height 30 and FeedUnit Top 250 give y = 0.5 * 480
                ' = 240, midway between 230 and 250.
                tmp_y = 0.5 * (btnChipThicknessControl.Top + btnChipThicknessControl.Height + FeedUnit.Top)
            Else
                ' Without the feed unit row, the row directly below the button is UseFeedAndSpeed.
                tmp_y = 0.5 * (btnChipThicknessControl.Top + btnChipThicknessControl.Height + UseFeedAndSpeed.Top)
            End If
            ' The line runs from 20 pixels inside the left edge to 20 pixels inside the right edge
            ' of the box.
            e.Graphics.DrawLine(pen1, 20, tmp_y, boxMillPocket_3.Width - 20, tmp_y)
            ' A new pen is created on every paint, so it is disposed right after drawing.
            pen1.Dispose()
        End If
    End Sub
#End Region

#Region "General Comment Comment"
    Private Sub boxMillPocket_4_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_4, btnMillPocket_4)

        ' Top is computed from the header button's Height only, unlike the other boxes, which also
        ' add the button's Top.
        GeneralComment.Top = btnMillPocket_4.Height + m_Appearance.TopSpace
        GeneralComment.Left = m_Appearance.SideSpace1
        ' Equal margins on both sides: with FormWidth 400 and SideSpace1 10 the width is 380. The
        ' height is a fixed 75 pixels.
        GeneralComment.Width = m_Appearance.FormWidth - 2 * GeneralComment.Left
        GeneralComment.Height = 75

        boxMillPocket_4.Height = boxMillPocket_4_HSize()
        boxMillPocket_4_size.Text = boxMillPocket_4_HSize()

    End Sub
    Private Function boxMillPocket_4_HSize() As Integer

        Dim tmp_HSize As Integer
        tmp_HSize = GeneralComment.Top + GeneralComment.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_4.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_4, e)
    End Sub
#End Region

#Region "Polar Interpolation — Box Initialization"
    Private Sub boxPolarInterpolation_Appearance()
        '+------------------------------------+
        '|                                    |
        '|       Polar Interpolation          |
        '|                                    |
        '+------------------------------------+

#Region "Initialize Box"
        ' The header control here is Rotary_Rollup rather than a button, and the row below takes
        ' its start and width from it.
        Utilities_Form.InitializeGroupBox(m_Appearance, boxPolarInterpolation, Rotary_Rollup)
#End Region

#Region "Output type"
        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = Rotary_Rollup.Top + Rotary_Rollup.Height + m_Appearance.TopSpace2
        tmp_Width = Rotary_Rollup.Width
        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, PolarInterpolationText, PolarInterpolation)
        tmp_Top = tmp_Top + PolarInterpolation.Height + m_Appearance.TopSpace2
#End Region

#Region "Finish"
        ' The height comes from the PolarInterpolationText label's bottom, not from the
        ' PolarInterpolation field, and is computed inline instead of through an _HSize function.
        boxPolarInterpolation.Height = PolarInterpolationText.Top + PolarInterpolationText.Height + m_Appearance.TopSpace
        boxPolarInterpolation_size.Text = boxPolarInterpolation.Height


#End Region

    End Sub
#End Region

#End Region
#Region "Boxes 5 — Halffinishing"
#Region "High Speed Corner Stepover"
    Private Sub boxMillPocket_6_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_6, btnMillPocket_9)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_9.Top + btnMillPocket_9.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_9.Width


        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_10, Toolpath_CCW)

        tmp_Top = tmp_Top + Toolpath_CCW.Height + m_Appearance.TopSpace2
        ' The FormatLine4 row holds the stepover value, its percent field and Label6; the
        ' FormatLine3 row below holds one field plus Label7.
        Utilities_Form.FormatLine4(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_11, Stepover, Stepover_PCT, Label6)

        tmp_Top = tmp_Top + Stepover.Height + m_Appearance.TopSpace2
        Utilities_Form.FormatLine3(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_12, Smoothing_Radius, Label7)

        tmp_Top = tmp_Top + Smoothing_Radius.Height + m_Appearance.TopSpace2
        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_13, High_Feedrate_PM)


        boxMillPocket_6.Height = boxMillPocket_6_HSize()
        boxMillPocket_6_size.Text = boxMillPocket_6_HSize()

    End Sub
    Private Function boxMillPocket_6_HSize() As Integer

        Dim tmp_HSize As Integer
        ' The height ends at the bottom of the high feedrate row's label rather than its field.
        tmp_HSize = lblMillPocket_13.Top + lblMillPocket_13.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_6.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_6, e)
    End Sub
#End Region

#End Region

#Region "Boxes 6 — Slot"

#Region "Slot Options"
    Private Sub boxMillPocket_7_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_7, btnMillPocket_10)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_10.Top + btnMillPocket_10.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_10.Width


        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_14, SideMillOnly)
        tmp_Top = tmp_Top + SideMillOnly.Height + m_Appearance.TopSpace2

        ' These rows pass m_Appearance.SideSpace0 as an extra argument to the helper; the
        ' SideMillOnly, SideMillStepOver_Override and Override_Ramp rows do not.
        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_29, OverrideMaxSlotDepth, m_Appearance.SideSpace0)
        tmp_Top = tmp_Top + OverrideMaxSlotDepth.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_17, Slot_Depth_of_Cut, m_Appearance.SideSpace0)
        tmp_Top = tmp_Top + Slot_Depth_of_Cut.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_30, OverrideSlotFeedrate, m_Appearance.SideSpace0)
        tmp_Top = tmp_Top + OverrideSlotFeedrate.Height + m_Appearance.TopSpace2

        ' FormatLine2 also receives TopSpace2, and the cursor still advances by
        ' Slot_Feedrate_PM.Height plus TopSpace2 afterwards.
        Utilities_Form.FormatLine2(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_18, Slot_Feedrate_PM, Slot_Feedrate_PT, m_Appearance.SideSpace0, m_Appearance.TopSpace2)
        tmp_Top = tmp_Top + Slot_Feedrate_PM.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_15, SideMillStepOver_Override)
        tmp_Top = tmp_Top + Toolpath_CCW.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine4(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_16, Side_mill_Stepover, Side_mill_Stepover_PCT, Label1, m_Appearance.SideSpace0)
        tmp_Top = tmp_Top + SideMillStepOver_Override.Height + m_Appearance.TopSpace2


        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_19, Override_Ramp)
        tmp_Top = tmp_Top + Override_Ramp.Height + m_Appearance.TopSpace2


        Utilities_Form.FormatLine2(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_31, Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, m_Appearance.SideSpace0, m_Appearance.TopSpace2)
        tmp_Top = tmp_Top + Ramp_Spindle_Speed_RPM.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_32, Dwell_After_Plunge, m_Appearance.SideSpace0)


        boxMillPocket_7.Height = boxMillPocket_7_HSize()
        boxMillPocket_7_size.Text = boxMillPocket_7_HSize()

    End Sub
    Private Function boxMillPocket_7_HSize() As Integer

        Dim tmp_HSize As Integer
        ' Control.Visible reads False while the control or any parent is hidden. In that case the
        ' box ends at the Override_Ramp row, and the rows placed below it fall outside the box
        ' height.
        If lblMillPocket_32.Visible = True Then
            tmp_HSize = lblMillPocket_32.Top + lblMillPocket_32.Height + m_Appearance.TopSpace
        Else
            tmp_HSize = lblMillPocket_19.Top + lblMillPocket_19.Height + m_Appearance.TopSpace
        End If
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_7.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_7, e)
    End Sub
#End Region

#End Region

#Region "Box 10 — Ramping Options"
#Region "Ramping Options"
    Private Sub boxMillPocket_8_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_8, btnMillPocket_11)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_11.Top + btnMillPocket_11.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_11.Width


        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_20, Plunge_Type)
        tmp_Top = tmp_Top + Plunge_Type.Height + m_Appearance.TopSpace2

        ' Two-row box: plunge type, then ramp angle; the height ends at the ramp angle label.
        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_21, Ramp_Angle)


        boxMillPocket_8.Height = boxMillPocket_8_HSize()
        boxMillPocket_8_size.Text = boxMillPocket_8_HSize()

    End Sub
    Private Function boxMillPocket_8_HSize() As Integer

        Dim tmp_HSize As Integer
        tmp_HSize = lblMillPocket_21.Top + lblMillPocket_21.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_8_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_8.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_8, e)
    End Sub
#End Region

#End Region

#Region "Box 11 — Stock To Leave"
#Region "Stock To Leave"
    Private Sub boxMillPocket_9_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_9, btnMillPocket_12)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_12.Top + btnMillPocket_12.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_12.Width


        ' Two stock-to-leave rows, XY first and then Z; the box height ends at the Z row's label.
        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_22, XY_StockToLeave)
        tmp_Top = tmp_Top + XY_StockToLeave.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_23, Z_StockToLeave)


        boxMillPocket_9.Height = boxMillPocket_9_HSize()
        boxMillPocket_9_size.Text = boxMillPocket_9_HSize()

    End Sub
    Private Function boxMillPocket_9_HSize() As Integer

        Dim tmp_HSize As Integer
        tmp_HSize = lblMillPocket_23.Top + lblMillPocket_23.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_9_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_9.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_9, e)
    End Sub
#End Region

#End Region

#Region "Box 1 — 1. MillFace Depth"

    Private Sub boxMillPocket_10_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_10, btnMillPocket_13)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_13.Top + btnMillPocket_13.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_13.Width

        ' FormatLine6 rows pair a field with a button, here Total_Depth with btnMillPocket_18 and
        ' later Top_Material_Z with btnMillPocket_19.
        Utilities_Form.FormatLine6(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_33, Total_Depth, btnMillPocket_18)


        ' For rest machining techniques the Depth_Of_Cut row is put on the same line as
        ' Total_Depth instead of below it, and the rows after it move up accordingly.
        If Utilities_API.IsRest(m_TechType) Then
            tmp_Top = Total_Depth.Top
        Else
            tmp_Top = tmp_Top + Total_Depth.Height + m_Appearance.TopSpace2
        End If

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_34, Depth_Of_Cut)
        tmp_Top = tmp_Top + Depth_Of_Cut.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine6(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_35, Top_Material_Z, btnMillPocket_19)
        tmp_Top = tmp_Top + Top_Material_Z.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_36, Through_Depth)

        boxMillPocket_10.Height = boxMillPocket_10_HSize()
        boxMillPocket_10_size.Text = boxMillPocket_10_HSize()

    End Sub
    Private Function boxMillPocket_10_HSize() As Integer

        Dim tmp_HSize As Integer
        ' Mirrors the rest check in the layout. For rest techniques the box ends at Depth_Of_Cut,
        ' so the Top_Material_Z and Through_Depth rows, which are still positioned below, lie
        ' outside the box height.
        If Utilities_API.IsRest(m_TechType) Then
            tmp_HSize = Depth_Of_Cut.Top + Depth_Of_Cut.Height + m_Appearance.TopSpace
        Else
            tmp_HSize = lblMillPocket_36.Top + lblMillPocket_36.Height + m_Appearance.TopSpace
        End If

        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_10_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_10.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_10, e)
    End Sub

#End Region

#Region "Import feature options"
#Region "Import feature options"
    Private Sub boxMillPocket_11_Appearance()

        Utilities_Form.InitializeGroupBox(m_Appearance, boxMillPocket_11, btnMillPocket_14)

        Dim tmp_Top, tmp_Width As Integer
        tmp_Top = btnMillPocket_14.Top + btnMillPocket_14.Height + m_Appearance.TopSpace2
        tmp_Width = btnMillPocket_14.Width

        ' The read-taper-from-feature row comes first, then the outer wall taper angle on the next
        ' line.
        Utilities_Form.FormatLine1(tmp_Top, tmp_Width, m_Appearance, lblReadTaperFromFeature, cbxReadTaperFromFeature)
        tmp_Top = tmp_Top + cbxReadTaperFromFeature.Height + m_Appearance.TopSpace2

        Utilities_Form.FormatLine5(tmp_Top, tmp_Width, m_Appearance, lblMillPocket_24, Outer_Wall_Taper_Angle)

        boxMillPocket_11.Height = boxMillPocket_11_HSize()
        boxMillPocket_11_size.Text = boxMillPocket_11_HSize()
    End Sub
    Private Function boxMillPocket_11_HSize() As Integer

        Dim tmp_HSize As Integer
        ' Ends at the bottom of the taper angle row's label plus TopSpace.
        tmp_HSize = lblMillPocket_24.Top + lblMillPocket_24.Height + m_Appearance.TopSpace
        Return tmp_HSize

    End Function
    Private Sub boxMillPocket_11_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_11.Paint
        Utilities_Form.DrawBoxBorder(boxMillPocket_11, e)
    End Sub
#End Region
#End Region
#End Region

End Class
