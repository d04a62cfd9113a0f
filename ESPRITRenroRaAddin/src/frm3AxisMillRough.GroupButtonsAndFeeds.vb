' Event handlers and feed-and-speed routines for the frm3AxisMillRough form, written as part of
' that partial class. Each group button rebuilds the shared m_Boxes array from its own box and the
' boxes below it in its group. It then sets m_boxHeight from a size value and passes its own
' button to SetUpTimer, so both fields must be filled before that call. ComputeSlotControls and
' ComputeFeedsAndSpeeds pass the tool named in ToolName and the form's speed, feed, depth and
' stepover boxes to shared routines in Utilities_Form. ComputeFeedsAndSpeeds_original does the
' same work inline: it reads tool data from m_Document, converts between the SPM and RPM boxes and
' between the PM and PT feed boxes, derives stepovers and slot values, and then marks the computed
' boxes with UpdateControlColor.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " 3AxisMillRough "

Partial Public Class frm3AxisMillRough

    Inherits System.Windows.Forms.Form

    '---- Set up boxes to be turned on and off

    Private Sub btnMillPocket_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMillPocket_3.Click
        ' ReDim without Preserve discards the previous list, so each click replaces m_Boxes with
        ' only the boxes named here; the bound is the last index, so ReDim m_Boxes(1) gives two
        ' slots. Convert.ToInt32 throws FormatException if the size box is empty or not a whole
        ' number, before SetUpTimer is reached.
        ReDim m_Boxes(1)
        m_Boxes(0) = boxMillPocket_3
        m_Boxes(1) = boxMillPocket_4
        m_boxHeight = Convert.ToInt32(boxMillPocket_3_size.Text)
        SetUpTimer(btnMillPocket_3)
    End Sub

    ''' <summary>
    ''' Same pattern with only the last box of the group; every handler here fills m_Boxes and
    ''' m_boxHeight before calling SetUpTimer, so SetUpTimer sees the list for the button just
    ''' clicked.
    ''' </summary>
    Private Sub btnMillPocket_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_4.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = Me.boxMillPocket_4
        m_boxHeight = Convert.ToInt32(boxMillPocket_4_size.Text)
        SetUpTimer(btnMillPocket_4)
    End Sub

    Private Sub btnMillPocket_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_9.Click
        ' The six boxes form the chain boxMillPocket_6, _8, _9, _10, AccuracyBox, boxMillPocket_7;
        ' the handlers for btnMillPocket_11, _12, _13 and AccuracyButton each list the tail of
        ' this chain from their own box, so a box added to the chain must be added to every
        ' handler above its position.
        ReDim m_Boxes(5)
        m_Boxes(0) = Me.boxMillPocket_6
        m_Boxes(1) = Me.boxMillPocket_8
        m_Boxes(2) = Me.boxMillPocket_9
        m_Boxes(3) = Me.boxMillPocket_10
        m_Boxes(4) = Me.AccuracyBox
        m_Boxes(5) = Me.boxMillPocket_7
        ' The height comes from the size of the first box in the list, as in the other handlers.
        m_boxHeight = Convert.ToInt32(boxMillPocket_6_size.Text)
        SetUpTimer(btnMillPocket_9)
        ' Only this handler calls ConfigureTabPages, and it does so after SetUpTimer has been
        ' given the new list.
        ConfigureTabPages()
    End Sub

    Private Sub btnMillPocket_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_10.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = Me.boxMillPocket_7
        ' Unlike the handlers that parse a size text box, this converts the boxMillPocket_7_HSize
        ' value directly.
        m_boxHeight = Convert.ToInt32(Me.boxMillPocket_7_HSize)
        SetUpTimer(btnMillPocket_10)
    End Sub

    Private Sub btnMillPocket_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_11.Click
        ReDim m_Boxes(4)
        m_Boxes(0) = Me.boxMillPocket_8
        m_Boxes(1) = Me.boxMillPocket_9
        m_Boxes(2) = Me.boxMillPocket_10
        m_Boxes(3) = Me.AccuracyBox
        m_Boxes(4) = Me.boxMillPocket_7
        m_boxHeight = Convert.ToInt32(boxMillPocket_8_size.Text)
        SetUpTimer(btnMillPocket_11)
    End Sub

    Private Sub btnMillPocket_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_12.Click
        ReDim m_Boxes(3)
        m_Boxes(0) = Me.boxMillPocket_9
        m_Boxes(1) = Me.boxMillPocket_10
        m_Boxes(2) = Me.AccuracyBox
        m_Boxes(3) = Me.boxMillPocket_7
        m_boxHeight = Convert.ToInt32(boxMillPocket_9_size.Text)
        SetUpTimer(btnMillPocket_12)
    End Sub

    Private Sub btnMillPocket_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_13.Click
        ReDim m_Boxes(2)
        m_Boxes(0) = Me.boxMillPocket_10
        m_Boxes(1) = Me.AccuracyBox
        m_Boxes(2) = Me.boxMillPocket_7
        m_boxHeight = Convert.ToInt32(boxMillPocket_10_size.Text)
        SetUpTimer(btnMillPocket_13)
    End Sub

    Private Sub AccuracyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccuracyButton.Click
        ReDim m_Boxes(1)
        m_Boxes(0) = Me.AccuracyBox
        m_Boxes(1) = Me.boxMillPocket_7
        m_boxHeight = Convert.ToInt32(AccuracyBox_size.Text)
        SetUpTimer(AccuracyButton)
    End Sub

    Private Sub btnMillPocket_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_14.Click
        ' boxIslandFeatures is listed only while it is visible, so the array holds four boxes when
        ' it is shown and three when it is hidden.
        If boxIslandFeatures.Visible Then
            ReDim m_Boxes(3)
            m_Boxes(0) = Me.boxMillPocket_11
            m_Boxes(1) = Me.boxToolPathBoundary
            m_Boxes(2) = Me.boxIslandFeatures
            m_Boxes(3) = Me.boxStockAutomation
        Else
            ReDim m_Boxes(2)
            m_Boxes(0) = Me.boxMillPocket_11
            m_Boxes(1) = Me.boxToolPathBoundary
            m_Boxes(2) = Me.boxStockAutomation
        End If
        m_boxHeight = Convert.ToInt32(boxMillPocket_11_size.Text)
        SetUpTimer(btnMillPocket_14)
    End Sub

    Private Sub btnToolPathBoundary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToolPathBoundary.Click
        ' Same visibility rule as btnMillPocket_14_Click: three boxes with island features shown,
        ' two without.
        If boxIslandFeatures.Visible Then
            ReDim m_Boxes(2)
            m_Boxes(0) = Me.boxToolPathBoundary
            m_Boxes(1) = Me.boxIslandFeatures
            m_Boxes(2) = Me.boxStockAutomation
        Else
            ReDim m_Boxes(1)
            m_Boxes(0) = Me.boxToolPathBoundary
            m_Boxes(1) = Me.boxStockAutomation
        End If
        m_boxHeight = Convert.ToInt32(Me.boxToolPathBoundary_HSize)
        SetUpTimer(btnToolPathBoundary)
    End Sub

    Private Sub btnIslandFeatures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIslandFeatures.Click
        ReDim m_Boxes(1)
        m_Boxes(0) = Me.boxIslandFeatures
        m_Boxes(1) = Me.boxStockAutomation
        m_boxHeight = Convert.ToInt32(boxIslandFeatures_size.Text)
        SetUpTimer(btnIslandFeatures)
    End Sub

    Private Sub btnStockAutomation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockAutomation.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = Me.boxStockAutomation
        m_boxHeight = Convert.ToInt32(boxStockAutomation_size.Text)
        SetUpTimer(btnStockAutomation)
    End Sub

    Private Sub btnMillPocket_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_15.Click
        ' boxMillPocket_12 and boxMillPocket_13 form a separate two-box group, apart from the
        ' chains above.
        ReDim m_Boxes(1)
        m_Boxes(0) = Me.boxMillPocket_12
        m_Boxes(1) = Me.boxMillPocket_13
        m_boxHeight = Convert.ToInt32(boxMillPocket_12_size.Text)
        SetUpTimer(btnMillPocket_15)
    End Sub

    Private Sub btnMillPocket_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMillPocket_16.Click
        ReDim m_Boxes(0)
        m_Boxes(0) = Me.boxMillPocket_13
        m_boxHeight = Convert.ToInt32(boxMillPocket_13_size.Text)
        SetUpTimer(btnMillPocket_16)
    End Sub

    ''' <summary>
    ''' Fills the slot controls for the tool named in ToolName through
    ''' Utilities_Form.ComputeSlotTriple.
    ''' </summary>
    Private Sub ComputeSlotControls()
        Dim toolDiameter As Double
        Dim cornerRadius As Double
        Dim RPM As Integer
        Dim spindleDirection As EspritConstants.espSpindleDirection

        Dim bHaveParams As Boolean = Utilities_General.MillToolParameters(m_Document, Me.ToolName.Text, toolDiameter, cornerRadius, RPM, spindleDirection, "-666")
        ' When the tool lookup fails the method returns before touching any control, so the slot
        ' boxes keep their previous text and colors.
        If (bHaveParams = False) Then Exit Sub

        ' The tool diameter and the integer from the lookup go in with the main speed, feed,
        ' stepover and depth boxes, the two override boxes and the three slot boxes;
        ' m_FormControls and m_FormControls_Save are the same pair that UpdateControlColor
        ' receives in ComputeFeedsAndSpeeds_original.
        Call Utilities_Form.ComputeSlotTriple( _
                toolDiameter, _
                RPM, _
                Me.Spindle_Speed_RPM, _
                Me.Feedrate_PM, _
                Me.Stepover, _
                Me.Depth_Of_Cut, _
                Me.OverrideMaxSlotDepth, _
                Me.OverrideSlotFeedrate, _
                Me.m_FormControls, _
                Me.m_FormControls_Save, _
                Me.Slot_Depth_of_Cut, _
                Me.Slot_Feedrate_PM, _
                Me.Slot_Feedrate_PT _
            )
    End Sub

    ''' <summary>
    ''' Hands all the work to Utilities_Form.ComputeMachiningParameters, giving it the document, the
    ''' tool name, every speed, feed, depth and stepover box, and the two control collections.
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
    ''' Computes speeds, feeds, stepovers and slot values inline. SuppressRPM names an RPM box whose
    ''' typed value is kept instead of being recomputed from its SPM box; whhFeeds = "PT" derives
    ''' every PT feed from its PM feed, while any other value lets each filled PT box decide its PM
    ''' box.
    ''' </summary>
    Private Sub ComputeFeedsAndSpeeds_original(Optional ByVal SuppressRPM As String = Nothing, Optional ByVal whhFeeds As String = "PM")

        Dim toolDiameter As Double
        Dim cornerRadius As Double
        Dim RPM As Integer
        Dim rampRPM As Integer
        Dim ptsPerInch As Integer
        Dim spindleDirection As EspritConstants.espSpindleDirection
        Dim sideMillDOC As Double
        Dim slotFPM As Double
        Dim doCompute As Boolean

        ' ptsPerInch receives the lookup's integer output and goes, with RPM, into every PM/PT
        ' conversion below; when the lookup fails only the zeroing branch runs.
        Dim bHaveParams As Boolean = Utilities_General.MillToolParameters(m_Document, Me.ToolName.Text, toolDiameter, cornerRadius, ptsPerInch, spindleDirection, "-666")
        If (bHaveParams = True) Then
            ' RPM is read here and takes the new value whenever the RPM is recomputed from SPM just
            ' after, so every feed conversion below uses the current speed.
            ' Convert.ToInt32 throws on empty or non-integer text.
            RPM = Convert.ToInt32(Me.Spindle_Speed_RPM.Text)
            ' rampRPM is used only to fill an empty ramp SPM box, the one case where the ramp RPM
            ' text is not recomputed, so it never needs refreshing.
            rampRPM = Convert.ToInt32(Me.Ramp_Spindle_Speed_RPM.Text)

            ' Compute Cut Speed (SPM and RPM)
            If (Me.Spindle_Speed_SPM.Text = "") Then
                ' An empty SPM box is filled from the RPM just read and RPM stays as typed;
                ' SuppressRPM has no effect in this case.
                Me.Spindle_Speed_SPM.Text = Convert.ToString(Utilities_Math.ComputeCutSpeedSPM(toolDiameter, RPM, m_Document.SystemUnit))
            Else
                ' With no SuppressRPM the RPM box is recomputed from SPM; only the exact string
                ' "Spindle_Speed_RPM" keeps the typed main RPM, and any other string still
                ' recomputes.
                If (SuppressRPM Is Nothing) Then
                    doCompute = True
                Else
                    doCompute = Not (SuppressRPM = "Spindle_Speed_RPM")
                End If
                If doCompute Then
                    ' The SPM text is parsed as Double and rounded to Integer first;
                    ' Convert.ToInt32 rounds halves to the even neighbour, so 250.5 becomes 250
                    ' and 251.5 becomes 252.
                    RPM = Utilities_Math.ComputeCutSpeedRPM(toolDiameter, Convert.ToInt32(Convert.ToDouble(Me.Spindle_Speed_SPM.Text)), m_Document.SystemUnit)
                    Me.Spindle_Speed_RPM.Text = Convert.ToString(RPM)
                End If
            End If
            If (Me.Ramp_Spindle_Speed_SPM.Text = "") Then
                Me.Ramp_Spindle_Speed_SPM.Text = Convert.ToString(Utilities_Math.ComputeCutSpeedSPM(toolDiameter, rampRPM, m_Document.SystemUnit))
            Else
                If (SuppressRPM Is Nothing) Then
                    doCompute = True
                Else
                    doCompute = Not (SuppressRPM = "Ramp_Spindle_Speed_RPM")
                End If
                If doCompute Then
                    ' Only the text changes here; no feed conversion below reads the ramp spindle
                    ' speed.
                    Me.Ramp_Spindle_Speed_RPM.Text = Convert.ToString(Utilities_Math.ComputeCutSpeedRPM(toolDiameter, Convert.ToInt32(Convert.ToDouble(Me.Ramp_Spindle_Speed_SPM.Text)), m_Document.SystemUnit))
                End If
            End If

            ' Compute Cut Feed (one way or the other)

            If (whhFeeds = "PT") Then
                ' We have to have a feedrate (PM). Then compute PT for all feeds.
                Me.Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.Feedrate_PM.Text), ptsPerInch, RPM))
                Me.High_Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.High_Feedrate_PM.Text), ptsPerInch, RPM))
                Me.Ramp_Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.Ramp_Feedrate_PM.Text), ptsPerInch, RPM))
            Else
                ' Outside PT mode an empty PT box is filled from PM, while a filled PT box
                ' overwrites PM, so when both hold values the PT side decides; each of the three
                ' feed pairs is checked separately.
                If (Me.Feedrate_PT.Text = "") Then
                    ' We have Feed per inch. Compute all feeds PT.
                    Me.Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.Feedrate_PM.Text), ptsPerInch, RPM))
                Else
                    ' We have Feed per point. Compute all feeds PM.
                    Me.Feedrate_PM.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePM(Convert.ToDouble(Me.Feedrate_PT.Text), ptsPerInch, RPM))
                End If
                If (Me.High_Feedrate_PT.Text = "") Then
                    ' We have Feed per inch. Compute all feeds PT.
                    Me.High_Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.High_Feedrate_PM.Text), ptsPerInch, RPM))
                Else
                    ' We have Feed per point. Compute all feeds PM.
                    Me.High_Feedrate_PM.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePM(Convert.ToDouble(Me.High_Feedrate_PT.Text), ptsPerInch, RPM))
                End If
                ' The ramp pair is converted with RPM, the main spindle speed, not with the ramp
                ' spindle speed.
                If (Me.Ramp_Feedrate_PT.Text = "") Then
                    ' We have Feed per inch. Compute all feeds PT.
                    Me.Ramp_Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.Ramp_Feedrate_PM.Text), ptsPerInch, RPM))
                Else
                    ' We have Feed per point. Compute all feeds PM.
                    Me.Ramp_Feedrate_PM.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePM(Convert.ToDouble(Me.Ramp_Feedrate_PT.Text), ptsPerInch, RPM))
                End If
            End If

            ' Format all the feeds of both types, and the cut speeds.

            Me.Feedrate_PT.Text = Utilities_Form.FormatDouble(Me.Feedrate_PT.Text)
            ' Every feed and speed box is reformatted from its own text, including typed values,
            ' so all ten end up in the FormatDouble layout.
            Me.Feedrate_PM.Text = Utilities_Form.FormatDouble(Me.Feedrate_PM.Text)
            Me.High_Feedrate_PT.Text = Utilities_Form.FormatDouble(Me.High_Feedrate_PT.Text)
            Me.High_Feedrate_PM.Text = Utilities_Form.FormatDouble(Me.High_Feedrate_PM.Text)
            Me.Ramp_Feedrate_PT.Text = Utilities_Form.FormatDouble(Me.Ramp_Feedrate_PT.Text)
            Me.Ramp_Feedrate_PM.Text = Utilities_Form.FormatDouble(Me.Ramp_Feedrate_PM.Text)
            Me.Spindle_Speed_SPM.Text = Utilities_Form.FormatDouble(Me.Spindle_Speed_SPM.Text)
            Me.Spindle_Speed_RPM.Text = Utilities_Form.FormatDouble(Me.Spindle_Speed_RPM.Text)
            Me.Ramp_Spindle_Speed_RPM.Text = Utilities_Form.FormatDouble(Me.Ramp_Spindle_Speed_RPM.Text)
            Me.Ramp_Spindle_Speed_SPM.Text = Utilities_Form.FormatDouble(Me.Ramp_Spindle_Speed_SPM.Text)

            ' Update Step Over and Side Step over in "real-units"

            Me.Stepover.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Me.Stepover_PCT.Text) * toolDiameter / 100)
            ' Stepovers are percentages of the tool diameter: with diameter 0.5 and Stepover_PCT
            ' 40, Stepover becomes 40 * 0.5 / 100 = 0.2, and the side-mill percentage follows the
            ' same rule.
            Me.Side_mill_Stepover.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Me.Side_mill_Stepover_PCT.Text) * toolDiameter / 100)

            ' Compute Slot Parameters

            sideMillDOC = 0
            ' Both slot values start at zero and are seeded from their boxes only when the
            ' matching override box reads exactly "Yes"; the default binary comparison makes "yes"
            ' or any other text leave zero.
            slotFPM = 0
            If (Me.OverrideMaxSlotDepth.Text = "Yes") Then
                sideMillDOC = Convert.ToDouble(Me.Slot_Depth_of_Cut.Text)
            End If
            If (Me.OverrideSlotFeedrate.Text = "Yes") Then
                slotFPM = Convert.ToDouble(Me.Slot_Feedrate_PM.Text)
            End If

            ' Stepover, depth and feed are parsed back from the text just formatted, and whatever
            ' the call leaves in sideMillDOC and slotFPM is written to the slot boxes next.
            Call Utilities_Math.ComputeSlotParameters(toolDiameter, Convert.ToDouble(Me.Stepover.Text), Convert.ToDouble(Me.Depth_Of_Cut.Text), Convert.ToDouble(Me.Feedrate_PM.Text), sideMillDOC, slotFPM)

            Me.Slot_Depth_of_Cut.Text = Utilities_Form.FormatDouble(sideMillDOC)
            Me.Slot_Feedrate_PM.Text = Utilities_Form.FormatDouble(slotFPM)
            ' Slot PT is derived from the slot PM text just written, with the same RPM and
            ' ptsPerInch as the other feeds.
            Me.Slot_Feedrate_PT.Text = Utilities_Form.FormatDouble(Utilities_Math.ComputeFeedRatePT(Convert.ToDouble(Me.Slot_Feedrate_PM.Text), ptsPerInch, RPM))

        Else
            ' Bad or no parameters. Set appropriate parameters to "0".
            Me.Feedrate_PT.Text = "0"
            ' Only the PT feeds, slot depth and the two SPM boxes are zeroed; the PM feeds, RPM
            ' boxes and stepovers keep whatever text they had.
            Me.Slot_Feedrate_PT.Text = "0"
            Me.Slot_Depth_of_Cut.Text = "0"
            Me.Ramp_Feedrate_PT.Text = "0"
            Me.High_Feedrate_PT.Text = "0"
            Me.Spindle_Speed_SPM.Text = "0"
            Me.Ramp_Spindle_Speed_SPM.Text = "0"
        End If

        ' Update color to green to show that these have been computed.
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Spindle_Speed_RPM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Spindle_Speed_SPM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Ramp_Spindle_Speed_RPM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Ramp_Spindle_Speed_SPM.Name, Utilities_General.Technology_UTechnoComputed)

        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Ramp_Feedrate_PT.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Ramp_Feedrate_PM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Feedrate_PT.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Feedrate_PM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Slot_Feedrate_PT.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Slot_Feedrate_PM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Slot_Depth_of_Cut.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.High_Feedrate_PT.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.High_Feedrate_PM.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Stepover.Name, Utilities_General.Technology_UTechnoComputed)
        Utilities_Form.UpdateControlColor(Me.m_FormControls, Me.m_FormControls_Save, Me.Side_mill_Stepover.Name, Utilities_General.Technology_UTechnoComputed)
    End Sub

End Class

#End Region
