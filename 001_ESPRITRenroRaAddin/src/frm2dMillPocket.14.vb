Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

#Region "MEMBER VARIABLES"

#End Region

#Region "Controls"
#End Region

#Region "Chip Control"
    ''' <summary>
    ''' The last three ByRef arguments are both inputs and outputs. The return value decides
    ''' whether the caller applies them.
    ''' </summary>
    Private Declare Ansi Function displayChipControlDialogEx Lib ".\RenroRaResources.dll" (ByVal clientVersion As Integer,
                                                                                         ByVal toolDiametger As Double, ByVal depthOfCut As Double,
                                                                                         ByVal numFlutes As Integer, ByRef spindleSpeed As Integer,
                                                                                         ByRef feedrate As Double, ByRef stepover As Double, ByVal metric As Boolean) As Integer

    Private Sub btnApplyChipControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyChipControl.Click
        ' recognize RPM or SMP changes
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Spindle_Speed_RPM.Name, ccCutSpeedRPM.Text, Utilities_General.Technology_User)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Spindle_Speed_SPM.Name, ccCutSpeedSPM.Text, Utilities_General.Technology_User)

        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Feedrate_PM.Name, ccXYFeedPM.Text, Utilities_General.Technology_User)

        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Feedrate_PT.Name, ccXYFeedPT.Text, Utilities_General.Technology_User)

        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Stepover.Name, ccStepover.Text, Utilities_General.Technology_User)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Stepover_PCT.Name, ccStepoverPercent.Text, Utilities_General.Technology_User)

        Dim dNDiameter As Double
        Dim dNCutterLength As Double
        Dim iNNumFlutes As Integer
        Dim moviNSpindleDirection As EspritConstants.espSpindleDirection

        ' Get the On Board tool data
        If Not Utilities_General.MillToolParameters(m_Document, ToolName.Text, dNDiameter, dNCutterLength, iNNumFlutes, moviNSpindleDirection, "-666") Then
            ' The calculator values were already copied into the main fields above. When the
            ' tool lookup fails those stay applied, but the ramp, high and slot feedrates are
            ' not recomputed.
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Sub
        End If

        ' We will support ONLY SPINDLE SPEED AND FEED RATE PT - NO other mixes
        ' SINCE wEARE USED PT - GO COMPUTE THE PRIMARY ONES AGAIN.....
        Dim dFeedRatePM As Double
        Dim dFeedRatePT As Double
        Dim dCutSpeedRPM As Double

        ' Get the RAMP information and divide the RPM by the number of flutes--
        dCutSpeedRPM = Utilities_Form.ForceToDouble(ccCutSpeedRPM.Text)

        ' PM is cleared before each of the three groups so one group's result is never fed
        ' into the next ComputeFeedrate call. The RPM used is the calculator value just copied
        ' into Spindle_Speed_RPM.
        dFeedRatePM = 0.0
        dFeedRatePT = Utilities_Form.ForceToDouble(Ramp_Feedrate_PT.Text)
        Utilities_Math.ComputeFeedrate(dFeedRatePM, dFeedRatePT, iNNumFlutes, dCutSpeedRPM)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Ramp_Feedrate_PM.Name, Utilities_Form.FormatDouble(dFeedRatePM), Utilities_General.Technology_User)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Ramp_Feedrate_PT.Name, Utilities_Form.FormatDouble(dFeedRatePT), Utilities_General.Technology_User)

        dFeedRatePM = 0.0
        dFeedRatePT = Utilities_Form.ForceToDouble(High_Feedrate_PT.Text)
        Utilities_Math.ComputeFeedrate(dFeedRatePM, dFeedRatePT, iNNumFlutes, dCutSpeedRPM)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, High_Feedrate_PM.Name, Utilities_Form.FormatDouble(dFeedRatePM), Utilities_General.Technology_User)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, High_Feedrate_PT.Name, Utilities_Form.FormatDouble(dFeedRatePT), Utilities_General.Technology_User)

        dFeedRatePM = 0.0
        dFeedRatePT = Utilities_Form.ForceToDouble(Slot_Feedrate_PT.Text)
        Utilities_Math.ComputeFeedrate(dFeedRatePM, dFeedRatePT, iNNumFlutes, dCutSpeedRPM)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Slot_Feedrate_PM.Name, Utilities_Form.FormatDouble(dFeedRatePM), Utilities_General.Technology_User)
        Utilities_Form.UpdateControlText(m_FormControls, m_FormControls_Save, Slot_Feedrate_PT.Name, Utilities_Form.FormatDouble(dFeedRatePT), Utilities_General.Technology_User)

    End Sub

    Private Sub btnChipThicknessControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChipThicknessControl.Click
        Dim clientVersion As Integer
        Dim dNDiameter As Double
        Dim dNCutterLength As Double
        Dim iNNumFlutes As Integer
        Dim moviNSpindleDirection As EspritConstants.espSpindleDirection

        Dim dNDepthOfCut As Double
        Dim dNStepover As Double
        Dim bMetric As Boolean

        ' Get the On Board tool data
        If Not Utilities_General.MillToolParameters(m_Document, ToolName.Text, dNDiameter, dNCutterLength, iNNumFlutes, moviNSpindleDirection, "-666") Then
            MsgBox("...CANNOT get tool parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Sub
        End If

        clientVersion = &H12C0000
        dNDepthOfCut = Utilities_Form.ForceToDouble(Depth_Of_Cut.Text)
        ' The DLL takes spindle speed as an Integer, so it is read as a whole number rather
        ' than a Double.
        Dim iNSpindleSpeed As Integer = Utilities_Form.ForceToInteger(Spindle_Speed_RPM.Text)
        Dim dNFeedrate As Double = Utilities_Form.ForceToDouble(Feedrate_PM.Text)
        dNStepover = Utilities_Form.ForceToDouble(Stepover.Text)

        ' Only espMetric counts as metric; every other system unit is sent as non-metric.
        If m_Document.SystemUnit = EspritConstants.espUnitType.espMetric Then
            bMetric = True
        Else
            bMetric = False
        End If


        ' Spindle speed, feedrate and stepover go in with the form's current values and come
        ' back changed by reference. Only a return of 0 applies them; any other result leaves
        ' the form untouched.
        If 0 = displayChipControlDialogEx(clientVersion, dNDiameter, dNDepthOfCut, iNNumFlutes, iNSpindleSpeed, dNFeedrate, dNStepover, bMetric) Then

            Spindle_Speed_RPM.Text = Format(iNSpindleSpeed, "")
            Feedrate_PM.Text = Utilities_Form.FormatDouble(dNFeedrate)
            Stepover.Text = Utilities_Form.FormatDouble(dNStepover)

            ' The fields just set become the masters, so the recompute derives SPM, PT and
            ' percent from them rather than the other way round. The texts must be set before
            ' this and before ComputeFeedsAndSpeeds.
            Utilities_Form.MakeMasterSlaveControl(Spindle_Speed_RPM, Spindle_Speed_SPM)   ' changes direction
            Utilities_Form.MakeMasterSlaveControl(Feedrate_PM, Feedrate_PT)               ' changes direction
            Utilities_Form.MakeMasterSlaveControl(Stepover, Stepover_PCT)                 ' changes direction
            ComputeFeedsAndSpeeds(Nothing, "PM")  ' update all SPM, PT, etc.
        End If
    End Sub


#End Region


#Region "Props and Functions"
    ''' <summary>
    ''' One handler covers every listed combo box so they all share the same Escape behaviour.
    ''' </summary>
    Private Sub ProcessComboBoxEscapeKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolName.KeyDown,
                   UseFeedAndSpeed.KeyDown, Override_Ramp.KeyDown, SideMillStepOver_Override.KeyDown,
                   OverrideMaxSlotDepth.KeyDown, OverrideSlotFeedrate.KeyDown,
                   cbxReadTaperFromFeature.KeyDown, cboxHeadID.KeyDown, cboxSpindleName.KeyDown,
                   FeedUnit.KeyDown
        Utilities_Form.OverrideComboBoxEscapeKey(sender, e)
    End Sub


    Private Sub Toolpath_CCW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Toolpath_CCW.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlClimbConventional_Image)
    End Sub

    Private Sub Plunge_Type_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Plunge_Type.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlRampHelix_Image)
        With Me
            If Utilities_General.IsEscKey(e) Then
                ' The label holds the box's default height as text. It must be a whole number
                ' or the conversion throws.
                .boxMillPocket_8.Height = CType(.boxMillPocket_8_size.Text, Int32)
                ' Boxes are restacked with 5-pixel gaps. Outside Rest technology, box 9 sits
                ' under box 8 with a gap of m_TechTypeFactor * 5. For example, box 8 at Top
                ' 100 and Height 60 with a factor of 2 puts box 9 at 170. For Rest, box 9 is
                ' skipped and box 10 follows box 8.
                If Not Utilities_API.IsRest(m_TechType) Then
                    .boxMillPocket_9.Top = .boxMillPocket_8.Top + .boxMillPocket_8.Height + m_TechTypeFactor * 5
                    .boxMillPocket_10.Top = .boxMillPocket_9.Top + .boxMillPocket_9.Height + 5
                    .boxMillPocket_7.Top = .boxMillPocket_10.Top + .boxMillPocket_10.Height + 5
                Else
                    .boxMillPocket_10.Top = .boxMillPocket_8.Top + .boxMillPocket_8.Height + 5
                    .boxMillPocket_7.Top = .boxMillPocket_10.Top + .boxMillPocket_10.Height + 5
                End If
            End If
        End With
    End Sub

    Private Sub cboxIncrementalDepth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboxIncrementalDepth.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlIncrementalDepth)
    End Sub

    Private Sub cboxTypeOfWork_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboxTypeOfWork.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlTypeOfWork_Image)
        With Me
            If Utilities_General.IsEscKey(e) Then
                ' The island box moves up by the same 10 the rotary box shrinks, which keeps
                ' the gap between them. Each further Escape press shrinks both again.
                .boxRotaryMachining.Height -= 10
                .boxIslandFeatures.Top -= 10
            End If
        End With
    End Sub

    Private Sub WorkType_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WorkType.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlWorkType_Image)
        With Me
            If Utilities_General.IsEscKey(e) Then
                ' This is the same coupling as the type-of-work Escape, with 40 instead of 10.
                ' The two amounts must stay equal.
                .boxRotaryMachining.Height -= 40
                .boxIslandFeatures.Top -= 40
            End If
        End With
    End Sub


    Private Sub Machining_Priority_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Machining_Priority.KeyDown
        Call Utilities_Form.OverridePictureBoxEscapeKey(e, Me.pnlRegionZLevel_Image)
        With Me
            If Utilities_General.IsEscKey(e) Then
                ' Restores the height computed by boxMillPocket_13_HSize instead of a fixed
                ' value.
                .boxMillPocket_13.Height = boxMillPocket_13_HSize()
            End If
        End With
    End Sub

    Private Sub lbxIslandFeatures_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbxIslandFeatures.KeyDown
        With e
            ' Delete in the island list does the same as the context menu's Delete item.
            If .KeyCode = Windows.Forms.Keys.Delete Then
                Call DeleteToolStripMenuItem_Click(sender, e)
                ' Marking the key handled stops the Delete press from being processed further
                ' once the delete handler has run.
                .Handled = True
            End If
        End With
    End Sub


    Private Sub boxPolarInterpolation_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxPolarInterpolation.Paint
        Call Utilities_Form.DrawBoxBorder(Me.boxPolarInterpolation, e)
    End Sub

    Private Sub Rotary_Rollup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An upper bound of 5 gives six slots, 0 to 5. m_Boxes is filled in this order before
        ' SetUpTimer starts.
        ReDim m_Boxes(5)
        m_Boxes(0) = boxPolarInterpolation
        m_Boxes(1) = boxMillPocket_6
        m_Boxes(2) = boxMillPocket_8
        m_Boxes(3) = boxMillPocket_9
        m_Boxes(4) = boxMillPocket_10
        m_Boxes(5) = boxMillPocket_7
        ' The label text must be a whole number or Convert.ToInt32 throws.
        m_boxHeight = Convert.ToInt32(boxPolarInterpolation_size.Text)
        SetUpTimer(Rotary_Rollup)
    End Sub


#End Region


End Class
