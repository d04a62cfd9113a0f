' Lays out the group boxes on the four pages of the 3-axis mill roughing form and draws their
' borders. InitializeFormAppearance sets the colours and the shared box width in m_Appearance,
' then calls each box's _Appearance routine. Each routine starts with InitializeGroupBox for the
' box and its header button, stacks rows downward from that button by advancing a running
' TopCoord, and sets the box height. The _HSize functions work out a box's height again from the
' current position, and in some boxes the visibility, of its lowest row. The _Paint handlers draw
' each border through DrawBoxBorder.
Option Strict Off
Option Explicit On

Imports ESPRIT.Constants.ESPRITConstants
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports ESPRIT.Utilities.Utilities
Imports ESPRIT.Utilities
Imports ESPRIT.Utilities.UI

Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

#Region "frm3AxisMillRough Form Appearance"

    ''' <summary>
    ''' Lays out every group box through its _Appearance routine, page by page in the order that
    ''' ConfigureTabPages stacks them, as frm2dMillPocket does for its own form. The tab control's
    ''' own tabs are the page strip of this form, so no MenuPanel is built.
    ''' </summary>
    Private Sub InitializeFormAppearance()

        ' While m_FirstTime is True, the LocationChanged handlers skip their resizing and
        ' ConfigureTabPages does nothing, so the layout below moves controls undisturbed.
        m_FirstTime = True

        ' The form and each tab page take the big-box colour, while the group boxes take the
        ' group-box colour.
        Me.BackColor = Utilities_General.vmlBigBox
        boxMillPocket_5.BackColor = Utilities_General.vmlGroupBox
        ' The filler panel copies boxMillPocket_5's colour so that it blends with that box.
        FillerPanel.BackColor = boxMillPocket_5.BackColor
        ' Like the other picture panels, the Ramp/Helix panel shows only when its combo is clicked.
        pnlRampHelix_Image.Visible = False

        ' Every box spans the page less a margin on each side.
        m_Appearance.FormWidth = tabPocket_General.Width - 12

        'General
        tabPocket_General.BackColor = Utilities_General.vmlBigBox
        boxMillPocket_1_Appearance()
        boxMillPocket_2_Appearance()
        boxWorkSetup_Appearance()
        boxMillPocket_3_Appearance()
        boxMillPocket_4_Appearance()

        'Strategy
        tabPocket_Strategy.BackColor = Utilities_General.vmlBigBox
        boxMillPocket_6_Appearance()
        boxMillPocket_8_Appearance()
        boxMillPocket_9_Appearance()
        boxMillPocket_10_Appearance()
        AccuracyBox_Appearance()
        boxMillPocket_7_Appearance()

        'Limits
        tab_Limits.BackColor = Utilities_General.vmlBigBox
        boxMillPocket_11_Appearance()
        boxToolPathBoundary_Appearance()
        boxIslandFeatures_Appearance()
        boxStockAutomation_Appearance()

        'Links
        tabPocket_Links.BackColor = Utilities_General.vmlBigBox
        boxMillPocket_12_Appearance()
        boxMillPocket_13_Appearance()

        ' boxStockAutomation_Appearance hides the previous-operation rows; they show again where
        ' the type or the loaded choice needs them.
        InitializeRestAppearance()

        ' Moves the status strip to the front of the z-order so that none of the boxes positioned
        ' above covers it.
        StatusStrip.BringToFront()

        ' The flag is cleared only after every box has its height, so the handlers resume against
        ' a finished layout.
        m_FirstTime = False

    End Sub

#End Region

#Region "Mill_Pocket sub-window"
    ''' <summary>
    ''' Lays out three feed and speed rows, a centred chip-thickness button, and an optional
    ''' use-feed-and-speed row that depends on m_ShowUseFeedAndSpeed.
    ''' </summary>
    Private Sub boxMillPocket_3_Appearance()

        Dim L_FirstTime As Boolean
        Dim TopCoord, ComponentWidth As Integer
        ' The caller's flag is saved here and restored at the end, so the routine can run after
        ' start-up without leaving the resizing handlers switched off.
        L_FirstTime = m_FirstTime

        m_FirstTime = True

        InitializeGroupBox(m_Appearance, boxMillPocket_3, btnMillPocket_3)

        ' The first row sits TopSpace2 below the header button, and each later row sits TopSpace2
        ' below the field of the row above it.
        TopCoord = btnMillPocket_3.Top + btnMillPocket_3.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_3.Width

        FormatLine9(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_2, lblMillPocket_5, Spindle_Speed_RPM, Spindle_Speed_SPM, 0, 0)
        TopCoord = TopCoord + Spindle_Speed_RPM.Height + m_Appearance.TopSpace2
        FormatLine9(TopCoord, ComponentWidth, m_Appearance, lblMIllPocket_3, lblMillPocket_6, Feedrate_PM, Feedrate_PT, 0, 0)
        TopCoord = TopCoord + Feedrate_PM.Height + m_Appearance.TopSpace2
        FormatLine9(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_4, lblMIllPocket_7, Ramp_Feedrate_PM, Ramp_Feedrate_PT, 0, 0)

        ' A doubled gap separates the chip-thickness button from the feed rows.
        TopCoord = TopCoord + Ramp_Feedrate_PM.Height + 2 * m_Appearance.TopSpace2
        btnChipThicknessControl.Top = TopCoord
        ' The button is centred in the component width. With a width of 300 and a button of 100,
        ' Left is 0.5 * 200 = 100. Option Strict Off converts the Double to Integer, so 0.5 * 201
        ' = 100.5 rounds to the even value 100.
        btnChipThicknessControl.Left = 0.5 * (ComponentWidth - btnChipThicknessControl.Width)

        ' All three use-feed-and-speed controls are shown or hidden together. Only the label and
        ' the field are positioned here, and the row is placed only when it is shown.
        If m_ShowUseFeedAndSpeed = True Then
            TopCoord = TopCoord + btnChipThicknessControl.Height + 2 * m_Appearance.TopSpace
            FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_8, UseFeedAndSpeed, 0)
            lblMillPocket_8.Visible = True
            UseFeedAndSpeed.Visible = True
            tboxUseFeedAndSpeed.Visible = True
        Else
            lblMillPocket_8.Visible = False
            UseFeedAndSpeed.Visible = False
            tboxUseFeedAndSpeed.Visible = False
        End If

        ' The height must come from boxMillPocket_3_HSize after the branch above, because that
        ' function chooses its bottom row by the same m_ShowUseFeedAndSpeed test.
        boxMillPocket_3.Height = boxMillPocket_3_HSize()
        boxMillPocket_3_size.Text = boxMillPocket_3_HSize()
        m_FirstTime = L_FirstTime
    End Sub
    Private Function boxMillPocket_3_HSize() As Integer
        If m_ShowUseFeedAndSpeed = True Then
            Return UseFeedAndSpeed.Top + UseFeedAndSpeed.Height + m_Appearance.TopSpace
        End If

        ' With the use-feed-and-speed row hidden, the box ends TopSpace below the chip-thickness
        ' button.
        Return btnChipThicknessControl.Top + btnChipThicknessControl.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_3.Paint
        DrawBoxBorder(boxMillPocket_3, e)

        ' The button is repositioned on every paint, so it follows Ramp_Feedrate_PM if that row
        ' has moved since layout, using the same formula as the layout routine.
        btnChipThicknessControl.Top = Ramp_Feedrate_PM.Top + Ramp_Feedrate_PM.Height + 2 * m_Appearance.TopSpace2
        btnChipThicknessControl.Left = 0.5 * (btnMillPocket_3.Width - btnChipThicknessControl.Width)

        If m_ShowUseFeedAndSpeed = True Then
            Dim PropertyPageStandard As New System.Drawing.Pen(System.Drawing.Color.Black)
            Dim lineHeight As Integer

            ' The separator is drawn midway between the bottom of the button and the top of
            ' UseFeedAndSpeed. For example, a bottom at 200 and a top at 216 put the line at y =
            ' 208, running from 20 pixels in on each side.
            lineHeight = 0.5 * (btnChipThicknessControl.Top + btnChipThicknessControl.Height + UseFeedAndSpeed.Top)
            e.Graphics.DrawLine(PropertyPageStandard, 20, lineHeight, boxMillPocket_3.Width - 20, lineHeight)
            ' The pen is created on each paint and disposed here, so no GDI pen outlives the
            ' handler.
            PropertyPageStandard.Dispose()
        End If
    End Sub
    Private Sub boxMillPocket_4_Appearance()
        InitializeGroupBox(m_Appearance, boxMillPocket_4, btnMillPocket_4)
        GeneralComment.Top = btnMillPocket_4.Height + m_Appearance.TopSpace
        GeneralComment.Left = m_Appearance.SideSpace1
        ' The comment field fills the box width less SideSpace1 on each side, and it has a fixed
        ' height of 75.
        GeneralComment.Width = m_Appearance.FormWidth - 2 * GeneralComment.Left
        GeneralComment.Height = 75

        boxMillPocket_4.Height = boxMillPocket_4_HSize()
        boxMillPocket_4_size.Text = boxMillPocket_4_HSize()
    End Sub
    Private Function boxMillPocket_4_HSize() As Integer
        Return GeneralComment.Top + GeneralComment.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_4.Paint
        DrawBoxBorder(boxMillPocket_4, e)
    End Sub

    Private Sub boxMillPocket_6_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_6, btnMillPocket_9)

        TopCoord = btnMillPocket_9.Top + btnMillPocket_9.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_9.Width

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_10, Toolpath_CCW, 0)
        TopCoord = TopCoord + Toolpath_CCW.Height + m_Appearance.TopSpace2
        FormatLine4(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_11, Stepover, Stepover_PCT, Label6, 0)
        TopCoord = TopCoord + Stepover.Height + m_Appearance.TopSpace2
        FormatLine3(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_12, Smoothing_Radius, Label7)
        TopCoord = TopCoord + Smoothing_Radius.Height + m_Appearance.TopSpace2
        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_13, High_Feedrate_PM, 0)

        boxMillPocket_6.Height = boxMillPocket_6_HSize()
        boxMillPocket_6_size.Text = boxMillPocket_6_HSize()
    End Sub
    Private Function boxMillPocket_6_HSize() As Integer
        ' The bottom is measured from the row's label rather than from the field.
        Return lblMillPocket_13.Top + lblMillPocket_13.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_6.Paint
        DrawBoxBorder(boxMillPocket_6, e)
    End Sub

    Private Sub boxMillPocket_7_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_7, btnMillPocket_10)
        TopCoord = btnMillPocket_10.Top + btnMillPocket_10.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_10.Width

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_14, SideMillOnly, 0)
        TopCoord = TopCoord + SideMillOnly.Height + m_Appearance.TopSpace2

        ' Rows given SideSpace0 as the last argument are the ones laid out right after an override
        ' check row. The leading rows pass 0.
        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_29, OverrideMaxSlotDepth, m_Appearance.SideSpace0)
        TopCoord = TopCoord + OverrideMaxSlotDepth.Height + m_Appearance.TopSpace2

        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_17, Slot_Depth_of_Cut, m_Appearance.SideSpace0)
        TopCoord = TopCoord + Slot_Depth_of_Cut.Height + m_Appearance.TopSpace2

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_30, OverrideSlotFeedrate, m_Appearance.SideSpace0)
        TopCoord = TopCoord + OverrideSlotFeedrate.Height + m_Appearance.TopSpace2

        FormatLine2(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_18, Slot_Feedrate_PM, Slot_Feedrate_PT, m_Appearance.SideSpace0, m_Appearance.TopSpace2)
        TopCoord = TopCoord + Slot_Feedrate_PM.Height + m_Appearance.TopSpace2

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_15, SideMillStepOver_Override, 0)
        TopCoord = TopCoord + Toolpath_CCW.Height + m_Appearance.TopSpace2

        FormatLine4(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_16, Side_mill_Stepover, Side_mill_Stepover_PCT, Label1, m_Appearance.SideSpace0)
        TopCoord = TopCoord + SideMillStepOver_Override.Height + m_Appearance.TopSpace2

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_19, Override_Ramp, 0)
        TopCoord = TopCoord + Override_Ramp.Height + m_Appearance.TopSpace2

        FormatLine2(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_31, Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, m_Appearance.SideSpace0, m_Appearance.TopSpace2)
        TopCoord = TopCoord + Ramp_Spindle_Speed_RPM.Height + m_Appearance.TopSpace2

        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_32, Dwell_After_Plunge, m_Appearance.SideSpace0)

        ' The initial height stops at the slot depth row, so the rows laid out below it fall
        ' outside the box until it is resized. boxMillPocket_7_HSize measures down to
        ' lblMillPocket_32 or lblMillPocket_19 instead.
        boxMillPocket_7.Height = Slot_Depth_of_Cut.Top + Slot_Depth_of_Cut.Height + m_Appearance.TopSpace
        boxMillPocket_7_size.Text = boxMillPocket_7.Height
    End Sub
    Private Function boxMillPocket_7_HSize() As Integer

        ' When the dwell row is visible, the box extends to it. Otherwise the box ends at the
        ' override-ramp row, and the ramp speed and dwell rows are cut off.
        If lblMillPocket_32.Visible Then
            Return lblMillPocket_32.Top + lblMillPocket_32.Height + m_Appearance.TopSpace
        End If

        Return lblMillPocket_19.Top + lblMillPocket_19.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_7.Paint
        DrawBoxBorder(boxMillPocket_7, e)
    End Sub

    Private Sub boxMillPocket_8_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_8, btnMillPocket_11)
        TopCoord = btnMillPocket_11.Top + btnMillPocket_11.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_11.Width

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_20, Plunge_Type, 0)
        TopCoord = TopCoord + Plunge_Type.Height + m_Appearance.TopSpace2

        ' The box has two rows, plunge type and ramp angle, and its height ends at the ramp angle
        ' label.
        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_21, Ramp_Angle, 0)

        boxMillPocket_8.Height = boxMillPocket_8_HSize()
        boxMillPocket_8_size.Text = boxMillPocket_8_HSize()
    End Sub
    Private Function boxMillPocket_8_HSize() As Integer
        Return lblMillPocket_21.Top + lblMillPocket_21.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_8.Paint
        DrawBoxBorder(boxMillPocket_8, e)
    End Sub

    Private Sub boxMillPocket_9_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_9, btnMillPocket_12)
        TopCoord = btnMillPocket_12.Top + btnMillPocket_12.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_12.Width
        ' The box has a single stock-to-leave row, and boxMillPocket_9_HSize ends the box TopSpace
        ' below its label.
        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_22, StockToLeave, 0)

        boxMillPocket_9.Height = boxMillPocket_9_HSize()
        boxMillPocket_9_size.Text = boxMillPocket_9_HSize()
    End Sub
    Private Function boxMillPocket_9_HSize() As Integer
        Return lblMillPocket_22.Top + lblMillPocket_22.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_9_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_9.Paint
        DrawBoxBorder(boxMillPocket_9, e)
    End Sub

    Private Sub boxMillPocket_10_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_10, btnMillPocket_13)
        TopCoord = btnMillPocket_13.Top + btnMillPocket_13.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_13.Width

        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_34, Depth_Of_Cut, 0)
        TopCoord = TopCoord + Depth_Of_Cut.Height + m_Appearance.TopSpace2

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_37, Incr_Depth_of_Cut, 0)
        TopCoord = TopCoord + Incr_Depth_of_Cut.Height + m_Appearance.TopSpace2

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, Label4, cbxFinalStepHeight, 0)
        TopCoord = TopCoord + cbxFinalStepHeight.Height + m_Appearance.TopSpace2

        FormatLine5(TopCoord, ComponentWidth, m_Appearance, Label8, FinalStepHeight, m_Appearance.SideSpace0)

        ' The initial height ends at the final-step-height combo row, which leaves the
        ' FinalStepHeight row outside the box.
        boxMillPocket_10.Height = cbxFinalStepHeight.Top + cbxFinalStepHeight.Height + m_Appearance.TopSpace
        boxMillPocket_10_size.Text = boxMillPocket_10.Height
    End Sub
    Private Function boxMillPocket_10_HSize() As Integer
        Dim hsize As Integer
        ' The height is first taken through the combo row. One more row height and TopSpace is
        ' added only when the FinalStepHeight field is visible.
        hsize = Label4.Top + Label4.Height + m_Appearance.TopSpace
        If FinalStepHeight.Visible Then
            hsize = hsize + Label8.Height + m_Appearance.TopSpace
        End If

        Return hsize
    End Function
    Private Sub boxMillPocket_10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_10.Paint
        DrawBoxBorder(boxMillPocket_10, e)
    End Sub

    Private Sub AccuracyBox_Appearance()
        Dim TopCoord, ComponentWidth As Integer
        InitializeGroupBox(m_Appearance, AccuracyBox, AccuracyButton)
        TopCoord = AccuracyButton.Top + AccuracyButton.Height + m_Appearance.TopSpace2
        ComponentWidth = AccuracyButton.Width
        ' The box has a single tolerance row, and AccuracyBox_HSize measures down to its label.
        FormatLine5(TopCoord, ComponentWidth, m_Appearance, ToleranceBox, Accuracy_Tolerance, 0)

        AccuracyBox.Height = AccuracyBox_HSize()
        AccuracyBox_size.Text = AccuracyBox_HSize()
    End Sub
    Private Function AccuracyBox_HSize() As Integer
        Return ToleranceBox.Top + ToleranceBox.Height + m_Appearance.TopSpace
    End Function
    Private Sub AccuracyBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AccuracyBox.Paint
        DrawBoxBorder(AccuracyBox, e)
    End Sub

    Private Sub boxMillPocket_11_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxMillPocket_11, btnMillPocket_14)
        TopCoord = btnMillPocket_14.Top + btnMillPocket_14.Height + m_Appearance.TopSpace2
        ComponentWidth = btnMillPocket_14.Width
        ' Each Z-limit row holds a label, a field and a button, and the box ends TopSpace below
        ' the bottom-limit field.
        FormatLine6(TopCoord, ComponentWidth, m_Appearance, lblMillPocket_24, Top_Z_Limit, btnMillPocket_19)
        TopCoord = TopCoord + Top_Z_Limit.Height + m_Appearance.TopSpace2

        FormatLine6(TopCoord, ComponentWidth, m_Appearance, Label2, Bottom_Z_Limit, Button1)

        boxMillPocket_11.Height = boxMillPocket_11_HSize()
        boxMillPocket_11_size.Text = boxMillPocket_11_HSize()
    End Sub
    Private Function boxMillPocket_11_HSize() As Integer
        Return Bottom_Z_Limit.Top + Bottom_Z_Limit.Height + m_Appearance.TopSpace
    End Function
    Private Sub boxMillPocket_11_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_11.Paint
        DrawBoxBorder(boxMillPocket_11, e)
    End Sub

    Private Sub boxToolPathBoundary_Appearance()
        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxToolPathBoundary, btnToolPathBoundary)
        ' InitializeToolPathBoundaryBox runs after the box has been initialised and before any of
        ' its rows are placed.
        InitializeToolPathBoundaryBox()

        TopCoord = btnToolPathBoundary.Top + btnToolPathBoundary.Height + m_Appearance.TopSpace2
        ComponentWidth = btnToolPathBoundary.Width

        FormatLine1(TopCoord, ComponentWidth, m_Appearance, lblBoundaryContour, cbxToolPathBoundary, 0)
        TopCoord = TopCoord + cbxToolPathBoundary.Height + m_Appearance.TopSpace2

        ' The feature row is given its slot between the contour and offset rows, and then it is
        ' hidden below.
        FormatLine6(TopCoord, ComponentWidth, m_Appearance, lblBoundaryFeature, txtBoundaryFeature, btnBoundaryFeature)
        TopCoord = TopCoord + txtBoundaryFeature.Height + m_Appearance.TopSpace2
        FormatLine5(TopCoord, ComponentWidth, m_Appearance, lblProfileOffset, txtProfileOffset, 0)

        lblBoundaryFeature.Visible = False
        txtBoundaryFeature.Visible = False
        btnBoundaryFeature.Visible = False

        boxToolPathBoundary.Height = boxToolPathBoundary_HSize()
        boxToolPathBoundary_size.Text = boxToolPathBoundary.Height
    End Sub
    Private Function boxToolPathBoundary_HSize() As Integer

        Dim hsize As Integer

        ' The height is a sum of row heights and gaps rather than a measure of a control's
        ' position. The button, the contour row and the offset row always count, and the feature
        ' row counts only while the combo text is exactly "Feature".
        hsize = btnToolPathBoundary.Top + btnToolPathBoundary.Height + m_Appearance.TopSpace2
        hsize = hsize + cbxToolPathBoundary.Height + m_Appearance.TopSpace2
        hsize = hsize + txtProfileOffset.Height + m_Appearance.TopSpace2

        If cbxToolPathBoundary.Text = "Feature" Then
            hsize = hsize + txtBoundaryFeature.Height + m_Appearance.TopSpace2
        End If

        Return hsize
    End Function
    Private Sub boxToolPathBoundary_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxToolPathBoundary.Paint
        DrawBoxBorder(boxToolPathBoundary, e)
    End Sub

    Private Sub boxIslandFeatures_Appearance()

        Dim TopCoord, ComponentWidth As Integer

        InitializeGroupBox(m_Appearance, boxIslandFeatures, btnIslandFeatures)

        ' The list starts only TopSpace below the button, unlike the TopSpace2 gap that the other
        ' boxes use.
        TopCoord = btnIslandFeatures.Top + btnIslandFeatures.Height + m_Appearance.TopSpace
        ComponentWidth = btnIslandFeatures.Width

        lbxBoundaryIslandFeatures.Top = TopCoord
        lbxBoundaryIslandFeatures.Left = m_Appearance.SideSpace1
        lbxBoundaryIslandFeatures.Width = m_Appearance.FormWidth - 2 * lbxBoundaryIslandFeatures.Left
        ' The island list spans the box width less SideSpace1 on each side, and it has a fixed
        ' height of 115.
        lbxBoundaryIslandFeatures.Height = 115

        boxIslandFeatures.Height = boxIslandFeatures_HSize()
        boxIslandFeatures_size.Text = boxIslandFeatures_HSize()
    End Sub
    Private Function boxIslandFeatures_HSize() As Integer
        ' The bottom padding is TopSpace2, where most boxes here use TopSpace.
        Return lbxBoundaryIslandFeatures.Top + lbxBoundaryIslandFeatures.Height + m_Appearance.TopSpace2
    End Function
    Private Sub boxIslandFeatures_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxIslandFeatures.Paint
        DrawBoxBorder(boxIslandFeatures, e)
    End Sub
#End Region

End Class
