' Collapses and restacks the form's group boxes from the menu, reloads the form from the
' document's technology or from global defaults, and keeps linked input fields consistent as the
' user types. Every edit path first passes through EvaluateInput, which evaluates the typed
' formula with the tool diameter D and radius R available. A MakeMasterSlaveControl call then
' marks which control of a pair the user set, and a Compute... helper derives its partner. The
' live control list m_FormControls is compared against its snapshot m_FormControls_Save to decide
' whether a field changed and how to colour it. m_UpdateTextBox records the field being edited;
' the MouseUp handlers and ProcessKeyDown both set it.
Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills m_Boxes, sizes every box to the header-button height, then stacks the boxes in index
    ''' runs, with 5 passed as the last argument of each call. It finishes by marking all group
    ''' buttons collapsed and rebuilding the tab pages.
    ''' </summary>
    Private Sub CollapseLabel_Click(sender As Object, e As EventArgs) Handles CollapseAllToolStripMenuItem.Click
        ' --------------------------------------------
        ' Description : Combine boxes that are open
        '               to place acordian near top of
        '               form
        ' --------------------------------------------

        ' Init / resize all the boxes
        '
        ReDim m_Boxes(16)
        ' ReDim gives 17 slots, 0 to 16. The order of these assignments, not the box names,
        ' decides which boxes each PositionBoxTop call below moves, so inserting a box here shifts
        ' every later index.
        m_Boxes(0) = boxMillPocket_1
        m_Boxes(1) = boxMillPocket_2
        m_Boxes(2) = boxWorkSetup
        m_Boxes(3) = boxMillPocket_3
        m_Boxes(4) = boxMillPocket_4
        m_Boxes(5) = boxMillPocket_6
        m_Boxes(6) = boxMillPocket_7
        m_Boxes(7) = boxMillPocket_8
        m_Boxes(8) = boxMillPocket_9
        m_Boxes(9) = boxMillPocket_10
        m_Boxes(10) = AccuracyBox
        m_Boxes(11) = boxMillPocket_11
        m_Boxes(12) = boxToolPathBoundary
        m_Boxes(13) = boxIslandFeatures
        m_Boxes(14) = boxStockAutomation
        m_Boxes(15) = boxMillPocket_12
        m_Boxes(16) = boxMillPocket_13
        ' The size passed is the first group button's height plus 3, so a 23-pixel button gives 26
        ' for every box.
        Utilities_Form.ResizeBoxes(m_Boxes, btnMillPocket_1.Height + 3)

        ' Tool box first
        '
        Utilities_Form.PositionBoxTop(m_Boxes, 0, 5, 5)
        Utilities_Form.PositionBoxTop(m_Boxes, 5, 6, 5)
        Utilities_Form.PositionBoxTop(m_Boxes, 15, 2, 5)
        ' "Feature" is compared as exact text. Feature with rest-material milling stacks four
        ' boxes from slot 11, up to the stock automation box. Feature with 3D roughing stops after
        ' the island box. A non-Feature boundary with 3D roughing stops after the toolpath
        ' boundary box.
        If cbxToolPathBoundary.Text = "Feature" And m_TechType = EspritConstants.espTechnologyType.espTechMillRestMaterial Then
            Utilities_Form.PositionBoxTop(m_Boxes, 11, 4, 5)
        ElseIf cbxToolPathBoundary.Text = "Feature" And m_TechType = EspritConstants.espTechnologyType.espTechMill3DRough Then
            Utilities_Form.PositionBoxTop(m_Boxes, 11, 3, 5)
        ElseIf cbxToolPathBoundary.Text <> "Feature" And m_TechType = EspritConstants.espTechnologyType.espTechMill3DRough Then
            Utilities_Form.PositionBoxTop(m_Boxes, 11, 2, 5)
        Else
            ' Island is deleted 
            '
            m_Boxes(13) = m_Boxes(14)
            ' With slot 13 overwritten by the stock automation box from slot 14, a run of three
            ' from slot 11 moves that box up under the boundary box, and the island box is not
            ' repositioned.
            Utilities_Form.PositionBoxTop(m_Boxes, 11, 3, 5)
        End If
        ' Tags and arrow images are set only after positioning, so the buttons reflect the
        ' collapsed layout just built.
        SetGroupButton_UpDown("Collapsed")
        ConfigureTabPages()
    End Sub
    ''' <summary>
    ''' Every group button gets the same action string as its Tag and the same arrow direction. Only
    ''' the exact string "Collapsed" makes GoingDown True; any other text, for example "Expanded",
    ''' gives False.
    ''' </summary>
    Private Sub SetGroupButton_UpDown(ByVal action As String)
        '-----------------------------------------------------------------------
        ' Description : Set the tag and image of the group buttons to the
        '               given action
        '-----------------------------------------------------------------------

        Dim GoingDown As Boolean

        GoingDown = (action = "Collapsed")
        btnMillPocket_1.Tag = action
        btnMillPocket_2.Tag = action
        btnWorkSetup.Tag = action
        btnMillPocket_3.Tag = action
        btnMillPocket_4.Tag = action
        btnMillPocket_9.Tag = action
        btnMillPocket_10.Tag = action
        btnMillPocket_11.Tag = action
        btnMillPocket_12.Tag = action
        btnMillPocket_13.Tag = action
        btnMillPocket_14.Tag = action
        btnToolPathBoundary.Tag = action
        btnIslandFeatures.Tag = action
        btnStockAutomation.Tag = action
        btnMillPocket_15.Tag = action
        btnMillPocket_16.Tag = action
        AccuracyButton.Tag = action

        ' ToggleButtonImage receives the same GoingDown flag for all 17 buttons, matching the tags
        ' written above.
        Utilities_Form.ToggleButtonImage(btnMillPocket_1, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_2, GoingDown)
        Utilities_Form.ToggleButtonImage(btnWorkSetup, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_3, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_4, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_9, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_10, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_11, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_12, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_13, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_14, GoingDown)
        Utilities_Form.ToggleButtonImage(btnToolPathBoundary, GoingDown)
        Utilities_Form.ToggleButtonImage(btnIslandFeatures, GoingDown)
        Utilities_Form.ToggleButtonImage(btnStockAutomation, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_15, GoingDown)
        Utilities_Form.ToggleButtonImage(btnMillPocket_16, GoingDown)
        Utilities_Form.ToggleButtonImage(AccuracyButton, GoingDown)

    End Sub
    ''' <summary>
    ''' RenroRa technologies reload values from the document, take a snapshot, rederive the two feed
    ''' pairs and restore highlights. Any other technology takes the same defaults path as the
    ''' System Default menu. Both paths then snapshot again and reinitialise the override and
    ''' toolpath-boundary boxes before the tab pages are rebuilt.
    ''' </summary>
    Private Sub ResetLabel_Click(sender As Object, e As EventArgs) Handles ResetAllToolStripMenuItem.Click
        '--------------------------------------------------------------------------
        ' Description : Re-initialize form to current Document/Profile settings
        '--------------------------------------------------------------------------
        Dim blnOk As Boolean

        ' RenroRa technologies reload from the document. Anything else falls back to the global
        ' defaults.
        If Utilities_API.IsRenroraTechnology(m_VMTechnology) Then

            ' Fills m_FormControls from m_Document for the current technology. The snapshot that
            ' follows treats these loaded values as unchanged.
            Utilities_Form.InitializeFormWithTechnology(m_Document, m_FormControls, m_VMTechnology)

            ' Init to save values control values for resets
            '
            Utilities_Form.InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

            ' Make Dependent controls ,
            ' Note: if you change one of these, make sure you do the Other One First
            '
            AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text)
            ' Passing 2 selects the per-tooth control as the one evaluated and, if it differs from
            ' the snapshot, as the master. The ramp pair also reads the main Spindle_Speed_RPM
            ' text, and no key event is passed.
            AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text)
            InitializeHighlights()
        Else
            ' The result is kept in blnOk. The rest of the handler runs the same way whether it is
            ' True or False.
            blnOk = InitializeFormWithDefaults()
        End If

        ' Init to save values control values for resets
        '
        Utilities_Form.InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Init back part of form
        '
        InitializeOverrideBox()
        ' Runs after the second snapshot, so the saved copy already holds the values loaded and
        ' rederived above.
        InitializeToolPathBoundaryBox()
        ConfigureTabPages()

    End Sub
    Private Sub DefaultLabel_Click(sender As Object, e As EventArgs) Handles SystemDefaultAllToolStripMenuItem.Click
        '--------------------------------------------------------------------------
        ' Description : Re-initialize form with global default settings
        '--------------------------------------------------------------------------

        Dim blnOk As Boolean
        ' Unlike the reset handler, no new snapshot is taken and the override and boundary boxes
        ' are not reinitialised here; only the tab pages are rebuilt afterwards.
        blnOk = InitializeFormWithDefaults()
        ConfigureTabPages()

    End Sub
    ''' <summary>
    ''' Gives a typed formula two variables: D, the current tool's diameter, and R, half of it. A 10
    ''' mm tool gives D = 10 and R = 5, so the formula "R*0.8" is worked out against 5. Returns the
    ''' evaluator's verdict and shows a message box when it fails.
    ''' </summary>
    Private Function EvaluateInput(ByRef aControl As Control) As Boolean
        '-----------------------------------------------------------------------
        ' Procedure   : EvaluateInput
        ' Issues      : 1/8/2009
        '-----------------------------------------------------------------------

        Dim bOK As Boolean
        Dim dDpc As Double
        Dim nvVariables(1) As EquationEvaluator.NamedVariable


        ' Assigning Nothing resets each element to its default before the names and values are
        ' filled in.
        nvVariables(0) = Nothing
        nvVariables(1) = Nothing
        dDpc = 0

        ' Math.Max against 0 means a zero or negative diameter from GetToolDiameter, such as -1,
        ' leaves D = 0 and R = 0, so formulas still evaluate.
        dDpc = Math.Max(dDpc, GetToolDiameter(m_Document, ToolName.Text))
        nvVariables(0).Name = "D"
        nvVariables(0).Value = dDpc
        nvVariables(1).Name = "R"
        nvVariables(1).Value = nvVariables(0).Value / 2

        bOK = Utilities_Form.EvaluateInputEquation(aControl, nvVariables)
        If Not bOK Then
            ' The message box is the user's only feedback. Callers see False and skip any
            ' recomputation.
            MsgBox("Illegal formula", MsgBoxStyle.OkOnly, "RenroRa")
        End If

        nvVariables = Nothing
        EvaluateInput = bOK

    End Function
    ''' <summary>
    ''' Handles a key in an edited field: filters the key, checks the formula, applies range limits,
    ''' recolours the control, then runs the process on Enter or moves focus on Tab. Returns False
    ''' from either early exit. In that case the text is unchanged, the key is not suppressed and
    ''' m_UpdateTextBox stays pointing at the control.
    ''' </summary>
    Private Function ProcessKeyDown(ByRef aControl As Control, ByVal e As KeyEventArgs, ByVal Color As System.Drawing.Color) As Boolean
        '------------------------------------------------------------------------------
        ' Procedure   : ProcessKeyDown
        ' Description : User has hit the Enter key after changing a control on the 
        '               Form.
        '------------------------------------------------------------------------------

        Dim bChanged As Boolean
        Dim bKeyPress As Boolean

        ProcessKeyDown = False
        ' m_UpdateTextBox holds the control only while this method runs and is cleared at the end
        ' of the full path.
        m_UpdateTextBox = aControl
        bKeyPress = True

        ' Allow only if a key we need
        bChanged = Utilities_General.ProcessKey(e)
        ' Keys that ProcessKey rejects leave the method at once, so no formula evaluation or
        ' recolouring happens for them.
        If bChanged = False Then
            GoTo ProcessKeyDown_Err
        End If

        ' Make sure user formula is good
        '
        bChanged = EvaluateInput(aControl)
        If bChanged = False Then
            GoTo ProcessKeyDown_Err
        End If

        ' Range input - maybe not needed here
        aControl.Text = Utilities_General.RangeInput(aControl.Name, aControl.Text, Nothing)

        ' Make sure the control is NOT highlighted
        ProcessKeyDown = True
        ' The return value becomes True only here. The colour update gets both the live list and
        ' the snapshot, after RangeInput may have rewritten the text.
        Utilities_Form.UpdateControlColor(m_FormControls, m_FormControls_Save, aControl.Name, Color)

        ' ENTER key acts like TAB key
        If Utilities_General.IsEnterKey(e) Or Utilities_General.IsTabKey(e) Then

            ' Set the Slot Controls
            '
            If (aControl.Name = "Depth_Of_Cut") Or
               (aControl.Name = "Slot_Depth_of_Cut") Then
                ' Slot values are recomputed before ExecuteTheProcess below, so an Enter on a
                ' depth-of-cut field processes with the updated slot settings.
                ComputeSlotControls()
            End If
        End If

        ' Carriage return -- process
        If Utilities_General.IsEnterKey(e) Then
            ' Enter runs the whole process, while Tab only moves focus. Other accepted keys still
            ' go through validation and recolouring but trigger neither.
            ExecuteTheProcess()
        ElseIf Utilities_General.IsTabKey(e) Then
            Utilities_Form.AdvanceFocus(aControl, m_FormControls)
        End If

        If e IsNot Nothing Then
            ' Suppressing the key stops Windows beeping and keeps the Enter or Tab from reaching
            ' the text box.
            e.SuppressKeyPress = True
        End If
        m_UpdateTextBox = Nothing
ProcessKeyDown_Err:

    End Function
    ''' <summary>
    ''' whh "PCT" makes the percentage the master; any other string makes the absolute stepover the
    ''' master. The chosen field is evaluated and the pair recomputed from the tool diameter,
    ''' followed by the slot controls. Returns True only when the diameter is positive and the
    ''' formula is legal.
    ''' </summary>
    Private Function AdjustStepovers(whh As String) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : Adjust Stepover_PCT and Stepover
        ' Description : Make the changed control the master and
        '               compute the other one
        '--------------------------------------------------------------

        Dim bOK As Boolean
        Dim dDpc As Double
        Dim dOldPct, dOldSo As Double

        AdjustStepovers = False
        bOK = False

        dDpc = GetToolDiameter(m_Document, ToolName.Text)
        ' A zero or negative diameter exits before any field is evaluated, so neither field
        ' changes and the result stays False.
        If dDpc <= 0 Then
            GoTo AdjustStepovers_Err
        End If

        If whh = "PCT" Then
            ' Stepover_PCT is master
            '
            bOK = EvaluateInput(Stepover_PCT)
            If bOK Then
                AdjustStepovers = True
                ' The master/slave marking is set before ComputeStepoverPair runs below, so the
                ' pair is derived in the direction the user edited.
                MakeMasterSlaveControl(Stepover_PCT, Stepover)
            End If
        Else
            ' Stepover is master
            '
            bOK = EvaluateInput(Stepover)
            If bOK Then
                AdjustStepovers = True
                MakeMasterSlaveControl(Stepover, Stepover_PCT)
            End If
        End If

        If AdjustStepovers Then
            ' dOldSo and dOldPct are passed still at 0. Slot controls are recomputed afterwards
            ' because they follow the main stepover; the side-mill variant does not recompute
            ' them.
            ComputeStepoverPair(Stepover, Stepover_PCT, dDpc, m_FormControls, m_FormControls_Save, dOldSo, dOldPct)

            ' Set the Slot Controls
            '
            ComputeSlotControls()
        End If

AdjustStepovers_Err:

    End Function
    ''' <summary>
    ''' Same flow as AdjustStepovers, applied to the side-mill stepover pair, and it does not
    ''' recompute the slot controls.
    ''' </summary>
    Private Function AdjustSideMillStepovers(whh As String) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : Adjust Stepover_PCT and Stepover  for side mill
        '--------------------------------------------------------------

        Dim bOK As Boolean
        Dim dDpc As Double
        Dim dOldPct, dOldSo As Double

        AdjustSideMillStepovers = False
        bOK = False

        dDpc = GetToolDiameter(m_Document, ToolName.Text)
        If dDpc <= 0 Then
            GoTo AdjustSideMillStepovers_Err
        End If

        ' Only the exact text "PCT" selects the percentage; anything else makes the absolute
        ' side-mill stepover the master.
        If whh = "PCT" Then
            ' Stepover_PCT is master
            '
            bOK = EvaluateInput(Side_mill_Stepover_PCT)
            If bOK Then
                AdjustSideMillStepovers = True
                MakeMasterSlaveControl(Side_mill_Stepover_PCT, Side_mill_Stepover)
            End If
        Else
            ' Stepover is master
            '
            bOK = EvaluateInput(Side_mill_Stepover)
            If bOK Then
                AdjustSideMillStepovers = True
                MakeMasterSlaveControl(Side_mill_Stepover, Side_mill_Stepover_PCT)
            End If
        End If

        If AdjustSideMillStepovers Then
            ' The side-mill pair is derived from the same tool diameter as the main stepover pair.
            ComputeStepoverPair(Side_mill_Stepover, Side_mill_Stepover_PCT, dDpc, m_FormControls, m_FormControls_Save, dOldSo, dOldPct)
        End If

AdjustSideMillStepovers_Err:

    End Function

    ''' <summary>
    ''' Derives one stepover field from the other directly. It clamps the percentage to 0.001..100
    ''' or the stepover to 0.001..diameter, then writes the partner, sets user and computed colours
    ''' and recomputes feeds. Unlike AdjustStepovers, the diameter is read only after the formula
    ''' passes.
    ''' </summary>
    Private Function AdjustStepovers_original(whh As String) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : Adjust Stepover_PCT and Stepover
        ' Description : Compute the other control from the changed one
        '--------------------------------------------------------------

        Dim bOK As Boolean
        Dim dDpc, dDpcPct As Double

        AdjustStepovers_original = False
        bOK = False

        If whh = "PCT" Then
            ' Stepover_PCT is master
            '
            bOK = EvaluateInput(Stepover_PCT)
            If bOK = False Then
                GoTo AdjustStepovers_Err
            End If

            dDpc = GetToolDiameter(m_Document, ToolName.Text)
            If dDpc <= 0 Then
                GoTo AdjustStepovers_Err
            End If

            AdjustStepovers_original = True
            ' For example, 150 becomes "100.0" and 0 becomes ".001" before the stepover is
            ' computed.
            If Convert.ToDouble(Stepover_PCT.Text) > 100 Then Stepover_PCT.Text = "100.0"
            If Convert.ToDouble(Stepover_PCT.Text) < 0.001 Then Stepover_PCT.Text = ".001"

            ' The partner is rewritten only when the percentage differs from the snapshot, so
            ' re-entering the saved value changes nothing.
            If EqualControlText(m_FormControls, m_FormControls_Save, Stepover_PCT.Name) = False Then
                ' Stepover = percent × diameter / 100, so 40 on a 12 mm tool gives 4.8.
                Stepover.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Stepover_PCT.Text) * dDpc / 100)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover_PCT.Name, Utilities_General.Technology_User)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover.Name, Utilities_General.Technology_UTechnoComputed)
                ' The edited field is coloured as user input and the derived one as computed
                ' before feeds and speeds are recomputed with "PM".
                ComputeFeedsAndSpeeds(Nothing, "PM")
            End If
        Else
            ' Stepover is master
            '
            bOK = EvaluateInput(Stepover)
            If bOK = False Then
                GoTo AdjustStepovers_Err
            End If

            dDpc = GetToolDiameter(m_Document, ToolName.Text)
            If dDpc <= 0 Then
                GoTo AdjustStepovers_Err
            End If

            AdjustStepovers_original = True
            ' A stepover wider than the tool is capped at the diameter, so 15 on a 12 mm tool
            ' becomes 12.
            If Convert.ToDouble(Stepover.Text) > dDpc Then
                Stepover.Text = Format(dDpc, "")
            End If

            If Convert.ToDouble(Stepover.Text) < 0.001 Then Stepover.Text = ".001"

            If EqualControlText(m_FormControls, m_FormControls_Save, Stepover.Name) = False Then
                If dDpc > 0 Then
                    ' Percent = stepover / diameter × 100, so 3 on a 12 mm tool gives 25.
                    Stepover_PCT.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Stepover.Text) / dDpc * 100)
                Else
                    Stepover_PCT.Text = 0
                End If
                UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover_PCT.Name, Utilities_General.Technology_UTechnoComputed)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Stepover.Name, Utilities_General.Technology_User)
                ComputeFeedsAndSpeeds(Nothing, "PM")
            End If
        End If

AdjustStepovers_Err:

    End Function
    ''' <summary>
    ''' Side-mill counterpart of AdjustStepovers_original with the same formulas, but neither field
    ''' is clamped before the partner is computed.
    ''' </summary>
    Private Function AdjustSideMillStepovers_original(whh As String) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : Adjust Stepover_PCT and Stepover for Side Mill
        ' Description : Compute the other control from the changed one
        '--------------------------------------------------------------

        Dim bOK As Boolean
        Dim dDpc, dDpcPct As Double

        AdjustSideMillStepovers_original = False
        bOK = False

        If whh = "PCT" Then
            ' Stepover_PCT is master
            '
            bOK = EvaluateInput(Side_mill_Stepover_PCT)
            If bOK = False Then
                GoTo AdjustSideMillStepovers_Err
            End If

            dDpc = GetToolDiameter(m_Document, ToolName.Text)
            If dDpc <= 0 Then
                GoTo AdjustSideMillStepovers_Err
            End If

            AdjustSideMillStepovers_original = True

            If EqualControlText(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name) = False Then
                ' Same percent-to-length formula as the main pair: 50 on a 10 mm tool gives 5.
                Side_mill_Stepover.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Side_mill_Stepover_PCT.Text) * dDpc / 100)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name, Utilities_General.Technology_User)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name, Utilities_General.Technology_UTechnoComputed)
                ComputeFeedsAndSpeeds(Nothing, "PM")
            End If
        Else
            ' Stepover is master
            '
            bOK = EvaluateInput(Side_mill_Stepover)
            If bOK = False Then
                GoTo AdjustSideMillStepovers_Err
            End If

            dDpc = GetToolDiameter(m_Document, ToolName.Text)
            If dDpc <= 0 Then
                GoTo AdjustSideMillStepovers_Err
            End If

            AdjustSideMillStepovers_original = True

            If EqualControlText(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name) = False Then
                If dDpc > 0 Then
                    Side_mill_Stepover_PCT.Text = Utilities_Form.FormatDouble(Convert.ToDouble(Side_mill_Stepover.Text) / dDpc * 100)
                Else
                    Side_mill_Stepover_PCT.Text = 0
                End If
                UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover_PCT.Name, Utilities_General.Technology_UTechnoComputed)
                UpdateControlColor(m_FormControls, m_FormControls_Save, Side_mill_Stepover.Name, Utilities_General.Technology_User)
                ComputeFeedsAndSpeeds(Nothing, "PM")
            End If
        End If

AdjustSideMillStepovers_Err:

    End Function
    ''' <summary>
    ''' whh 1 treats the per-minute control as the edited one; any other value treats the per-tooth
    ''' control that way. After key filtering and formula checking it reads the tool's parameters.
    ''' If the edited control differs from the snapshot, it derives its partner from the integer
    ''' main spindle RPM, the surface speed and the tooth count. Returns True once the tool
    ''' parameters are read, even if nothing changed.
    ''' </summary>
    Private Function AdjustFeedrates(ByRef Control_PM As Control, ByRef Control_PT As Control, whh As Integer, SpinSpeed As String, Optional e As KeyEventArgs = Nothing) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : AdjustFeedrates
        ' Description : Make the changed feed rate the master and
        '               compute the other one
        '--------------------------------------------------------------

        Dim bOK, bKeyPress As Boolean
        Dim dDpc As Double
        Dim iNumTeeth As Integer
        Dim dTopSurfaceSpeed As Double
        Dim dCutSpeed As Double
        Dim iCutSpeed As Integer
        Dim Direction As EspritConstants.espSpindleDirection
        Dim dPartFd As Double
        Dim dTopSurfaceFeed As Double

        AdjustFeedrates = False
        bKeyPress = True

        ' Allow only if a key we need
        bKeyPress = Utilities_General.ProcessKey(e)
        If bKeyPress = False Then
            GoTo AdjustFeedrate_Err
        End If

        ' Want to suppess the beeping inherint it Windows
        If e IsNot Nothing Then
            ' Suppression happens before validation, so even a rejected formula produces no beep
            ' or stray character.
            e.SuppressKeyPress = True
        End If

        ' IS one of our control valid ?
        '
        If whh = 1 Then
            bOK = EvaluateInput(Control_PM)
        Else
            bOK = EvaluateInput(Control_PT)
        End If
        If bOK = False Then
            GoTo AdjustFeedrate_Err
        End If

        ' IS progile valid ?
        '
        bOK = MillToolParameters(m_Document, ToolName.Text, dTopSurfaceSpeed, dDpc, iNumTeeth, Direction, "-666")
        ' MillToolParameters supplies the surface speed, diameter, tooth count and direction used
        ' below. If it fails, the function returns False and no field is touched.
        If bOK = False Then
            GoTo AdjustFeedrate_Err
        End If

        ' OK, we did the process - inters the controls
        '
        AdjustFeedrates = True

        ' Decide who is the master if control has change
        '
        Dim bControlChange As Boolean

        ' Text equal to the snapshot leaves bControlChange False, so the pair is not recomputed
        ' and the master/slave marking stays as it was.
        bControlChange = False
        If whh = 1 Then
            If EqualControlText(m_FormControls, m_FormControls_Save, Control_PM.Name) = False Then
                MakeMasterSlaveControl(Control_PM, Control_PT)
                bControlChange = True
            End If
        Else
            If EqualControlText(m_FormControls, m_FormControls_Save, Control_PT.Name) = False Then
                MakeMasterSlaveControl(Control_PT, Control_PM)
                bControlChange = True
            End If
        End If

        ' Compute master/slave feed pair
        '
        If bControlChange Then
            ' The spindle speed always comes from the main Spindle_Speed_RPM field, forced to an
            ' integer, even when the ramp pair is being adjusted.
            ComputeFeedratePair(Control_PM,
                                Control_PT,
                                ForceToInteger(Spindle_Speed_RPM.Text),
                                dTopSurfaceSpeed,
                                iNumTeeth,
                                m_Document.SystemUnit,
                                m_FormControls, m_FormControls_Save,
                                dPartFd,
                                dTopSurfaceFeed
            )
            ' Slot controls follow only the main and slot per-minute feeds; ramp and high feed
            ' pairs skip this step.
            If (Control_PM.Name = "Feedrate_PM") Or (Control_PM.Name = "Slot_Feedrate_PM") Then
                ComputeSlotControls()
            End If
        End If


AdjustFeedrate_Err:

    End Function

    ''' <summary>
    ''' whh 1 treats the RPM control as edited, otherwise the SPM control. For the main spindle
    ''' pair, surface speed and per-tooth feeds are first marked as masters; the edited control is
    ''' then re-marked and feeds and speeds or the ramp cut-speed pair are recomputed. Returns True
    ''' once the tool diameter is positive.
    ''' </summary>
    Private Function AdjustSpindles(ByRef Control_RPM As Control, ByRef Control_SPM As Control, whh As Integer, Optional ByVal e As KeyEventArgs = Nothing) As Boolean
        '--------------------------------------------------------------
        ' Procedure   : AdjustSpindles
        ' Description : Make the changed spindle speed the master and
        '               compute the other one
        '--------------------------------------------------------------

        Dim SurfSpeed, DeltaCheck As Double
        Dim bOK, bKeyPress As Boolean
        Dim dDpc As Double
        Dim dCutSpeed As Integer
        Dim iCutSpeed, dd As Integer

        AdjustSpindles = False
        bKeyPress = True

        ' Allow on a key we need
        bKeyPress = Utilities_General.ProcessKey(e)
        If bKeyPress = False Then
            GoTo AdjustSpindles_Err
        End If

        ' Want to suppress the beeping inherint it Windows
        If e IsNot Nothing Then
            e.SuppressKeyPress = True
        End If

        ' IS one of our control valid ?
        '
        If whh = 1 Then
            bOK = EvaluateInput(Control_RPM)
        Else
            bOK = EvaluateInput(Control_SPM)
        End If
        If bOK = False Then
            GoTo AdjustSpindles_Err
        End If

        ' IS progile valid ?
        '
        dDpc = GetToolDiameter(m_Document, ToolName.Text)
        If dDpc <= 0 Then
            GoTo AdjustSpindles_Err
        End If

        ' OK, we did the process - inters the controls
        '
        AdjustSpindles = True

        ' If the top speed changed, so did the recall
        '
        If (Control_RPM.Name = "Spindle_Speed_RPM") Or (Control_SPM.Name = "Spindle_Speed_SPM") Then
            ' This makes surface speed and the three per-tooth feeds the masters. An edited RPM is
            ' re-marked as master over SPM further down.
            MakeMasterSlaveControl(Spindle_Speed_SPM, Spindle_Speed_RPM)
            MakeMasterSlaveControl(Feedrate_PT, Feedrate_PM)
            MakeMasterSlaveControl(Ramp_Feedrate_PT, Ramp_Feedrate_PM)
            MakeMasterSlaveControl(High_Feedrate_PT, High_Feedrate_PM)

        End If

        ' Decide who is the master if control has change
        '
        Dim bControlChange As Boolean

        bControlChange = False
        If whh = 1 Then
            If EqualControlText(m_FormControls, m_FormControls_Save, Control_RPM.Name) = False Then
                MakeMasterSlaveControl(Control_RPM, Control_SPM)
                bControlChange = True
            End If
        Else
            If EqualControlText(m_FormControls, m_FormControls_Save, Control_SPM.Name) = False Then
                MakeMasterSlaveControl(Control_SPM, Control_RPM)
                ' An SPM edit recomputes feeds and speeds here for either pair and leaves
                ' bControlChange False, so the block below runs only for RPM edits.
                ComputeFeedsAndSpeeds(Nothing, "PM")
            End If
        End If

        ' Compute master/slave speed pair
        '
        If bControlChange Then
            If (Control_RPM.Name = "Spindle_Speed_RPM") Or (Control_SPM.Name = "Spindle_Speed_SPM") Then
                ComputeFeedsAndSpeeds(Nothing, "PM")
            Else

                ' This path is reached only for an RPM edit outside the main pair, and it always
                ' works on the ramp spindle controls with the tool diameter.
                ComputeCutSpeedPair(Ramp_Spindle_Speed_RPM,
                                    Ramp_Spindle_Speed_SPM,
                                    dDpc,
                                    m_Document.SystemUnit,
                                    m_FormControls, m_FormControls_Save,
                                    dCutSpeed,
                                    iCutSpeed
                )
            End If
        End If

AdjustSpindles_Err:

    End Function

    ''' <summary>
    ''' Clears the second status label whenever focus leaves the status strip.
    ''' </summary>
    Private Sub StatusStrip_Leave(sender As Object, e As EventArgs) Handles StatusStrip.Leave
        ToolStripStatusLabel2.Text = ""
    End Sub
    ''' <summary>
    ''' Each MouseUp handler records the clicked field in m_UpdateTextBox, the same field
    ''' ProcessKeyDown sets while it handles a key.
    ''' </summary>
    Private Sub Spindle_Speed_RPM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Spindle_Speed_RPM.MouseUp
        m_UpdateTextBox = Spindle_Speed_RPM
    End Sub
    Private Sub Spindle_Speed_SPM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Spindle_Speed_SPM.MouseUp
        m_UpdateTextBox = Spindle_Speed_SPM
    End Sub
    Private Sub Feedrate_PM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Feedrate_PM.MouseUp
        m_UpdateTextBox = Feedrate_PM
    End Sub
    Private Sub Feedrate_PT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Feedrate_PT.MouseUp
        m_UpdateTextBox = Feedrate_PT
    End Sub
    Private Sub Ramp_Feedrate_PM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Ramp_Feedrate_PM.MouseUp
        m_UpdateTextBox = Ramp_Feedrate_PM
    End Sub
    Private Sub Ramp_Feedrate_PT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Ramp_Feedrate_PT.MouseUp
        m_UpdateTextBox = Ramp_Feedrate_PT
    End Sub
    Private Sub Stepover_PCT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Stepover_PCT.MouseUp
        m_UpdateTextBox = Stepover_PCT
    End Sub
    Private Sub Stepover_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Stepover.MouseUp
        m_UpdateTextBox = Stepover
    End Sub
    Private Sub High_Feedrate_PM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles High_Feedrate_PM.MouseUp
        m_UpdateTextBox = High_Feedrate_PM
    End Sub
    Private Sub High_Feedrate_PT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles High_Feedrate_PT.MouseUp
        m_UpdateTextBox = High_Feedrate_PT
    End Sub
    ''' <summary>
    ''' The slot depth field is one of the two whose Enter or Tab makes ProcessKeyDown recompute the
    ''' slot controls.
    ''' </summary>
    Private Sub Slot_Depth_of_Cut_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Slot_Depth_of_Cut.MouseUp
        m_UpdateTextBox = Slot_Depth_of_Cut
    End Sub
    Private Sub Slot_Feedrate_PM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Slot_Feedrate_PM.MouseUp
        m_UpdateTextBox = Slot_Feedrate_PM
    End Sub
    Private Sub Slot_Feedrate_PT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Slot_Feedrate_PT.MouseUp
        m_UpdateTextBox = Slot_Feedrate_PT
    End Sub
    ''' <summary>
    ''' The side-mill stepover fields feed AdjustSideMillStepovers, which keeps this pair in step
    ''' without touching the slot controls.
    ''' </summary>
    Private Sub Side_mill_Stepover_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Side_mill_Stepover.MouseUp
        m_UpdateTextBox = Side_mill_Stepover
    End Sub
    Private Sub Side_mill_Stepover_PCT_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Side_mill_Stepover_PCT.MouseUp
        m_UpdateTextBox = Side_mill_Stepover_PCT
    End Sub
    ''' <summary>
    ''' The ramp spindle pair is the one whose RPM edits AdjustSpindles resolves through
    ''' ComputeCutSpeedPair.
    ''' </summary>
    Private Sub Ramp_Spindle_Speed_RPM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Ramp_Spindle_Speed_RPM.MouseUp
        m_UpdateTextBox = Ramp_Spindle_Speed_RPM
    End Sub
    Private Sub Ramp_Spindle_Speed_SPM_MouseUp(sender As System.Object, e As MouseEventArgs) Handles Ramp_Spindle_Speed_SPM.MouseUp
        m_UpdateTextBox = Ramp_Spindle_Speed_SPM
    End Sub

End Class
