Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

#Region "MEMBER VARIABLES"

    ''' <summary>
    ''' Which field of a pair was edited, as AdjustFeedrates and AdjustSpindles read their whh argument:
    ''' 1 is the per-minute (or RPM) field, anything else the per-tooth (or SPM) field.
    ''' </summary>
    Private Enum eFeedsType
        ePM = 1
        ePT = 2
    End Enum

    ''' <summary>
    ''' Technology types compared with m_TechType; rotary machining is the wrap pocket, 389.
    ''' </summary>
    Private Enum eTechn
        eRotaryMachining = 389
    End Enum

    '' The designer's texts of m_FormControls, kept by the first InitializeFormWithDefaults
    Private m_FormControls_Default() As String

    '' The graphic picks: the OnAdd of each takes the picked objects into its field
    Private WithEvents SelectionSet_RapidPlaneZ As Esprit.SelectionSet
    Private WithEvents SelectionSet_TotalDepth As Esprit.SelectionSet
    Private WithEvents SelectionSet_TopMaterialZ As Esprit.SelectionSet
    Private WithEvents SelectionSet_IslandSelects As Esprit.SelectionSet

#End Region

#Region "Controls"

    ''' <summary>
    ''' Puts the default values into the form: the designer's texts, kept from the first call (the
    ''' constructor, before anything is loaded), and the engine's defaults for the document's units
    ''' where they differ by unit. Returns False when the form has no parameter controls.
    ''' </summary>
    Private Function InitializeFormWithDefaults() As Boolean
        If m_FormControls Is Nothing Then Return False
        If m_FormControls_Default Is Nothing Then InitializeFormControls_Save(m_FormControls, m_FormControls_Default)

        For i As Integer = 0 To UBound(m_FormControls)
            If BasicControl(m_FormControls(i)) Then
                m_FormControls(i).Text = m_FormControls_Default(i)
                If Not TypeOf m_FormControls(i) Is Label Then m_FormControls(i).BackColor = Technology_Defaults
            End If
        Next

        Dim Defaults As New RenroraParameters(m_Document.SystemUnit, VMU_OperationType.MillPocket_2X)
        Rapid_Plane_Z.Text = Defaults.getParameter(VMU_Parameter.Rapid_Plane_Z)
        Plunge_Clearance.Text = Defaults.getParameter(VMU_Parameter.Plunge_Clearance)
        Reposition_Clearance.Text = Defaults.getParameter(VMU_Parameter.Reposition_Clearance)
        XY_StockToLeave.Text = Defaults.getParameter(VMU_Parameter.XY_StockToLeave)
        Z_StockToLeave.Text = Defaults.getParameter(VMU_Parameter.Z_StockToLeave)
        RotaryMachineTolerance.Text = Defaults.getParameter(VMU_Parameter.Cut_Tolerance)
        ' The surface speed, the XY and Z per-tooth feeds and the stepover percents start empty, so the RPM,
        ' the per-minute feeds and the stepovers are the masters of their pairs when a tool is
        ' picked (MakeMasterSlaveControl makes the empty control the slave); a 0 there would be
        ' taken as the master and zero its partner (a stepover of 0.001 % of the tool).
        For Each Slave As Control In {Spindle_Speed_SPM, Feedrate_PT, Ramp_Feedrate_PT, Stepover_PCT, Side_mill_Stepover_PCT}
            Slave.Text = ""
        Next
        MakeMasterSlaveControl(Stepover, Stepover_PCT) : MakeMasterSlaveControl(Side_mill_Stepover, Side_mill_Stepover_PCT)

        Return True
    End Function

    ''' <summary>
    ''' Applies the rules of the override choices (the SideMillOnly pictures and the
    ''' SelectedIndexChanged handlers of the override combos) to the values just loaded, without
    ''' marking them as the user's.
    ''' </summary>
    Private Sub InitializeOverrideBox()
        Dim slots As Boolean = (SideMillOnly.Text <> "Yes")
        lblMillPocket_29.Visible = slots : OverrideMaxSlotDepth.Visible = slots
        lblMillPocket_30.Visible = slots : OverrideSlotFeedrate.Visible = slots
        lblMillPocket_17.Visible = slots : Slot_Depth_of_Cut.Visible = slots
        lblMillPocket_18.Visible = slots : Slot_Feedrate_PM.Visible = slots : Slot_Feedrate_PT.Visible = slots

        Slot_Depth_of_Cut.Enabled = (OverrideMaxSlotDepth.Text <> "No")
        lblMillPocket_17.ForeColor = If(Slot_Depth_of_Cut.Enabled, Color.Black, Color.Gray)
        Slot_Feedrate_PM.Enabled = (OverrideSlotFeedrate.Text <> "No")
        Slot_Feedrate_PT.Enabled = Slot_Feedrate_PM.Enabled
        lblMillPocket_18.ForeColor = If(Slot_Feedrate_PM.Enabled, Color.Black, Color.Gray)

        Dim sideMill As Boolean = (SideMillStepOver_Override.Text <> "No")
        lblMillPocket_16.Visible = sideMill : Side_mill_Stepover.Visible = sideMill
        Side_mill_Stepover_PCT.Visible = sideMill : Label1.Visible = sideMill

        Dim ramp As Boolean = (Override_Ramp.Text <> "No")
        lblMillPocket_31.Visible = ramp : lblMillPocket_32.Visible = ramp
        Ramp_Spindle_Speed_RPM.Visible = ramp : Ramp_Spindle_Speed_SPM.Visible = ramp : Dwell_After_Plunge.Visible = ramp
    End Sub

    ''' <summary>
    ''' Hands every speed, feed, stepover and slot field to the shared helper, which updates them in
    ''' place together with the colour arrays.
    ''' </summary>
    Private Sub ComputeFeedsAndSpeeds(Optional ByVal SuppressRPM As String = Nothing, Optional ByVal whhFeeds As String = "PM")
        Call Utilities_Form.ComputeMachiningParameters( _
            m_Document, _
            Me.ToolName.Text, _
            Me.Spindle_Speed_RPM, _
            Me.Spindle_Speed_SPM, _
            Me.Ramp_Spindle_Speed_RPM, _
            Me.Ramp_Spindle_Speed_SPM, _
            Me.Feedrate_PM, _
            Me.Feedrate_PT, _
            Me.Ramp_Feedrate_PM, _
            Me.Ramp_Feedrate_PT, _
            Me.High_Feedrate_PM, _
            Me.High_Feedrate_PT, _
            Me.Slot_Feedrate_PM, _
            Me.Slot_Feedrate_PT, _
            Me.Depth_Of_Cut, _
            Me.Slot_Depth_of_Cut, _
            Me.OverrideMaxSlotDepth, _
            Me.OverrideSlotFeedrate, _
            Me.Stepover, _
            Me.Stepover_PCT, _
            Me.Side_mill_Stepover, _
            Me.Side_mill_Stepover_PCT, _
            Me.m_FormControls, _
            Me.m_FormControls_Save _
        )
    End Sub

    ''' <summary>
    ''' Keeps the previous operation's ID (none while it is negative) in lbxPrevious_OperationID too.
    ''' </summary>
    Private Sub Previous_OperationID_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Previous_OperationID.TextChanged
        lbxPrevious_OperationID.Items.Clear()
        If IsNumeric(Previous_OperationID.Text) AndAlso CInt(Previous_OperationID.Text) >= 0 Then lbxPrevious_OperationID.Items.Add(Previous_OperationID.Text)
    End Sub

    ''' <summary>
    ''' Starts a graphic pick: DisableSelects puts a new active selection set in place, which gets the
    ''' prompt; the caller keeps it in the WithEvents field whose OnAdd takes the picks.
    ''' </summary>
    Private Function StartPick(ByVal Prompt As String) As Esprit.SelectionSet
        DisableSelects()
        m_SelectionSet.DigitizePrompt = Prompt
        Return m_SelectionSet
    End Function

    Private Sub btnMillPocket_17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMillPocket_17.Click
        SelectionSet_RapidPlaneZ = StartPick("Select a point at the full clearance Z")
    End Sub
    Private Sub btnMillPocket_18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMillPocket_18.Click
        SelectionSet_TotalDepth = StartPick("Select a point at the bottom of the pocket")
    End Sub
    Private Sub btnMillPocket_19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMillPocket_19.Click
        SelectionSet_TopMaterialZ = StartPick("Select a point at the top of the material")
    End Sub
    Private Sub lbxIslandFeatures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbxIslandFeatures.Click
        SelectionSet_IslandSelects = StartPick("Select the island features")
    End Sub

    ''' <summary>
    ''' Each pick ends by letting go of its selection set, so later picks no longer reach its OnAdd.
    ''' </summary>
    Private Sub SelectionSet_RapidPlaneZ_OnAbort() Handles SelectionSet_RapidPlaneZ.OnAbort
        SelectionSet_RapidPlaneZ = Nothing
    End Sub
    Private Sub SelectionSet_TotalDepth_OnAbort() Handles SelectionSet_TotalDepth.OnAbort
        SelectionSet_TotalDepth = Nothing
    End Sub
    Private Sub SelectionSet_TopMaterialZ_OnAbort() Handles SelectionSet_TopMaterialZ.OnAbort
        SelectionSet_TopMaterialZ = Nothing
    End Sub
    Private Sub SelectionSet_IslandSelects_OnAbort() Handles SelectionSet_IslandSelects.OnAbort
        SelectionSet_IslandSelects = Nothing
    End Sub

    ''' <summary>
    ''' Same arguments as calculateMachiningParameters_dummy, computed by m_ChipControl: a value left
    ''' at zero is derived from its partner (RPM from SPM or SPM from RPM, feed per minute from feed
    ''' per tooth or the reverse, and the stepover from its percent of the tool diameter or the
    ''' reverse). The chip thickness and the removal rate go through ChipCalculations.
    ''' </summary>
    Private Sub calculateMachiningParameters(ByVal toolDiameter As Double, ByVal stepDown As Double, ByVal numberOfFlutes As Integer, ByVal isMetric As Boolean, ByRef cutSpeedRPM As Double, ByRef cutSpeedSFM As Double, ByRef feedPM As Double, ByRef feedPT As Double, ByRef stepover As Double, ByRef chipThickness As Double, ByRef materialRemovalRate As Double)
        Dim Units As EspritConstants.espUnitType = If(isMetric, EspritConstants.espUnitType.espMetric, EspritConstants.espUnitType.espInch)
        Dim sRPM, sSPM, sPM, sPT, sStepover, sPercent As String
        Dim sChip As String = CStr(chipThickness)
        Dim sRate As String = CStr(materialRemovalRate)

        m_ChipControl.InitializeParameterValues(CStr(cutSpeedRPM), CStr(cutSpeedSFM), CStr(feedPM), CStr(feedPT), CStr(stepover), ccStepoverPercent.Text, toolDiameter, numberOfFlutes, Units)
        ' Speeds first, since the feeds are computed from the RPM.
        If cutSpeedRPM = 0 And cutSpeedSFM <> 0 Then
            m_ChipControl.ComputeSpeedRPM()
        ElseIf cutSpeedSFM = 0 And cutSpeedRPM <> 0 Then
            m_ChipControl.ComputeSpeedSPM()
        End If
        If feedPM = 0 Then
            m_ChipControl.ComputeFeedPM()
        ElseIf feedPT = 0 Then
            m_ChipControl.ComputeFeedPT()
        End If
        If stepover = 0 Then
            m_ChipControl.ComputeStepover()
        Else
            m_ChipControl.ComputeStepoverPercent()
        End If
        m_ChipControl.ChipCalculations(sChip, sRate)

        m_ChipControl.OutputParameter(sRPM, sSPM, sPM, sPT, sStepover, sPercent, toolDiameter, numberOfFlutes, Units)
        cutSpeedRPM = ForceToDouble(sRPM)
        cutSpeedSFM = ForceToDouble(sSPM)
        feedPM = ForceToDouble(sPM)
        feedPT = ForceToDouble(sPT)
        stepover = ForceToDouble(sStepover)
        chipThickness = ForceToDouble(sChip)
        materialRemovalRate = ForceToDouble(sRate)
    End Sub

#End Region

#Region "Chip Control"
    ' Second copy of the Declare in frm2dMillPocket.vb, which is the one built (a class declares it once).
#If False Then
    ''' <summary>
    ''' The last three ByRef arguments are both inputs and outputs. The return value decides
    ''' whether the caller applies them.
    ''' </summary>
    Private Declare Ansi Function displayChipControlDialogEx Lib ".\RenroRaResources.dll" (ByVal clientVersion As Integer,
                                                                                         ByVal toolDiametger As Double, ByVal depthOfCut As Double,
                                                                                         ByVal numFlutes As Integer, ByRef spindleSpeed As Integer,
                                                                                         ByRef feedrate As Double, ByRef stepover As Double, ByVal metric As Boolean) As Integer
#End If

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
