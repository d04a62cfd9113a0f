' Handles paired-value editing and small interface events on the 2D mill pocket form. The
' stepover, feedrate and spindle adjusters each follow the same path: validate the edited field,
' look up the current tool in m_Document, make the edited field master and its partner slave, then
' recompute the partner and any dependent values. Each returns True once the tool data is usable.
' Comparing against the saved copies in m_FormControls_Save decides whether anything changed, and
' UpdateControlColor marks fields as user input or computed. The other handlers record the last
' clicked text box, mirror combo boxes into companion text boxes, run the OK, Cancel and Help
' picture buttons, lay out the first group box, and add selected island features to a list while
' saving their line weights on stacks.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports EspritConstants
Imports Esprit
Imports EspritsolidsConst = EspritConstants


Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the pocket stepover and its percent-of-tool-diameter field consistent. When whh is
    ''' "PCT", the percent field is treated as edited; any other value treats the absolute stepover
    ''' as edited. Returns False when the input fails EvaluateInput or the tool diameter is not
    ''' positive, and True otherwise, even when the field is unchanged and nothing is recomputed.
    ''' </summary>
    Private Function AdjustStepovers_original(ByVal whh As String) As Boolean


        'p merged with AdjustSideMillStepovers
        Dim RetVal As Boolean = False   '*1
        Dim Stepover_PCT_override As Double, StepOver_Override As Double
        Dim ToolDiameter As Double
        '==============================================================

        If whh = "PCT" Then

            '***KLUDGE*** to allow access to the function
            If Not EvaluateInput(Stepover_PCT) Then GoTo TheEnd   '*1
            ToolDiameter = getToolDiameter(m_Document, ToolName.Text)
            ' A non-positive diameter would make the conversion meaningless, and the other branch
            ' divides by it, so the function leaves with False.
            If ToolDiameter <= 0 Then GoTo TheEnd     '*1
            RetVal = True
            ' When EqualControlText finds the percent field equal to its saved copy, the function
            ' returns True without touching the stepover or recomputing feeds.
            If EqualControlText(m_FormControls, m_FormControls_Save, Stepover_PCT.Name) Then GoTo TheEnd
            Stepover_PCT_override = ForceToDouble(Stepover_PCT.Text)
            ' The percent is clamped to 0.001..100. With a tool diameter of 10, an entry of 50
            ' gives a stepover of 5, and an entry of 150 is clamped to 100, giving 10.
            Stepover_PCT_override = Max(0.001, Min(100.0, Stepover_PCT_override))
            Stepover.Text = FormatDouble(Stepover_PCT_override * ToolDiameter / 100.0)
            Stepover_PCT.Text = FormatDouble(Stepover_PCT_override)
            ' The edited field is colored as user input and the derived one as computed, then
            ' feeds and speeds are recomputed from the new stepover.
            UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover_PCT.Name, Technology_User)

            UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover.Name, Technology_UTechnoComputed)
            ComputeFeedsAndSpeeds(Nothing, "PM")
        Else

            '***KLUDGE*** to allow access to the function
            If Not EvaluateInput(Stepover) Then GoTo TheEnd   '*1

            ToolDiameter = getToolDiameter(m_Document, ToolName.Text)
            If ToolDiameter <= 0 Then GoTo TheEnd     '*1
            RetVal = True
            If EqualControlText(m_FormControls, m_FormControls_Save, Stepover.Name) Then GoTo TheEnd
            StepOver_Override = ForceToDouble(Stepover.Text)
            ' The absolute stepover is clamped to 0.001..tool diameter. With diameter 10, an entry
            ' of 12 becomes 10 and the percent field becomes 100, while 2.5 stays 2.5 and gives
            ' 25.
            StepOver_Override = Max(0.001, Min(ToolDiameter, StepOver_Override))
            Stepover.Text = FormatDouble(StepOver_Override)
            ' The percent is computed from the formatted stepover text rather than the raw value,
            ' so it agrees with what the stepover field shows.
            Stepover_PCT.Text = 100.0 * CDbl(FormatDouble(StepOver_Override)) / ToolDiameter
            UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover_PCT.Name, Technology_UTechnoComputed)

            UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover.Name, Technology_User)
            ComputeFeedsAndSpeeds(Nothing, "PM")
        End If

TheEnd:


        Return RetVal
    End Function
    ''' <summary>
    ''' Applies the same two-way stepover/percent logic to the side mill stepover pair. The whh
    ''' convention, the clamping ranges, the coloring and the return rules are the same as for the
    ''' pocket stepover.
    ''' </summary>
    Private Function AdjustSideMillStepovers_original(ByVal whh As String) As Boolean


        'p copied from AdjustStepovers and modified
        Dim RetVal As Boolean = False   '*1
        Dim Stepover_PCT_override As Double, StepOver_Override As Double
        Dim ToolDiameter As Double
        '==============================================================

        If whh = "PCT" Then

            '***KLUDGE*** to allow access to the function
            If Not EvaluateInput(Side_mill_Stepover_PCT) Then GoTo TheEnd   '*1
            ToolDiameter = getToolDiameter(m_Document, ToolName.Text)
            If ToolDiameter <= 0 Then GoTo TheEnd     '*1
            RetVal = True
            If EqualControlText(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name) Then GoTo TheEnd
            Stepover_PCT_override = ForceToDouble(Side_mill_Stepover_PCT.Text)
            Stepover_PCT_override = Max(0.001, Min(100.0, Stepover_PCT_override))

            ' As in the pocket case, the percent field shows the clamped value, which also feeds
            ' the stepover.
            Side_mill_Stepover.Text = FormatDouble(Stepover_PCT_override * ToolDiameter / 100.0)
            Side_mill_Stepover_PCT.Text = FormatDouble(Stepover_PCT_override)
            UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name, Technology_User)
            UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name, Technology_UTechnoComputed)
            ComputeFeedsAndSpeeds(Nothing, "PM")
        Else

            '***KLUDGE*** to allow access to the function
            If Not EvaluateInput(Side_mill_Stepover) Then GoTo TheEnd   '*1
            ToolDiameter = getToolDiameter(m_Document, ToolName.Text)
            If ToolDiameter <= 0 Then GoTo TheEnd     '*1
            RetVal = True


            If EqualControlText(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name) Then GoTo TheEnd
            StepOver_Override = ForceToDouble(Side_mill_Stepover.Text)
            ' With diameter 8, an entry of 2 stays 2 and the percent field shows 25. An entry of 0
            ' is raised to 0.001, and 20 is cut to 8, giving 100 percent.
            StepOver_Override = Max(0.001, Min(ToolDiameter, StepOver_Override))
            Side_mill_Stepover.Text = FormatDouble(StepOver_Override)
            Side_mill_Stepover_PCT.Text = FormatDouble(100.0 * StepOver_Override / ToolDiameter)
            UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name, Technology_UTechnoComputed)

            UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name, Technology_User)
            ComputeFeedsAndSpeeds(Nothing, "PM")
        End If

TheEnd:


        Return RetVal
    End Function
    ''' <summary>
    ''' Links a per-minute feedrate control with its per-tooth partner. When whh is 1, Control_PM
    ''' was edited and becomes master; any other value makes Control_PT master. Returns True
    ''' whenever the tool parameters can be read, whether or not a recompute happened.
    ''' </summary>
    Private Function AdjustFeedrates(ByRef Control_PM As Control, ByRef Control_PT As Control, ByVal whh As Integer, ByVal SpinSpeed As String, Optional ByVal e As KeyEventArgs = Nothing) As Boolean
        'CHANGED TO PREVENT PING
        'p LOCAL VARIABLES
        '++ this new code is beginning to blur the difference between master control and slave control
        Dim cutter_diameter As Double
        Dim Number_of_Flutes As Integer
        Dim Spin_direction As EspritConstants.espSpindleDirection
        '---------------------
        Dim Feedrate_per_Tooth_out As Double
        Dim Feed_Rate_out As Double
        Dim RetVal As Boolean = False

        ' ProcessKey decides whether this key event should trigger an update. The event argument
        ' is optional, so callers outside a key handler pass Nothing.
        If Not ProcessKey(e) Then GoTo Goodbye

        If Not e Is Nothing Then
            ' Only a real key event has its key press suppressed after passing ProcessKey.
            e.SuppressKeyPress = True
        End If

        If whh = 1 Then
            If Not EvaluateInput(Control_PM) Then GoTo Goodbye         '+4
        Else
            If Not EvaluateInput(Control_PT) Then GoTo Goodbye         '+4
        End If

        '* Kludge *Need to test for return
        Dim Feed_Per_Tooth_In As Double
		
        ' MillToolParameters fills the feed per tooth, cutter diameter, flute count and spindle
        ' direction for the named tool. Only the feed per tooth and the flute count are used
        ' below.
        If MillToolParameters(m_Document, ToolName.Text, Feed_Per_Tooth_In, cutter_diameter, Number_of_Flutes, Spin_direction, "-666") Then

            RetVal = True
            Dim UpdateControls As Boolean = False
            If whh = 1 Then '++ this case is for master/slave
                ' Master/slave roles change only when the edited field differs from its saved
                ' copy, so revisiting a field without changing it recomputes nothing.
                If Not EqualControlText(m_FormControls, m_FormControls_Save, Control_PM.Name) Then
                    'For Facemill AutoFeed, whh & SpindleSpeed as 4th arguement is not needed.  -, SpindleSpeed

                    MakeMasterSlaveControl(Control_PM, Control_PT)
                    UpdateControls = True
                End If
            Else
                If Not EqualControlText(m_FormControls, m_FormControls_Save, Control_PT.Name) Then
                    'For Facemill AutoFeed, whh & SpindleSpeed as 4th arguement is not needed.  -, SpindleSpeed

                    MakeMasterSlaveControl(Control_PT, Control_PM)
                    UpdateControls = True
                End If
            End If
            If UpdateControls Then 'p UpdateControls is local; Update will execute the macro if this is true
                ' The pair is recomputed from the main spindle RPM text, the tool's feed per tooth
                ' and flute count, and the document's unit system. The two output values are not
                ' used further here.
                ComputeFeedratePair(Control_PM, Control_PT, ForceToInteger(Spindle_Speed_RPM.Text), Feed_Per_Tooth_In, _
                                    Number_of_Flutes, m_Document.SystemUnit, m_FormControls, m_FormControls_Save, _
                                    Feed_Rate_out, Feedrate_per_Tooth_out)
                ' Changes to the main or slot per-minute feedrate also rerun ComputeSlotControls,
                ' so the slot fields reflect the new master/slave state.
                If Control_PM.Name = "Feedrate_PM" Or Control_PM.Name = "Slot_Feedrate_PM" Then
                    '++ added 4/13, so that master/slave updates are updated
                    ComputeSlotControls()
                End If

            End If

        End If


Goodbye:

        Return RetVal

    End Function
    ''' <summary>
    ''' Links a spindle RPM control with its surface-speed partner, using the same whh, key and
    ''' return conventions as AdjustFeedrates. The only tool check is that the cutter diameter is
    ''' positive.
    ''' </summary>
    Private Function AdjustSpindles(ByRef Control_RPM As Control, ByRef Control_SPM As Control, ByVal whh As Integer, Optional ByVal e As KeyEventArgs = Nothing) As Boolean
        'p LOCAL VARIABLES
        '++ since make master/slave was last invoked from this routine, it is best to return
        'p to this routine to do the make master/slave for other sets of related controls
        '++ e.g., spindle speed to make both master, feedrate to make each master
        Dim cutter_diameter As Double
        '---------------------
        Dim Spindle_Speed_Out As Integer
        Dim No_of_Flutes As Integer
        Dim RetVal As Boolean = False

        If Not ProcessKey(e) Then GoTo Goodbye

        If Not e Is Nothing Then
            e.SuppressKeyPress = True
        End If

        If whh = 1 Then
            If Not EvaluateInput(Control_RPM) Then GoTo Goodbye           '+4
        Else
            If Not EvaluateInput(Control_SPM) Then GoTo Goodbye           '+4
        End If
        cutter_diameter = getToolDiameter(m_Document, ToolName.Text)

		
        If cutter_diameter > 0 Then
            RetVal = True
            ' For the main spindle pair, surface speed is first made master over RPM, and each
            ' per-tooth feed is made master over its per-minute feed. The edited field is then
            ' made master below, which overrides the first call when RPM was the field edited.
            If Control_RPM.Name = "Spindle_Speed_RPM" Or Control_SPM.Name = "Spindle_Speed_SPM" Then
                MakeMasterSlaveControl(Spindle_Speed_SPM, Spindle_Speed_RPM)
                MakeMasterSlaveControl(Feedrate_PT, Feedrate_PM)
                MakeMasterSlaveControl(Ramp_Feedrate_PT, Ramp_Feedrate_PM)
                MakeMasterSlaveControl(High_Feedrate_PT, High_Feedrate_PM)
            End If

            Dim UpdateControls As Boolean = False
            If whh = 1 Then
                If Not EqualControlText(m_FormControls, m_FormControls_Save, Control_RPM.Name) Then
                    MakeMasterSlaveControl(Control_RPM, Control_SPM)
                    UpdateControls = True
                End If
            Else
                If Not EqualControlText(m_FormControls, m_FormControls_Save, Control_SPM.Name) Then
                    MakeMasterSlaveControl(Control_SPM, Control_RPM)
                    UpdateControls = True
                End If
            End If
            If UpdateControls Then 'p was   Exit Function
                '++ main spindle
                If Control_RPM.Name = "Spindle_Speed_RPM" Or Control_SPM.Name = "Spindle_Speed_SPM" Then
                    '++ added 4/13, so that master/slave updates are updated
                    ComputeFeedsAndSpeeds(Nothing, "PM")
                Else
                    '++ ramp spindle
                    ComputeCutSpeedPair(Ramp_Spindle_Speed_RPM, _
                                        Ramp_Spindle_Speed_SPM, _
                                        cutter_diameter, m_Document.SystemUnit, m_FormControls, m_FormControls_Save, _
                                        Spindle_Speed_Out, No_of_Flutes)
                End If
            End If
        End If
Goodbye:

        Return RetVal
    End Function
    ''' <summary>
    ''' Clears the status message when focus leaves the status strip.
    ''' </summary>
    Private Sub StatusStrip_Leave(sender As Object, e As EventArgs) Handles StatusStrip.Leave
        ToolStripStatusLabel1.Text = ""
    End Sub
    Private Sub PictureBox_OK_Click(sender As Object, e As EventArgs) Handles PictureBox_OK.Click
        PictureBox_OK.Focus()
        ExecuteTheProcess()
    End Sub
    Private Sub PictureBox_Cancel_Click(sender As Object, e As EventArgs) Handles PictureBox_Cancel.Click
        PictureBox_Cancel.Focus()

        ' Cancel sets the status message before ExitForm is called; no process is executed on this
        ' path.
        ToolStripStatusLabel1.Text = "RenroRa has been cancelled"

        ExitForm()

    End Sub
    Private Sub PictureBox_Help_Click(sender As Object, e As EventArgs) Handles PictureBox_Help.Click

        Dim MyURL As String      'me.HelpRequested
        ' The executing assembly's CodeBase is a file URI. Its AbsolutePath is unescaped and
        ' reduced to a folder, so the guide is looked up beside the add-in's own assembly.
        MyURL = (New System.Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath)

        Dim dirName As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(System.Uri.UnescapeDataString(MyURL)))

        dirName = dirName.ToCharArray
        Dim myProcess As New System.Diagnostics.Process
        With myProcess
            .StartInfo.UseShellExecute = True
            ' The path is wrapped in quotes and opened through the shell, so the PDF opens in
            ' whichever program the system associates with that file type.
            .StartInfo.FileName = """" & dirName & "\" & "RenroRa_ESPRIT_Reference_Guide.pdf" & """"
            .Start()
        End With

    End Sub
    Private Sub PictureBox_Lightbulb_Click(sender As Object, e As EventArgs) Handles PictureBox_Lightbulb.Click
        ' The context menu opens at the cursor, shifted down by half the lightbulb's height.
        ContextMenuStrip2.Show(Cursor.Position.X, Cursor.Position.Y + PictureBox_Lightbulb.Height / 2)

    End Sub
    Private Sub PictureBox_Lightbulb_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_Lightbulb.MouseEnter
        ' UpdatePending runs when the pointer enters, before any click, for both the lightbulb and
        ' the OK picture.
        UpdatePending()

        PictureBox_Lightbulb.Image = My.Resources.OPEN_Hover
        ' Hover swaps in the highlighted image and grows the box by 2, and MouseLeave shrinks it
        ' by 2 and restores the normal image. Each enter/leave pair therefore returns every
        ' picture button to its original size.
        GrowPictureBox(PictureBox_Lightbulb, +2)
    End Sub
    Private Sub PictureBox_Lightbulb_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Lightbulb.MouseLeave
        PictureBox_Lightbulb.Image = My.Resources.OPEN
        GrowPictureBox(PictureBox_Lightbulb, -2)
    End Sub
    Private Sub PictureBox_OK_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_OK.MouseEnter
        UpdatePending()

        PictureBox_OK.Image = My.Resources.OK_Hover_final
        GrowPictureBox(PictureBox_OK, +2)
    End Sub
    Private Sub PictureBox_OK_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_OK.MouseLeave
        PictureBox_OK.Image = My.Resources.OK_final
        GrowPictureBox(PictureBox_OK, -2)
    End Sub
    Private Sub PictureBox_Cancel_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_Cancel.MouseEnter
        PictureBox_Cancel.Image = My.Resources.CANCEL_Hover_final
        GrowPictureBox(PictureBox_Cancel, +2)
    End Sub
    Private Sub PictureBox_Cancel_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Cancel.MouseLeave
        PictureBox_Cancel.Image = My.Resources.CANCEL_final
        GrowPictureBox(PictureBox_Cancel, -2)
    End Sub
    Private Sub PictureBox_Help_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_Help.MouseEnter
        PictureBox_Help.Image = My.Resources.HELP_Hover_final
        GrowPictureBox(PictureBox_Help, +2)
    End Sub
    Private Sub PictureBox_Help_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_Help.MouseLeave
        PictureBox_Help.Image = My.Resources.HELP_final
        GrowPictureBox(PictureBox_Help, -2)
    End Sub
    Private Sub SideMillOnly_KeyDown(sender As Object, e As KeyEventArgs) Handles SideMillOnly.KeyDown
        OverridePictureBoxEscapeKey(e, pnlSideMill_Image)
    End Sub
    Private Sub tboxSideMillStepOver_Override_KeyDown(sender As Object, e As KeyEventArgs) Handles tboxSideMillStepOver_Override.KeyDown
        ' Each tbox text box forwards its key presses to OverrideTextBoxEscapeKey along with the
        ' combo box it is paired with through UpdateComboText.
        OverrideTextBoxEscapeKey(e, SideMillStepOver_Override)
    End Sub
    Private Sub Slot_Depth_of_Cut_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Slot_Depth_of_Cut.KeyDown

        ' Leave calls this handler with e Nothing, so both key presses and focus loss go through
        ' ProcessKey and the override check.
        If Not ProcessKey(e) Then Exit Sub

        ' When OverrideMaxSlotDepth is "No", the typed slot depth is not pushed through
        ' ProcessKeyDown as a user value.
        If OverrideMaxSlotDepth.Text = "No" Then Exit Sub               '4198 - use the input 'no overrideMaxslotDepth'
        '++ we can make this value either master or slave; we choose to make it master
        ProcessKeyDown(Slot_Depth_of_Cut, e, Technology_User)
    End Sub
    Private Sub Slot_Depth_of_Cut_Leave(sender As Object, e As EventArgs) Handles Slot_Depth_of_Cut.Leave
        Slot_Depth_of_Cut_KeyDown(sender, Nothing)
    End Sub
    ''' <summary>
    ''' Adds island features picked in the selection set to lbxIslandFeatures. Only the first object
    ''' that yields a feature chain is handled, because the loop exits after processing it. If that
    ''' chain is already listed, a message is shown and nothing is added. If it belongs to a feature
    ''' set, the user chooses between the whole set and the single chain.
    ''' </summary>
    Private Sub SelectionSet_IslandSelects_OnAdd(ByRef Objects As Array, ByVal DigitizedInfo As Object) Handles SelectionSet_IslandSelects.OnAdd
        Dim obj_Chain As Esprit.FeatureChain, Elements() As Esprit.FeatureChain = Nothing
        Dim obj_Set As Esprit.FeatureSet
        Dim i As Integer, FeatureName As String = Nothing
        Dim Eobject As Object, WasColor As EspritConstants.espLineWeight
        For Each Eobject In Objects
            obj_Chain = getFeatureChain(Eobject)
            ' Objects that getFeatureChain cannot turn into a chain are skipped.
            If obj_Chain Is Nothing Then Continue For

            '++ display last selected feature name
            If lbxIslandFeatures.Items.Contains(PackFeatureName(obj_Chain)) Then
                ' The message box has only an OK button, so dismissing it ends the handler without
                ' adding anything.
                If vbOK = MsgBox("  This feature has already been selected", , " RenroRa") Then
                    Exit Sub
                End If
            End If


            lbxIslandFeatures.BackColor = Technology_User
            obj_Set = BelongsToSet(m_Document, obj_Chain)
            If Not obj_Set Is Nothing Then
                '++ if this feature is the subject of a feature set,
                '++ temporarily display all members of the set
                WasColor = obj_Chain.LineWeight
                Elements = GetFeaturesFromSet(obj_Set)
                For i = 0 To UBound(Elements)
                    Elements(i).LineWeight = espLineWeight.espLW_MEDIUM_BOLD
                Next i
                m_Document.Refresh(, )
                If vbNo = MsgBox("  This feature belongs to a Feature Set... Include entire set? ", vbYesNo, " RenroRa") Then

                    '++ if the user rejects the entire feature set, then
                    '++ only the selected feature(s) should be recorded
                    '++ as selected -- i.e., reset all weights in the
                    '++ set back to the original weight
                    For i = 0 To UBound(Elements)
                        Elements(i).LineWeight = WasColor
                    Next i
                    Elements = New Esprit.FeatureChain(0) {}
                    Elements(0) = obj_Chain
                Else
                    ' Accepting the set gives every member the selected chain's original weight,
                    ' not each member's own. That is the weight later pushed onto the weight stack
                    ' for each member.
                    For i = 0 To UBound(Elements)
                        '++ to coincide with feature handling later (i.e., all features as bold),
                        '++ the weight should be set to this full feature set weight
                        Elements(i).LineWeight = WasColor

                    Next i
                End If

                m_Document.Refresh(, )
            Else
                ' A chain outside any set is wrapped in a one-element array, so the loop below
                ' handles single chains and whole sets the same way.
                Elements = New Esprit.FeatureChain(0) {}
                Elements(0) = obj_Chain
            End If
            If Elements Is Nothing Then Continue For
            For i = 0 To UBound(Elements)

                obj_Chain = Elements(i)

                FeatureName = PackFeatureName(obj_Chain)
                ' Names and weights are pushed onto two stacks in the same order, so matching
                ' positions pair a feature with the weight it had before being made bold. The
                ' weight is read before the bold assignment for that reason.
                PushStack(m_HighLightChainNames, FeatureName)
                PushStack(m_HighLightChainWeight, obj_Chain.LineWeight)
                '++ When selecting a set of islands, the fact that there can only be one set of
                '++ the same weight is now broken.  So use m_HighLightIslandType to distinguish
                '++ between island regions rather than weight
                obj_Chain.LineWeight = espLineWeight.espLW_MEDIUM_BOLD
                ' The list box keeps one entry per feature name, even when a set overlaps an
                ' earlier selection.
                If Not lbxIslandFeatures.Items.Contains(FeatureName) Then
                    lbxIslandFeatures.Items.Add(FeatureName)

                End If
            Next i

            ' One refresh shows all the newly bold chains, then the handler ends after this first
            ' chain.
            m_Document.Refresh(, )
            Exit Sub
        Next

    End Sub

#Region "Mouse Up for updateTextBox variable"

    ''' <summary>
    ''' Each MouseUp handler in this region stores the clicked field in m_UpdateTextBox, the
    ''' form-wide reference to the last text box clicked, so the most recent click always wins.
    ''' </summary>
    Private Sub Spindle_Speed_RPM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Spindle_Speed_RPM.MouseUp 'TextBox "backcolor" change from/to

        m_UpdateTextBox = Spindle_Speed_RPM
    End Sub
    Private Sub Spindle_Speed_SPM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Spindle_Speed_SPM.MouseUp  'TextBox 'backcolor" change from/to

        m_UpdateTextBox = Spindle_Speed_SPM
    End Sub
    Private Sub Feedrate_PM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Feedrate_PM.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Feedrate_PM
    End Sub
    Private Sub Feedrate_PT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Feedrate_PT.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Feedrate_PT
    End Sub
    Private Sub Ramp_Feedrate_PM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Ramp_Feedrate_PM.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Ramp_Feedrate_PM
    End Sub
    Private Sub Ramp_Feedrate_PT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Ramp_Feedrate_PT.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Ramp_Feedrate_PT
    End Sub
    Private Sub Stepover_PCT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Stepover_PCT.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Stepover_PCT
    End Sub
    Private Sub Stepover_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Stepover.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Stepover
    End Sub
    Private Sub High_Feedrate_PM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles High_Feedrate_PM.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = High_Feedrate_PM
    End Sub
    Private Sub High_Feedrate_PT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles High_Feedrate_PT.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = High_Feedrate_PT
    End Sub
    Private Sub Slot_Depth_of_Cut_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Slot_Depth_of_Cut.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Slot_Depth_of_Cut
    End Sub
    Private Sub Slot_Feedrate_PM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Slot_Feedrate_PM.MouseUp  'TextBox "backcolor" change from/to
        m_UpdateTextBox = Slot_Feedrate_PM
    End Sub
    Private Sub Slot_Feedrate_PT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Slot_Feedrate_PT.MouseUp  'TextBox "backcolot" change from/to
        m_UpdateTextBox = Slot_Feedrate_PT

    End Sub
    Private Sub Side_mill_Stepover_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Side_mill_Stepover.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Side_mill_Stepover
    End Sub
    Private Sub Side_mill_Stepover_PCT_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Side_mill_Stepover_PCT.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Side_mill_Stepover_PCT
    End Sub
    Private Sub Ramp_Spindle_Speed_RPM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Ramp_Spindle_Speed_RPM.MouseUp  'TextBox "backcolor" change from/to

        m_UpdateTextBox = Ramp_Spindle_Speed_RPM
    End Sub
    Private Sub Ramp_Spindle_Speed_SPM_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Ramp_Spindle_Speed_SPM.MouseUp  'TextBox "Backcolor" change from/to

        m_UpdateTextBox = Ramp_Spindle_Speed_SPM
    End Sub

#End Region

#Region "Update ComboBox Selectedtext Event Handler"

    ''' <summary>
    ''' Each handler in this region calls UpdateComboText when its combo box's visibility, text,
    ''' size, location or back color changes, keeping the companion tbox text box in step with the
    ''' combo.
    ''' </summary>
    Private Sub Update_UseFeedAndSpeed(ByVal sender As Object, ByVal e As EventArgs) Handles _
     UseFeedAndSpeed.VisibleChanged, UseFeedAndSpeed.TextChanged, UseFeedAndSpeed.SizeChanged, _
      UseFeedAndSpeed.LocationChanged, UseFeedAndSpeed.BackColorChanged

        UpdateComboText(tboxUseFeedAndSpeed, UseFeedAndSpeed)
    End Sub
    Private Sub Update_SideMillStepOver_Override(ByVal sender As Object, ByVal e As EventArgs) Handles _
SideMillStepOver_Override.VisibleChanged, SideMillStepOver_Override.TextChanged, SideMillStepOver_Override.SizeChanged, _
 SideMillStepOver_Override.LocationChanged, SideMillStepOver_Override.BackColorChanged

        UpdateComboText(tboxSideMillStepOver_Override, SideMillStepOver_Override)

    End Sub
    Private Sub Update_OverrideMaxSlotDepth(ByVal sender As Object, ByVal e As EventArgs) Handles _
OverrideMaxSlotDepth.VisibleChanged, OverrideMaxSlotDepth.TextChanged, OverrideMaxSlotDepth.SizeChanged, _
 OverrideMaxSlotDepth.LocationChanged, OverrideMaxSlotDepth.BackColorChanged

        UpdateComboText(tboxOverrideMaxSlotDepth, OverrideMaxSlotDepth)
    End Sub
    Private Sub Update_OverrideSlotFeedrate(ByVal sender As Object, ByVal e As EventArgs) Handles _
OverrideSlotFeedrate.VisibleChanged, OverrideSlotFeedrate.TextChanged, OverrideSlotFeedrate.SizeChanged, _
 OverrideSlotFeedrate.LocationChanged, OverrideSlotFeedrate.BackColorChanged

        UpdateComboText(tboxOverrideSlotFeedrate, OverrideSlotFeedrate)
    End Sub
    ''' <summary>
    ''' Override_Ramp reacts to Click instead of BackColorChanged, so a color change alone does not
    ''' refresh tboxOverride_Ramp.
    ''' </summary>
    Private Sub Update_Override_Ramp(ByVal sender As Object, ByVal e As EventArgs) Handles _
                Override_Ramp.VisibleChanged, Override_Ramp.TextChanged, Override_Ramp.SizeChanged, _
        Override_Ramp.LocationChanged, Override_Ramp.Click

        UpdateComboText(tboxOverride_Ramp, Override_Ramp)
    End Sub
    Private Sub Update_ToolName(ByVal sender As Object, ByVal e As EventArgs) Handles _
ToolName.VisibleChanged, ToolName.LocationChanged, ToolName.TextChanged, ToolName.SizeChanged, ToolName.BackColorChanged
        UpdateComboText(tboxToolName, ToolName)
    End Sub
#End Region

    Private Sub tboxToolName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tboxToolName.KeyDown
        ' Escape handling goes to the ToolName combo box first. The key is then passed to
        ' ProcessKeyDown for the text box as a user value.
        OverrideTextBoxEscapeKey(e, ToolName)
        '++ since this is hte key to the targetID, use this protocal for param setting handling
        ProcessKeyDown(tboxToolName, e, Technology_User)


    End Sub
    Private Sub tboxOverrideMaxSlotDepth_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tboxOverrideMaxSlotDepth.KeyDown
        OverrideTextBoxEscapeKey(e, OverrideMaxSlotDepth)
    End Sub
    Private Sub tboxOverrideSlotFeedrate_KeyDown(sender As Object, e As KeyEventArgs) Handles tboxOverrideSlotFeedrate.KeyDown
        OverrideTextBoxEscapeKey(e, OverrideSlotFeedrate)
    End Sub

    Private Sub tboxOverride_Ramp_KeyDown(sender As Object, e As KeyEventArgs) Handles tboxOverride_Ramp.KeyDown
        OverrideTextBoxEscapeKey(e, Override_Ramp)
    End Sub

#Region "Group Box Appearance Modifiers"
    ''' <summary>
    ''' Lays out the first pocket group box. InitializeGroupBox prepares the box and its button,
    ''' FormatLine7 places OperationName below the button, and the box height is then derived from
    ''' where OperationName ended up.
    ''' </summary>
    Private Sub boxMillPocket_1_Appearance()
        InitializeGroupBox(m_Appearance, boxMillPocket_1, btnMillPocket_1)
        ' The first line starts below the button plus the standard top gap; for example, a 24-high
        ' button and a TopSpace of 6 give 30.
        Dim Topspace As Integer = btnMillPocket_1.Height + m_Appearance.TopSpace
        FormatLine7(Topspace, btnMillPocket_1.Width, m_Appearance, OperationName)
        ' This must follow FormatLine7, because the height reads OperationName's final position.
        boxMillPocket_1.Height = boxMillPocket_1_HSize()
        ' The same height is also shown as text in boxMillPocket_1_size.
        boxMillPocket_1_size.Text = boxMillPocket_1_HSize()

    End Sub
    Private Function boxMillPocket_1_HSize() As Integer
        ' The height is the bottom of OperationName plus one gap; for example, Top 30, Height 20
        ' and TopSpace 6 give 56.
        Return OperationName.Top + OperationName.Height + m_Appearance.TopSpace
    End Function
#End Region
End Class
