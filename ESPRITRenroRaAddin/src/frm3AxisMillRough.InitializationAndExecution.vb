Imports System.IO
Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ' The designer's texts of m_FormControls, kept by InitializeFormWithDefaults.
    Private m_FormControls_Defaults() As String
#End Region

#Region "Controls"
#End Region

#Region "Subs and Functions"
    '----------------------------------------------------------------
    ' Display the Form
    Public Sub Process( _
    ByVal TechType As EspritConstants.espTechnologyType, _
    Optional ByRef VMTechnology As EspritTechnology.Technology = Nothing, _
    Optional EditMode As Boolean = False, _
    Optional ByRef InEdit As Boolean = Nothing)
        '----------------------------------------------------------------
        m_InEdit = EditMode
        ' Get the items in the active group
        m_GroupItems = GetGroupItems(m_Document)

        ' Add tab when starting thís form
        AddTab()

        ' Clear flags
        m_FirstTime = False

        ' Get the current RenroRa technologies
        m_VMTechnology = VMTechnology

        ' Get the active document
        Dim doc As ESPRIT.Document = MyConnect.EspritApp.Document

        ' Initialize point class
        m_MinPoint_Stock = New EspritGeometry.ComPoint
        m_MaxPoint_Stock = New EspritGeometry.ComPoint
        m_MinPoint_StockPart = New EspritGeometry.ComPoint
        m_MaxPoint_StockPart = New EspritGeometry.ComPoint
        m_MinPoint_StockPartCheck = New EspritGeometry.ComPoint
        m_MaxPoint_StockPartCheck = New EspritGeometry.ComPoint

        ' Set the Box Points
        If Not (BoxPartObject(doc, _
        m_MinPoint_Stock, m_MaxPoint_Stock, _
        m_MinPoint_StockPart, m_MaxPoint_StockPart, _
        m_MinPoint_StockPartCheck, m_MaxPoint_StockPartCheck)) Then
            ' The form exits here before the technology type or edit mode is stored.
            MsgBox("RenroRa only works on solids...there is no valid part solid present", MsgBoxStyle.OkOnly, "RenroRa error")
            RemoveTab()
            doc = Nothing
            Exit Sub
        End If

        ' Save the technology type
        m_TechType = TechType

        ' Set edit mode flag
        m_EditMode = EditMode

        ' A supplied technology means an existing operation is being edited, and its values fill
        ' the form. Otherwise the form is filled from defaults, the previous settings file and the
        ' part bounding box.
        If VMTechnology IsNot Nothing Then
            ' Initialize the form with the technology parameters
            InitializeFormWithTechnology(doc, m_FormControls, VMTechnology)

            ' Initialize the highlighted objects
            InitializeHighlights()
        Else
            ' Initialize with the previous form parameters
            InitializePreviousForm()
            Top_Z_Limit.Text = FormatDouble(m_MaxPoint_StockPart.Z)                'sets top z-limit to part zmax
            Bottom_Z_Limit.Text = FormatDouble(m_MinPoint_StockPart.Z)             'sets bottom z-limit to part zmin

            ' Set one of the zLimits to something that would be useful
            If m_Document.SystemUnit = EspritConstants.espUnitType.espInch Then
                ' Inch parts: rapid plane is at least 0.5 above the check box top, rounded up to a
                ' whole inch. Example: Z = 2.3 gives 2.8, which becomes 3.
                Rapid_Plane_Z.Text = FormatDouble(Math.Ceiling(m_MaxPoint_StockPartCheck.Z + 0.5))
            Else
                ' Metric parts: rapid plane is at least 5 above the check box top, rounded up to
                ' the next multiple of 10. Example: Z = 42 gives 47 / 10 = 4.7, rounded up to 5,
                ' so 50.
                Rapid_Plane_Z.Text = FormatDouble(Math.Ceiling((m_MaxPoint_StockPartCheck.Z + 5.0) / 10.0) * 10.0)
            End If

            'sets default depth of cut
            If m_Document.SystemUnit = EspritConstants.espUnitType.espInch Then
                ' Default depth of cut is 0.5 for inch documents and 20.0 for metric ones.
                Depth_Of_Cut.Text = ".5"
            Else
                Depth_Of_Cut.Text = "20.0"
            End If
        End If

        ' A new rest lists the grouped operations it works from
        InitializePreviousOperations()

        ' Save this form
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Initialize the Override Box
        InitializeOverrideBox()

        ' Initialize the ToolPath Boundary Box
        InitializeToolPathBoundaryBox()

        ' Initialize certain control text boxes
        InitializeRestAppearance()

        ' Set up Feeds and Speeds
        MakeMasterSlaveControl(Spindle_Speed_RPM, Spindle_Speed_SPM)
        MakeMasterSlaveControl(Feedrate_PM, Feedrate_PT)
        MakeMasterSlaveControl(Ramp_Feedrate_PM, Ramp_Feedrate_PT)
        ' Runs after the three control pairs are linked, so the dependent fields get values from
        ' the start.
        Call ComputeFeedsAndSpeeds(Nothing, "PM")

        ' Show the project manager
        m_Application.ProjectManager.Visible = True
        doc.Refresh()

        ' Release objects
        System.Runtime.InteropServices.Marshal.ReleaseComObject(doc)
        doc = Nothing

        ' Set to clear the WorkSetupBox
        m_ShowWorkSetupBox = Is3xLathe(m_TechType)

        ' Select digitize type
        Dim digitizeTypes As EspritConstants.espDigitizeType() = Nothing

        ' Create the selection set
        m_SelectionSet = Me.m_Document.SelectionSets.Add(System.Guid.NewGuid.ToString())
        m_SelectionSet.DigitizeMask = digitizeTypes
        m_Document.ActiveSelectionSet = m_SelectionSet

        m_Document.Refresh()

        m_UpdateTextBox = Nothing

        ' Focus on the first control
        OperationName.Focus()

        ' Initialize the form appearance
        InitializeFormAppearance()

        ' Configure Tab pages
        ConfigureTabPages()

    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub InitializePreviousForm()
        '-------------------------------------------------------------------------------------------------------------------
        ' Intializes the form with prevous values
        '-------------------------------------------------------------------------------------------------------------------

        If m_EditMode Then
            ' In edit mode the values come from the operation's technology, so defaults and the
            ' previous file must not overwrite them.
            Exit Sub
        End If

        ' Initialize with the defaults
        InitializeFormWithDefaults()

        ' Initialize with the previous form
        InitializeFormWithFile(m_Document, m_FormControls, TechToString(m_TechType, 2), True, PreviousFile, "#")

        ' Initialize the highlights
        InitializeHighlights()

        ' Set up operation name
        OperationName.Text = "RenroRa"

        ' Check that the tool exists
        If Not DoesToolExist(m_Document, ToolName.Text) Then
            ' A tool name that no longer exists in the document is replaced with this marker
            ' instead of being kept.
            ToolName.Text = "?????"
        End If

    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Function InitializeFormWithDefaults() As Boolean
        '-------------------------------------------------------------------------------------------------------------------
        ' Puts the default values into the form: the designer's texts, kept from the first call
        ' (the constructor, before anything is loaded), and the engine's defaults for the
        ' document's units where they differ by unit. Returns False when the form has no controls.
        '-------------------------------------------------------------------------------------------------------------------
        If m_FormControls Is Nothing Then Return False
        If m_FormControls_Defaults Is Nothing Then InitializeFormControls_Save(m_FormControls, m_FormControls_Defaults)

        For i As Integer = 0 To UBound(m_FormControls)
            If BasicControl(m_FormControls(i)) Then
                m_FormControls(i).Text = m_FormControls_Defaults(i)
                If Not TypeOf m_FormControls(i) Is Label Then m_FormControls(i).BackColor = Technology_Defaults
            End If
        Next

        ' InitializeValues sets the defaults of this operation type for the document's units.
        m_VMUParameters.InitializeValues(m_Document.SystemUnit)
        Accuracy_Tolerance.Text = m_VMUParameters.getParameter(VMU_Parameter.Cut_Tolerance)
        Rapid_Plane_Z.Text = m_VMUParameters.getParameter(VMU_Parameter.Rapid_Plane_Z)
        Plunge_Clearance.Text = m_VMUParameters.getParameter(VMU_Parameter.Plunge_Clearance)
        Reposition_Clearance.Text = m_VMUParameters.getParameter(VMU_Parameter.Reposition_Clearance)
        CheckClearance.Text = m_VMUParameters.getParameter(VMU_Parameter.Check_Clearance)
        StockToLeave.Text = m_VMUParameters.getParameter(VMU_Parameter.StockToLeave)
        FinalStepHeight.Text = m_VMUParameters.getParameter(VMU_Parameter.Final_Step_Height)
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
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub InitializeOverrideBox()
        '-------------------------------------------------------------------------------------------------------------------
        ' Applies the rules of the override choices (the SideMillOnly pictures and the
        ' SelectedIndexChanged handlers of the override combos) to the values just loaded, without
        ' marking them as the user's.
        '-------------------------------------------------------------------------------------------------------------------
        Dim slots As Boolean = (SideMillOnly.Text <> "Yes")
        lblMillPocket_29.Visible = slots : OverrideMaxSlotDepth.Visible = slots
        lblMillPocket_30.Visible = slots : OverrideSlotFeedrate.Visible = slots
        lblMillPocket_17.Visible = slots : Slot_Depth_of_Cut.Visible = slots
        lblMillPocket_18.Visible = slots : Slot_Feedrate_PM.Visible = slots : Slot_Feedrate_PT.Visible = slots

        Dim slotDepth As Boolean = (OverrideMaxSlotDepth.Text <> "No")
        Slot_Depth_of_Cut.Enabled = slotDepth
        lblMillPocket_17.ForeColor = If(slotDepth, Color.Black, Color.Gray)
        Dim slotFeed As Boolean = (OverrideSlotFeedrate.Text <> "No")
        Slot_Feedrate_PM.Enabled = slotFeed : Slot_Feedrate_PT.Enabled = slotFeed
        lblMillPocket_18.ForeColor = If(slotFeed, Color.Black, Color.Gray)

        Dim sideMill As Boolean = (SideMillStepOver_Override.Text <> "No")
        lblMillPocket_16.Visible = sideMill : Side_mill_Stepover.Visible = sideMill
        Side_mill_Stepover_PCT.Visible = sideMill : Label1.Visible = sideMill

        Dim ramp As Boolean = (Override_Ramp.Text <> "No")
        lblMillPocket_31.Visible = ramp : lblMillPocket_32.Visible = ramp
        Ramp_Spindle_Speed_RPM.Visible = ramp : Ramp_Spindle_Speed_SPM.Visible = ramp : Dwell_After_Plunge.Visible = ramp

        Dim finalStep As Boolean = (cbxFinalStepHeight.Text <> "No")
        Label8.Visible = finalStep : FinalStepHeight.Visible = finalStep
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub InitializeToolPathBoundaryBox()
        '-------------------------------------------------------------------------------------------------------------------
        ' The boundary-feature row and the island box show only for "Feature", as the choice does
        ' in cbxToolPathBoundary_SelectedIndexChanged, without marking it as the user's.
        '-------------------------------------------------------------------------------------------------------------------
        Dim isFeature As Boolean = (cbxToolPathBoundary.Text = "Feature")
        lblBoundaryFeature.Visible = isFeature
        txtBoundaryFeature.Visible = isFeature
        btnBoundaryFeature.Visible = isFeature
        boxIslandFeatures.Visible = isFeature
        boxToolPathBoundary_size.Text = boxToolPathBoundary_HSize()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub InitializeRestAppearance()
        '-------------------------------------------------------------------------------------------------------------------
        ' A rest operation works from its previous operations (ValidateInput), so their rows show
        ' for rest types, and otherwise when stock automation is on, as in
        ' cbxStockAutomation_SelectedIndexChanged.
        '-------------------------------------------------------------------------------------------------------------------
        Dim showPrevious As Boolean = IsRest(m_TechType) Or cbxStockAutomation.Text = "Yes"
        lblAllPreviousOperations.Visible = showPrevious
        cbxAllPreviousOperations.Visible = showPrevious
        lblPreviousOperations.Visible = showPrevious
        lbxPreviousOperations.Visible = showPrevious
        If showPrevious Then
            boxStockAutomation.Height = lbxPreviousOperations.Top + lbxPreviousOperations.Height + m_Appearance.TopSpace
            boxStockAutomation_size.Text = CStr(boxStockAutomation.Height)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub InitializePreviousOperations()
        '-------------------------------------------------------------------------------------------------------------------
        ' Initializes all the subordnat operations
        '-------------------------------------------------------------------------------------------------------------------

        ' Check if this is a rest technology
        If Not IsRest(m_TechType) Then
            Exit Sub
        End If
        ' For the Add operaation clear the lisbox contents, otherwise exit
        If Not m_EditMode Then
            lbxPreviousOperations.Items.Clear()
            lbxPreviousOperations_ID.Items.Clear()
        Else
            ' In edit mode do not load list boxes
            Exit Sub
        End If

        ' Define the exisitng operations array
        Dim operations() As ESPRIT.Operation = Nothing

        ' Get the operations that are already in this group
        operations = GetOperationsInGroup(m_Document)
        If operations Is Nothing Then
            Exit Sub
        End If

        ' Load into the listbox
        If operations IsNot Nothing Then
            Dim i As Integer
            Dim ID As Integer
            For i = 0 To UBound(operations)
                ID = GetOperationID(operations(i))
                If IsNumeric(ID) Then
                    ' The two list boxes are filled in the same order, so index i of the ID list
                    ' matches index i of the name list.
                    lbxPreviousOperations_ID.Items.Add(Format(ID, ""))
                    lbxPreviousOperations.Items.Add(operations(i).Name)
                    ' IDs and line weights are pushed as pairs, so the same index in both stacks
                    ' refers to the same operation.
                    PushStack(m_HighLightOperationIDs, ID)
                    PushStack(m_HighLightOperationWeight, operations(i).LineWeight)
                End If
            Next i
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Public Function ProcessAnOperation(OperationID As Integer, FinalExit As Boolean, Optional BuildBoxes As Boolean = True) As Boolean
        '--------------------------------------------------------------------------------------------------------
        ' Processes an Operation based on rebuild. Does all children and parents
        '--------------------------------------------------------------------------------------------------------
        Dim Retval As Boolean = False

        ' Get the operation by ID
        Dim theOperation As ESPRIT.Operation = GetOperationByID(m_Document, OperationID)
        If theOperation Is Nothing Then
            Retval = True
            m_Document.Refresh()
            Return Retval
        End If

        ' Check the Rebuild flag of the Operation
        If GetOperationRebuildFlag(theOperation) = False Then
            Retval = True
            m_Document.Refresh()
            Return Retval
        End If

        ' Mark the rebuild flag of the children
        MarkChildrenNeedsRebuild(OperationID, True, m_Document)

        ' Update the status box
        ToolStripStatusLabel2.Text = "RenroRa is processing Rest Parents"

        ' Only the top-level call passes BuildBoxes = True. Recursive calls skip the box
        ' computation and group reset, so these run once per rebuild.
        If BuildBoxes Then
            ' Clear the group
            m_Document.Group.Clear()
            m_Document.Group.Add(theOperation)

            ' Show the cursor
            Me.Cursor = Cursors.WaitCursor

            ' Update the status
            ToolStripStatusLabel2.Text = "RenroRa process is rebuilding"


            ' Set the Point Values
            If m_MinPoint_Stock Is Nothing Then
                m_MinPoint_Stock = New EspritGeometry.ComPoint
                m_MaxPoint_Stock = New EspritGeometry.ComPoint
                m_MinPoint_StockPart = New EspritGeometry.ComPoint
                m_MaxPoint_StockPart = New EspritGeometry.ComPoint
                m_MinPoint_StockPartCheck = New EspritGeometry.ComPoint
                m_MaxPoint_StockPartCheck = New EspritGeometry.ComPoint
            End If

            ' Set the Box Points
            If Not (BoxPartObject(m_Document, _
            m_MinPoint_Stock, m_MaxPoint_Stock, _
            m_MinPoint_StockPart, m_MaxPoint_StockPart, _
            m_MinPoint_StockPartCheck, m_MaxPoint_StockPartCheck)) Then
                MsgBox("RenroRa only works on solids...there is no valid part solid present", MsgBoxStyle.OkOnly, "RenroRa error")
                RemoveTab()
                m_Document.Group.Clear()
                Exit Function
            End If

            ' Clear the group
            m_Document.Group.Clear()
        End If

        ' Process the parents
        If ProcessParents(OperationID) Then
            If ExecuteOperation(OperationID) Then
                ' Process the children
                If ProcessChildren(OperationID) Then
                    Retval = True
                    ' Only the top-level call passes FinalExit = True, and the form closes only
                    ' when parents, this operation and children all succeeded.
                    If FinalExit Then
                        ExitForm()
                    End If
                End If
            End If
        End If

        'Reset the ststus label if the process has failed
        If Not Retval Then
            ToolStripStatusLabel2.Text = "RenroRa process has failed"
        End If

        ' Restore the cursor
        If FinalExit Then
            ' Recursive calls leave the wait cursor on. It is restored only at the end of the
            ' top-level call.
            Me.Cursor = Cursors.Default
        End If

        ' Refresh the Esprit Document
        m_Document.Refresh()

        Return Retval

    End Function
    '--------------------------------------------------------------------------------------------------------
    Public Function ProcessParents(OperationID As Integer) As Boolean
        '--------------------------------------------------------------------------------------------------------
        ' Process all the parents of an operation
        '--------------------------------------------------------------------------------------------------------
        Dim Retval As Boolean = True
        Dim ID() As Integer
        Dim i, j As Integer
        Dim ThePrentOperation As ESPRIT.Operation

        ' Get the operation by ID
        Dim theOperation As ESPRIT.Operation = GetOperationByID(m_Document, OperationID)
        If theOperation Is Nothing Then
            Return Retval
        End If

        ' Get the parent operation Id's for the selected operation 
        ID = GetParentOperationsID_3x(OperationID, m_Document)
        If ID Is Nothing Then
            Return Retval
        End If

        ' Process the parents recursively
        For i = 0 To UBound(ID)

            ' Get the operation for the ID
            ThePrentOperation = GetOperationByID(m_Document, ID(i))
            ' A parent ID that no longer resolves to an operation is skipped and is not treated as
            ' a failure.
            If ThePrentOperation Is Nothing Then
                Continue For
            End If


            ' Process the parent if the flag is true otherwise you are done
            If GetOperationRebuildFlag(ThePrentOperation) Then

                ' Mark the rebuild flag of the parent's children
                MarkChildrenNeedsRebuild(ID(i), True, m_Document)

                ' Recursive call with FinalExit and BuildBoxes both False, so the form stays open
                ' and the bounding boxes and group are not rebuilt. Parents are processed through
                ' this same routine, which means each parent handles its own parents first.
                If ProcessAnOperation(ID(i), False, False) Then
                    Dim childrenID() As Integer

                    ' Get the Children of this Parent
                    childrenID = GetChildOperationsID_3x(ID(i), m_Document)
                    If childrenID IsNot Nothing Then

                        ' Rebuild the Peer children
                        For j = 0 To UBound(childrenID)

                            ' Process the child if its not the current one
                            If OperationID <> childrenID(j) Then
                                ' The first failing sibling aborts the whole parent pass, and the
                                ' remaining parents and siblings are left untouched.
                                If ProcessAnOperation(childrenID(j), False, False) = False Then
                                    Retval = False
                                    Exit Function
                                End If
                            End If
                        Next j
                    End If
                Else
                    Retval = False
                    Exit Function
                End If
            End If

        Next i

        Return Retval

    End Function
    '--------------------------------------------------------------------------------------------------------
    Public Function ProcessChildren(OperationID As Integer) As Boolean
        '--------------------------------------------------------------------------------------------------------
        ' Process each child
        '--------------------------------------------------------------------------------------------------------
        Dim Retval As Boolean = True
        Dim ID() As Integer
        Dim i As Integer
        Dim theOperation As ESPRIT.Operation

        ' Get the children ID's for the selected operation 
        ID = GetChildOperationsID_3x(OperationID, m_Document)
        If ID Is Nothing Then
            Return Retval
        End If

        ToolStripStatusLabel2.Text = "RenroRa is processing Rest Children"


        ' Get the operation by ID
        theOperation = GetOperationByID(m_Document, OperationID)

        ' Process the children
        For i = 0 To UBound(ID)

            ' If the current operation needs a rebuild
            If GetOperationRebuildFlag(theOperation) Then

                ' Get the child
                Dim myOperation As ESPRIT.Operation = GetOperationByID(m_Document, ID(i))

                ' Set the child rebuild flag
                SetOperationRebuildFlag(myOperation, True)
            End If

            ' Process the child
            If Not ProcessAnOperation(ID(i), False, False) Then
                Retval = False
                Exit Function
            End If
        Next i

        Return Retval

    End Function
    '--------------------------------------------------------------------------------------------------------
    Public Function ExecuteOperation(OperationID As Integer) As Boolean
        '--------------------------------------------------------------------------------------------------------
        ' Execute an operations based on operation ID
        '--------------------------------------------------------------------------------------------------------
        Dim Retval As Boolean = True

        ' If the operation is valid
        If OperationID >= 0 Then

            ' Get the operation by ID
            Dim theOperation As ESPRIT.Operation = GetOperationByID(m_Document, OperationID)

            ' Operations without the rebuild flag are left untouched and still count as success.
            If GetOperationRebuildFlag(theOperation) Then

                ' Clear the group
                m_Document.Group.Clear()
                ' The operation is made the only group member while its technology is reprocessed.
                ' The group is cleared again afterwards.
                m_Document.Group.Add(theOperation)

                Dim theTechnology As EspritTechnology.Technology = theOperation.Technology
                ' ProcessRebuild returns a negative value on failure, either its -666 default or a
                ' negative result from Process3AxisRough. Any result below zero marks this
                ' operation as failed, which stops the parent/child chain.
                If ProcessRebuild(theTechnology, GetOperationType_3x(theOperation), False) < 0 Then
                    Retval = False
                End If

                ' Clear the group
                m_Document.Group.Clear()
            End If
        End If

        Return Retval

    End Function
    '------------------------------------------------------
    ' Execute the technology process function
    Public Sub ExecuteTheProcess()
        '------------------------------------------------------
        Dim BatchMode As Boolean
        Dim RenroRa_ID As Integer

        ' Kick out if your OK point are grayed out
        If Not ValidateInput() Then
            Exit Sub
        End If

        ' Show the cursor
        Me.Cursor = Cursors.WaitCursor

        ' Get the original group
        ReGroupItems(m_Document, m_GroupItems)

        ' Set the Batchmode flag
        BatchMode = m_Document.Operations.BatchMode

        ' Process the rough in batch mode
        m_Document.Operations.BatchMode = True
        RenroRa_ID = Process3AxisRough()
        m_Document.Operations.BatchMode = BatchMode

        ' Note the operation is rebuilding flag is true, you do an immediate rebuild
        If RenroRa_ID < 0 Then
            ToolStripStatusLabel2.Text = "RenroRa process has failed"
            ReGroupItems(m_Document, m_GroupItems)
        Else
            ' Do an Immediate rebuild
            If BatchMode = False Then
                ProcessAnOperation(RenroRa_ID, True, True)
            Else
                ExitForm()
            End If
        End If

        ' Set back the Batchmode flag
        m_Document.Operations.BatchMode = BatchMode

        ' Restore the cursor
        Me.Cursor = Cursors.Default

        ' Refresh the Esprit Document
        m_Document.Refresh()
    End Sub
    '---------------------------------------------------------------
    Public Sub RebuildTheOperation(OperationID)
        '---------------------------------------------------------------
        Dim BatchMode As Boolean
        Dim Retval As Integer

        ' Get the operation with OperationID
        Dim theOperation As ESPRIT.Operation = GetOperationByID(m_Document, OperationID)
        If theOperation Is Nothing Then
            Exit Sub
        End If

        ' Get the technology
        Dim theTechnology As EspritTechnology.Technology = theOperation.Technology

        ' Set the Operation type
        If IsCustomTechnology(theOperation.Technology, EspritConstants.espTechnologyType.ESPRenroRa) Then
            m_TechType = EspritConstants.espTechnologyType.ESPRenroRa
        ElseIf IsCustomTechnology(theTechnology, EspritConstants.espTechnologyType.ESPCRenrora) Then
            m_TechType = EspritConstants.espTechnologyType.ESPCRenrora
        ElseIf theTechnology.TechnologyType = EspritConstants.espTechnologyType.ESPMill Then
            m_TechType = EspritConstants.espTechnologyType.ESPMill
        ElseIf theTechnology.TechnologyType = EspritConstants.espTechnologyType.ESPTurnAndMillRough Then
            m_TechType = EspritConstants.espTechnologyType.ESPTurnAndMillRough
        Else
            Exit Sub
        End If

        ' Show the cursor
        Me.Cursor = Cursors.WaitCursor

        ' Save the Batchmode flag
        BatchMode = m_Document.Operations.BatchMode

        ' Switch to batch mode
        m_Document.Operations.BatchMode = True

        ' Set the Edit Mode flag
        m_EditMode = True

        ' Initialize the form
        InitializeFormWithTechnology(m_Document, m_FormControls, theTechnology)

        ' Save the form controls
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Initialize the feeds and speed
        Call AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
        Call AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)

        ' Re-save the data for highlighting since it might have changed
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Clear the group
        m_Document.Group.Clear()
        m_Document.Group.Add(theOperation)

        ' Process the operation
        Retval = Process3AxisRough()

        ' Clear the Group
        m_Document.Group.Clear()

        ' Back to the original batch mode
        m_Document.Operations.BatchMode = BatchMode

        ' Note the operation is rebuilding flag is true, you do an immediate rebuild
        If Retval < 0 Then
            ToolStripStatusLabel2.Text = "RenroRa process has failed"
        Else
            ' Do an Immediate rebuild
            If BatchMode = False Then
                ProcessAnOperation(Retval, True, True)
            Else
                ' Exit the form
                ExitForm()
            End If
        End If

        ' Set back the Batchmode flag
        m_Document.Operations.BatchMode = BatchMode

        ' Restore the cursor
        Me.Cursor = Cursors.Default

        ' Refresh the Esprit Document
        m_Document.Refresh()
    End Sub
    '------------------------------------------------------------------
    Public Function ProcessRebuild(ByRef VMTechnology As EspritTechnology.Technology, TechType As EspritConstants.espTechnologyType, Optional ExitTheForm As Boolean = True) As Integer
        '------------------------------------------------------------------
        ' Used to create a rebuild from a calling program
        '------------------------------------------------------------------
        ProcessRebuild = -666

        ' Get the active document
        Dim doc As ESPRIT.Document = MyConnect.EspritApp.Document

        If VMTechnology Is Nothing Then
            Exit Function
        End If

        ' Set the technology type
        m_TechType = TechType

        ' Use the edit mode
        m_EditMode = True

        ' Initialize the form with the technology parameters
        InitializeFormWithTechnology(doc, m_FormControls, VMTechnology)

        ' Save the data for highlighting later
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Initialize the feeds and speed
        Call AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
        Call AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)

        ' Re-save the data for highlighting since it might have changed
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Now punch back the code
        If ValidateInput() Then
            ' On success this is the ID of the processed operation. ExecuteTheProcess and
            ' RebuildTheOperation pass it straight to ProcessAnOperation.
            ProcessRebuild = Process3AxisRough()
        End If

    End Function
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub ExitForm()
        '-------------------------------------------------------------------------------------------------------------------
        ' Returns highlighted items to their original state, deletes any temp files and closes form
        '-------------------------------------------------------------------------------------------------------------------
        m_InEdit = False
        ' The flag on the Connect object is cleared as well as the form's own flag, because both
        ' are read as "dialog is editing".
        MyConnect.m_InEdit = False
        RemoveTab()

        ' Restore the cursor
        Me.Cursor = Cursors.Default

        ' Deselect any items in active selection set
        m_Document.ActiveSelectionSet = Nothing
        If m_Document.ActiveSelectionSet IsNot Nothing Then
            m_Document.ActiveSelectionSet = Nothing
        End If

        ' Delete temp files
        DeleteFile(ParameterFile)
        DeleteFile(BoundaryFile)
        DeleteFile(RenroraFile)

        ' Restore highlighted features
        If m_HighLightChainNames IsNot Nothing Then
            Dim ChainName As String = Nothing
            Dim BoundaryName As String = Nothing
            Dim counter As Integer
            ' Chain weights are restored by index, so m_HighLightChainWeight must hold one entry
            ' for each entry in m_HighLightChainNames.
            For counter = 0 To UBound(m_HighLightChainNames)
                ' unpack the feature name
                UnPackFeatureName(m_HighLightChainNames(counter), BoundaryName, ChainName)
                ' Only the chain part of the packed feature name is used to find the chain whose
                ' weight is restored.
                SetFeatureChainWeight_Key(m_Document, ChainName, CType(m_HighLightChainWeight(counter), EspritConstants.espLineWeight))
            Next counter
        End If

        ' Clear the group and refresh
        m_Document.Group.Clear()
        m_Document.Refresh()

        'close the form
        Close()
    End Sub
#End Region

#Region "Control Events"
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub tabMillPocketing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMillPocketing.SelectedIndexChanged
        '-------------------------------------------------------------------------------------------------------------------
        ' Manage event that occur in the tab page
        '-------------------------------------------------------------------------------------------------------------------
        ConfigureTabPages()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub PictureBox_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_OK.Click
        '-------------------------------------------------------------------------------------------------------------------
        ' Calls Main program which kicks off the actual generator process
        '-------------------------------------------------------------------------------------------------------------------
        PictureBox_OK.Focus()
        ExecuteTheProcess()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub PictureBox_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Cancel.Click
        '-------------------------------------------------------------------------------------------------------------------
        ' Cancel button has been selected - so return highlighted objects and  close form
        '-------------------------------------------------------------------------------------------------------------------
        PictureBox_Cancel.Focus()
        ' Cancel clears both edit flags, as ExitForm does, so later rebuilds run; it removes the tab
        ' and clears the selection set but does not close the form.
        m_InEdit = False
        MyConnect.m_InEdit = False
        RemoveTab()
        ToolStripStatusLabel2.Text = "RenroRa has been cancelled"
        m_Document.Refresh()
        m_Document.ActiveSelectionSet = Nothing
    End Sub
    '-------------------------------------------------------------------------------------------------------------------
    Private Sub PictureBox_Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Help.Click
        '-------------------------------------------------------------------------------------------------------------------
        ' Set the user guide to show
        '-------------------------------------------------------------------------------------------------------------------
        Dim p As New System.Diagnostics.Process
        ' CodeBase is a file URI. It is unescaped and converted to a local path so that folder
        ' names containing spaces or other escaped characters still resolve.
        Dim x As New Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase)
        Dim appdir As String = ""
        appdir = Path.GetDirectoryName(Path.GetFullPath(Uri.UnescapeDataString(x.AbsolutePath)))

        With p
            ' Shell execute opens the PDF in whatever viewer is associated with the file type.
            .StartInfo.UseShellExecute = True
            ' The path is quoted so that an install folder containing spaces is passed as one
            ' argument.
            .StartInfo.FileName = Chr(34) & appdir & "\" & "RenroRa_ESPRIT_Reference_Guide.pdf" & Chr(34)
            .Start()
        End With
    End Sub
#End Region
End Class
