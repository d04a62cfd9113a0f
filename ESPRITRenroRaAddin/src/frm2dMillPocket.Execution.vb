' Drives the pocket and rest-material toolpath run for the form. ExecuteTheProcess_multiple puts
' each stored group item alone in the document group, then validates the inputs and runs
' Process2AxisPocket on it. In edit mode, the pocket and rest types then rebuild their
' rest-material children recursively through ProcessRebuild. Process2AxisPocket collects the
' geometry, writes the parameter and geometry exchange files, calls RenroRa, reads the toolpath
' records back and creates the Esprit process. The steps share form fields such as m_Document,
' m_GroupItems, m_EditMode, m_TechType and the feature Z values. The document group must hold the
' target item before an operation is looked up or processed.
#Region "Imports"

Imports System.IO
Imports System.Collections.Generic
Imports System.Xml
Imports Microsoft.Win32

Imports Esprit
Imports EspritConstants
Imports EspritTechnology
Imports EspritSolids
Imports EspritGeometry
Imports System.Windows.Forms

#End Region

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Form Processing "

    ''' <summary>
    ''' Re-runs an existing technology through the form with edit mode switched on. It returns -666
    ''' if any step before processing fails, otherwise it returns the value from Process2AxisPocket.
    ''' Callers treat any negative result as failure.
    ''' </summary>
    Public Function ProcessRebuild(ByRef VMTechnology As Technology, _
                                   ByVal TechType As espTechnologyType, _
                                   Optional ExitTheForm As Boolean = True) As Integer
        Dim oRenroRaProcess As Integer
        Dim myDoc As Document
        Dim myFeatset As FeatureSet
        Dim EspritOp As Operation

        ' -666 is the failure value, returned from every early exit below.
        oRenroRaProcess = -666
        m_ParentFeatureSet = Nothing
        m_ShowIslandBox = False
        myDoc = CType(MyConnect.EspritApp, IDualApplication).Document
        ' A missing technology returns the failure value before the form controls are loaded from
        ' anything.
        If VMTechnology Is Nothing Then
            Return oRenroRaProcess
        End If

        m_TechType = TechType
        m_EditMode = True

        ' The controls are loaded from the technology and then copied into m_FormControls_Save,
        ' the copy that ResetFormControl later restores from when a slot override is "No".
        InitializeFormWithTechnology(myDoc, m_FormControls, VMTechnology)
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        ' Mode 2 is the mode UpdatePending uses after a per-tooth field is edited, so each feed
        ' pair is brought back into step from that side at the current RPM.
        AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
        AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)

        'Initialize global parameters - window already opened
        '   Since we are re-processing with new parameters than the previous execution
        '   cannot check for PreviousOperation. Input values must be used instead
        If Not InitializeRestParameters() Then
            MsgBox(" Cannot initialize Rest Parameters ", MsgBoxStyle.OkOnly, " RenroRa")
            Return oRenroRaProcess
        End If
        ' The snapshot is taken a second time so the saved copy matches the controls as they stand
        ' after rest initialization.
        InitializeFormControls_Save(m_FormControls, m_FormControls_Save)

        '   Check if form input is correct prior to processing
        If Not ValidateInput() Then
            Return oRenroRaProcess
        End If

        ' The operation is looked up by technology type in the current document group, which
        ' ProcessChildrenRestOperations filled with the child operation before calling.
        EspritOp = GetOperationFromGroup(myDoc, VMTechnology.TechnologyType)
        If EspritOp Is Nothing Then
            MsgBox(" Cannot get Operation for existing technology ", MsgBoxStyle.OkOnly, " RenroRa")
            Return oRenroRaProcess
        End If

        myFeatset = Nothing
        ' The feature depth, draft and Z-range fields, plus a FeatureSet cleared to Nothing just
        ' above, are handed to the lookup for the operation's feature before processing starts.
        GetInfoFromOperationFeature(EspritOp, m_FeatureDepth, m_FeatureDraft, m_FeatureMinZ, m_FeatureMaxZ, myFeatset)

        'Now, execute it
        oRenroRaProcess = Process2AxisPocket()

        Return oRenroRaProcess

    End Function

    ''' <summary>
    ''' Shows a wait cursor during the run and closes the form only when every group item succeeded.
    ''' </summary>
    Public Sub ExecuteTheProcess()
        Dim status As Boolean

        Me.Cursor = Cursors.WaitCursor

        status = ExecuteTheProcess_multiple()
        If status Then
            ExitForm()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ' Parameter(s) per Esprit Operation
    Public Function ExecuteTheProcess_multiple() As Boolean
        Dim ii As Integer
        Dim oRenroRaProcess As Integer
        Dim childOps, j As Integer
        Dim OpsID(), opSize As Integer
        Dim myOp As Operation
        Dim espritOpType As espTechnologyType
        Dim i As Integer
        Dim TotToolpathCount As Integer = 0
        Dim status As Boolean
        Dim rest As Boolean

        'Initialize 
        status = True

        ' An empty item list counts as success, so ExecuteTheProcess still closes the form.
        If m_GroupItems.Count = 0 Then Return True

        For ii = 0 To UBound(m_GroupItems)

            ' The group is reduced to this single item because both the operation lookup and
            ' Process2AxisPocket read whatever the document group holds.
            m_Document.Group.Clear()
            m_Document.Group.Add(m_GroupItems(ii))

            myOp = GetOperationFromGroup(m_Document)

            ' In edit mode an item with no operation is skipped without a message. Outside edit
            ' mode the loop goes on with myOp set to Nothing.
            If m_EditMode And myOp Is Nothing Then Continue For

            'Initialize global parameters
            If Not (InitializeRestParameters()) Then
                ' A rest parameter failure stops the loop on any item.
                MsgBox(" Cannot initialize Rest Parameters ", MsgBoxStyle.OkOnly, " RenroRa")
                status = False
                ' Each failure path hands the document and the whole item list to ReGroupItems
                ' before leaving the loop.
                ReGroupItems(m_Document, m_GroupItems)
                Exit For
            End If

            '   Check if form input is correct prior to processing
            If Not ValidateInput() Then
                status = False
                ReGroupItems(m_Document, m_GroupItems)
                Exit For
            End If

            'Now, execute it
            oRenroRaProcess = Process2AxisPocket()

            ' A non-negative result counts as success and is passed on as the parent operation ID
            ' for the child lookup.
            If oRenroRaProcess >= 0 Then
                ' Rest children are handled only in edit mode and only for the two pocket types
                ' and the two rest-material types.
                If Utilities_General.m_EditMode And (m_TechType = espTechnologyType.espTechMillPocket2 Or _
                       m_TechType = espTechnologyType.espTechMillRestMaterial Or _
                       m_TechType = espTechnologyType.espTechLatheMillPocket2 Or _
                       m_TechType = espTechnologyType.espTechLatheMillRestMaterial) Then
                    rest = ProcessChildrenRestOperations(oRenroRaProcess)
                    If Not rest Then
                        ToolStripStatusLabel1.Text = "RenroRa process of Rest Children has failed"
                        ExitForm()
                    End If
                End If
                ' The count is one-based. For example, the second item (ii = 1) reports "operation
                ' # 2".
                ToolStripStatusLabel1.Text = "RenroRa process is completed operation # " & Format(ii + 1, "")
            Else
                ToolStripStatusLabel1.Text = "RenroRa process has failed"
                status = False
                ReGroupItems(m_Document, m_GroupItems)
                Exit For
            End If
        Next ii

        Return status
    End Function

    ''' <summary>
    ''' Walks the child operations depth-first. Each rest-material child is put alone in the group,
    ''' rebuilt through ProcessRebuild, and then searched for its own children. Non-rest children
    ''' are skipped, and their descendants are not visited. For example, if parent 10 has children
    ''' 11 (rest) and 12 (pocket), then 11 and its subtree are rebuilt and 12 is left alone. A
    ''' failure sets the result to False, but the other children are still processed.
    ''' </summary>
    Private Function ProcessChildrenRestOperations(ByVal ParentOpID As Integer) As Boolean
        Dim ChildrenOps() As Integer
        Dim ChildOpID As Integer
        Dim childOp As Operation
        Dim ChildTechType As espTechnologyType

        Dim status As Boolean = True

        ' A negative parent ID, like the -666 failure value, has no children to process, so it
        ' counts as success.
        If ParentOpID < 0 Then Return status

        ChildrenOps = GetChildOperationsID_2x(ParentOpID, m_Document)
        If ChildrenOps Is Nothing Then Return status

        ToolStripStatusLabel1.Text = "RenroRa is processing Rest Children"

        For ChildOpID = 0 To UBound(ChildrenOps)

            '   Get Child properties
            childOp = GetOperationByID(m_Document, ChildrenOps(ChildOpID))
            ' The mapped type is used both for the rest test and as the TechType given to
            ' ProcessRebuild.
            ChildTechType = GetMappedTechnologyType(childOp.Technology)

            If ChildTechType = espTechnologyType.espTechMillRestMaterial Or _
                ChildTechType = espTechnologyType.espTechLatheMillRestMaterial Then
                'Set it up for processing
                m_Document.Group.Clear()
                ' ProcessRebuild finds its operation through the document group, so the child must
                ' be the only member.
                m_Document.Group.Add(childOp)

                'Process the rest operation
                If ProcessRebuild(childOp.Technology, ChildTechType, False) < 0 Then status = False

                ' The group is emptied before the recursion, so no child stays in the group during
                ' the next rebuild.
                m_Document.Group.Clear()

                'Process children of the child rest
                If Not ProcessChildrenRestOperations(ChildrenOps(ChildOpID)) Then status = False

            End If

        Next ChildOpID

        ToolStripStatusLabel1.Text = "RenroRa is done processing Rest Children"

        Return status

    End Function


#End Region

#Region "Dialog Box processing"

    ''' <summary>
    ''' Tears the form down in a fixed order. It clears the edit flags on the form and the connect
    ''' object, removes the tab and drops the active selection. It then deletes the three exchange
    ''' files, restores highlighted chain weights, refreshes the document and closes.
    ''' </summary>
    Private Sub ExitForm()

        If m_InEdit Then
            m_InEdit = False
            MyConnect.m_InEdit = False
        End If

        RemoveTab()

        Cursor = Cursors.Default

        If m_Document.ActiveSelectionSet IsNot Nothing Then m_Document.ActiveSelectionSet = Nothing

        'take down client interface
        DeleteFile(ParameterFile)
        DeleteFile(GeometryFile)
        DeleteFile(RenroraFile)

        'Restore feature layer weights
        If m_HighLightChainNames IsNot Nothing Then
            Dim FeatureKeys, FeatureName As String
            FeatureName = Nothing
            FeatureKeys = Nothing

            ' m_HighLightChainNames and m_HighLightChainWeight are parallel arrays. Each packed
            ' name is unpacked to get the feature name whose weight at the same index is restored.
            For ii As Integer = 0 To UBound(m_HighLightChainNames)
                UnPackFeatureName(m_HighLightChainNames(ii), FeatureKeys, FeatureName)
                SetFeatureChainWeight_Key(m_Document, FeatureName, m_HighLightChainWeight(ii))
            Next
        End If

        ' The refresh comes before Close so the restored chain weights are redrawn.
        m_Document.Refresh()
        Me.Close()

    End Sub

    Private Sub tabMillPocketing_SelectedIndexChanged(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles tabMillPocketing.SelectedIndexChanged

        ConfigureTabPages()

    End Sub

#End Region

#Region "Input values test and update"

    ''' <summary>
    ''' Acts on the last edited text box held in m_UpdateTextBox and re-derives the partner value of
    ''' that field. Mode 1 is used when the per-minute or RPM side changed, and mode 2 when the
    ''' per-tooth or SPM side changed. If the value fails EvaluateInput, the method returns with
    ''' m_UpdateTextBox still set.
    ''' </summary>
    Private Sub UpdatePending()

        Dim TempFeedPM As TextBox
        Dim TempFeedPT As TextBox
        Dim TempSpeedRPM As TextBox
        Dim TempSpeedSPM As TextBox

        If m_UpdateTextBox Is Nothing Then Exit Sub

        If Not EvaluateInput(m_UpdateTextBox) Then Exit Sub        ' Input is not within min max range, abort

        Select Case m_UpdateTextBox.Name
            Case "Stepover_PCT"
                ' The string argument tells AdjustStepovers which field of the pair was edited:
                ' the percentage or the absolute stepover.
                AdjustStepovers("PCT")
            Case "Stepover"
                AdjustStepovers("666")
            Case "Spindle_Speed_RPM"
                AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 1, Nothing)
            Case "Spindle_Speed_SPM"
                AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 2, Nothing)
            Case "Feedrate_PM"
                AdjustFeedrates(Feedrate_PM, Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
            Case "Feedrate_PT"
                AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
            Case "Ramp_Feedrate_PM"
                ' Ramp and high feeds go through RangeInput with the main cutting feed of the same
                ' unit as reference before their partner field is synced.
                Ramp_Feedrate_PM.Text = RangeInput(Ramp_Feedrate_PM.Name, _
                                                   Ramp_Feedrate_PM.Text, _
                                                   Feedrate_PM.Text)
                AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
            Case "Ramp_Feedrate_PT"
                Ramp_Feedrate_PT.Text = RangeInput(Ramp_Feedrate_PT.Name, _
                                                   Ramp_Feedrate_PT.Text, _
                                                   Feedrate_PT.Text)
                AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
            Case "High_Feedrate_PM"
                High_Feedrate_PM.Text = RangeInput(High_Feedrate_PM.Name, _
                                                   High_Feedrate_PM.Text, _
                                                   Feedrate_PM.Text)
                AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
            Case "High_Feedrate_PT"
                High_Feedrate_PT.Text = RangeInput(High_Feedrate_PT.Name, _
                                                   High_Feedrate_PT.Text, _
                                                   Feedrate_PT.Text)
                AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
            Case "Slot_Depth_of_Cut"
                ' A slot depth edit is rolled back to the saved snapshot while its override is
                ' "No".
                If OverrideMaxSlotDepth.Text = "No" Then ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Depth_of_Cut")
            Case "Slot_Feedrate_PM"
                If OverrideSlotFeedrate.Text = "No" Then
                    ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Feedrate_PM")
                Else
                    AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
                End If
            Case "Slot_Feedrate_PT"
                If OverrideSlotFeedrate.Text = "No" Then
                    ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Feedrate_PT")
                Else
                    AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
                End If
            Case "Side_mill_Stepover"
                AdjustSideMillStepovers("666")
            Case "Side_mill_Stepover_PCT"
                AdjustSideMillStepovers("PCT")
            Case "Ramp_Spindle_Speed_RPM"
                AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 1, Nothing)
            Case "Ramp_Spindle_Speed_SPM"
                AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 2, Nothing)
            Case "Outer_Wall_Taper_Angle"
                ' Typing a taper angle switches off reading the taper from the feature.
                cbxReadTaperFromFeature.SelectedItem = "No"
            Case Else

        End Select

        '   Check if inputs match their respective air Feedrate + Toolpath Feedrate
        ProcessKeyDown(m_UpdateTextBox, Nothing, Technology_User)


        ' Cleared so the same edit is not processed again on the next call.
        m_UpdateTextBox = Nothing
    End Sub

    ''' <summary>
    ''' Runs the checks in order and returns False at the first failure, after showing its message.
    ''' It returns True only when every check passes.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim dZmax, dZDraft As Double
        Dim iMachine, iHead, iToolLib As Integer
        Dim StringSpindle, StringHead As String

        ' "?????" in the tool name means no tool was supplied.
        ValidateInput = False
        'Validate input

        '   Check if there are values for Tools and if there is a non-zero file
        If ToolName.Text = "?????" Then
            MsgBox("No Tool is supplied...please check Tool parameters ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Function
        End If

        '   Check if the input form controls contain characters other than numbers
        If Not ValidateControlInput(m_FormControls) Then
            MsgBox("Not all numerical fields are numbers  ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Function
        End If

        ' Both levels are measured down from the feature top. For example, m_FeatureMaxZ 10 and
        ' Top_Material_Z 0 give a top of 10; Total_Depth 5 and Through_Depth 1 give a bottom of 4.
        dZmax = m_FeatureMaxZ - Convert.ToDouble(Top_Material_Z.Text)
        dZDraft = m_FeatureMaxZ - Convert.ToDouble(Total_Depth.Text) - Convert.ToDouble(Through_Depth.Text)

        '   Check if Draft level is above Top level ; fatal error
        '   bottom higher than top feature
        If dZDraft > dZmax Then
            MsgBox("Bottom Z > Top Z...please check Depths parameters ", MsgBoxStyle.OkOnly, " RenroRa")
            Exit Function
        End If

        '   Check to see if Incremental Depth is positive value
        If dZmax > dZDraft Then
            ' The depth-of-cut checks run only when there is a span to cut. Equal top and bottom
            ' levels skip them, so no division by the cut depth is done.
            If Convert.ToDouble(Depth_Of_Cut.Text) <= 0.0 Then
                MsgBox("Incremental Depth must be greater than 0...please check Depths parameters ", MsgBoxStyle.OkOnly, " RenroRa")
                Exit Function
            End If
            ' The number of passes is capped at 2000. With the span of 6 above and a depth of cut
            ' of 0.002, the 3000 passes are rejected.
            If ((dZmax - dZDraft) / Convert.ToDouble(Depth_Of_Cut.Text)) > 2000 Then
                MsgBox("Too many cuts will be make...please check Depths parameters ", MsgBoxStyle.OkOnly, " RenroRa")
                Exit Function
            End If
        End If

        '   Rest Mill operation cannot have same name as Previous operation name
        If (IsRest(m_TechType) And (Not m_EditMode)) Then
            ' This applies only to new rest operations. A name equal to the previous operation's
            ' name needs a Yes to continue.
            If OperationName.Text = GetOperationName(m_Document, Convert.ToInt32(Previous_OperationID.Text)) Then
                If MsgBoxResult.No = MsgBox("Rest Mill name same as Previous operation...continue processing? ", MsgBoxStyle.YesNo, " RenroRa") Then
                    Exit Function
                End If
            End If
        End If

        '   Validate Spindle + Head + Turret
        If m_TechType = espTechnologyType.espTechLatheMillPocket2 And Not m_EditMode Then
            ' Only new lathe-mill pockets resolve the spindle, head and turret from the tool and
            ' the text fields. The resolved IDs are not used further here.
            If Not GetSpindleHeadTurretID(m_Document, ToolName.Text, tboxSpindleName.Text, tboxHeadID.Text, iMachine, iHead, iToolLib) Then
                MsgBox("Spindle or Head are not well defined", MsgBoxStyle.OkOnly, " RenroRa")
                Exit Function
            End If
        End If

        ValidateInput = True

    End Function

#End Region

#Region "General Routine - 2Axis Millings including Chamfer"

    ''' <summary>
    ''' Returns -666 on failure, otherwise the value from CreateEspritProcess. Every exit path calls
    ''' cleanUp with the temporary layer, plane and transformed outline, some of which may still be
    ''' Nothing. In batch mode the transform, RenroRa call and record read are skipped, so
    ''' CreateEspritProcess gets no transformed outline or plane and a total of 0.
    ''' </summary>
    Private Function Process2AxisPocket() As Integer
        Dim retVal As Boolean
        Dim iRetVal As Integer
        Dim myLayer As Layer
        Dim myPlane As Plane
        Dim VMToleranc As Double
        Dim myOutline As SelectionSet
        Dim transOutline As SelectionSet
        Dim GeomType As espGraphicObjectType
        Dim WEDM, Chamber As Integer

        Dim iVMTotal As Integer
        Dim HighFeatureSet As FeatureSet

        Process2AxisPocket = -666

        myOutline = Nothing
        myLayer = Nothing
        myPlane = Nothing
        transOutline = Nothing
        HighFeatureSet = Nothing

        ToolStripStatusLabel1.Text = "Start RenroRa operation"

        '   Write parameters required from RenroRa to file (ESPtoVMParamters.txt)
        '   Place user default file or current file as reserve value
        GeomType = espGraphicObjectType.Undefined
        ' GeomType and HighFeatureSet are passed in alongside the geometry request, and the steps
        ' below read GeomType to choose the output mode.
        myOutline = GetGeometryForOperation(HighFeatureSet, GeomType)

        ' The parameters are written before the geometry checks, so the parameter file is produced
        ' even when no geometry is found.
        If Not (OutputParameters(ParameterFile, GeomType)) Then
            MsgBox("...CANNOT output parameters ????? ", MsgBoxStyle.OkOnly, " RenroRa")
            cleanUp(m_Document, myLayer, myPlane, transOutline)
            Exit Function
        End If

        If myOutline Is Nothing Then
            MsgBox("No geometry for operation", MsgBoxStyle.OkOnly, " RenroRa")
            cleanUp(m_Document, myLayer, myPlane, transOutline)
            Exit Function
        End If
        If myOutline.Count < 1 Then
            MsgBox("No geometry for operation", MsgBoxStyle.OkOnly, " RenroRa")
            cleanUp(m_Document, myLayer, myPlane, transOutline)
            Exit Function
        End If

        '   Set RenroRa tolerance - EspritToRenroRa
        m_VMUParameters.getParameter(VMU_Parameter.Cut_Tolerance, VMToleranc)
        ' The tolerance has a floor of 0.0001. A value of 0 or 0.00005 becomes 0.0001.
        If VMToleranc < 0.0001 Then
            VMToleranc = 0.0001
        End If

        ' Feature chains set the WEDM flag to 1, which is passed to both the transform and the
        ' geometry output.
        If GeomType = espGraphicObjectType.espFeatureChain Then
            WEDM = 1
        Else
            WEDM = 0
        End If

        '   Transform geometry for ESPRIT process generation
        If Not m_Document.Operations.BatchMode Then
            ' The transform also creates the layer and plane that cleanUp later receives.
            transOutline = TransformFeatureChains(m_Document, myOutline, myLayer, myPlane, WEDM)


            '   OUTPUT geometry to xml file (EspritToRenroRa.xml) and geometry.dxf file
            retVal = OutputGeometry(transOutline, Nothing, FreeFile(), GeometryFile, VMToleranc, True, WEDM)

            If Not retVal Then
                MsgBox("...CANNOT output geometry ????? ", MsgBoxStyle.OkOnly, " RenroRa")
                cleanUp(m_Document, myLayer, myPlane, transOutline)
                Exit Function
            End If

            '   Process RenroRa
            iVMTotal = CallRenrora(ParameterFile, GeometryFile)

            ' A negative total from RenroRa means failure. Otherwise the total is the record count
            ' that the binary file is read with.
            If iVMTotal < 0 Then
                MsgBox("...CANNOT call RenroRa successfully ????? ", MsgBoxStyle.OkOnly, " RenroRa")
                cleanUp(m_Document, myLayer, myPlane, transOutline)
                Exit Function
            End If

            ToolStripStatusLabel1.Text = "RenroRa operation complete"

            '   RenroRa done, output toolpaths into a binary file "RenroraRecords"
            iRetVal = getToolpathRecordsBinaryFile(iVMTotal, RenroraFile)

            '   Read binary file to extract toolpaths and create Esprit process
            If iRetVal <= 0 Then
                ' A zero or negative result from reading the records is failure, and its code is
                ' passed to OutputErrorMessage.
                OutputErrorMessage(iRetVal)
                cleanUp(m_Document, myLayer, myPlane, transOutline)
                Exit Function
            End If
        End If
        '   Create Esprit process
        Process2AxisPocket = CreateEspritProcess(myOutline, transOutline, myPlane, iVMTotal, RenroraFile, HighFeatureSet)

        ' A failed creation shows a message, but cleanup still runs and the negative value is
        ' returned.
        If Process2AxisPocket < 0 Then
            MsgBox("...CANNOT create Esprit Process ????? ", MsgBoxStyle.OkOnly, " RenroRa")
        End If

        '   Delete transformed outline
        cleanUp(m_Document, myLayer, myPlane, transOutline)

    End Function

    ''' <summary>
    ''' Works like Process2AxisPocket but exchanges data through fixed files in TempDir and returns
    ''' True or False. It removes the temporary layer, plane and selection set by name itself
    ''' instead of calling cleanUp. Exits before the transform have created nothing to remove.
    ''' </summary>
    Private Function Process2AxisPocket_rotated() As Boolean
        Dim iRetVal, iVMTotal As Integer
        Dim VMToleranc As Double
        Dim myLayer As Layer
        Dim myPlane As Plane
        Dim myOutline As SelectionSet
        Dim transOutline As SelectionSet
        Dim TransformFC() As String
        Dim HighFeatureSet As FeatureSet
        Dim tempParameterFile, tempGeometryFile, tempRenroraFile As String
        Dim retVal As Boolean

        Process2AxisPocket_rotated = True
        TransformFC = Nothing
        myOutline = Nothing
        myLayer = Nothing
        myPlane = Nothing
        transOutline = Nothing
        HighFeatureSet = Nothing

        ' These exchange files are built from TempDir here, not taken from ParameterFile,
        ' GeometryFile and RenroraFile.
        tempParameterFile = m_Application.TempDir + "EspritToRenrora.xml"
        tempGeometryFile = m_Application.TempDir + "EspritToRenrora.dxf"
        tempRenroraFile = m_Application.TempDir + "RenroraRecords"

        ToolStripStatusLabel1.Text = "Start RenroRa operation"

        '   Write parameters required from RenroRa to file (ESPtoVMParamters.txt)
        '   Place user default file or current file as reserve value
        If Not OutputParameters(tempParameterFile, espGraphicObjectType.Undefined) Then
            MsgBox("...CANNOT output parameters ????? ", MsgBoxStyle.OkOnly, " RenroRa")
            ' A parameter-file failure skips every later step and returns False.
            Process2AxisPocket_rotated = False
        Else
            Dim GeomType As espGraphicObjectType
            GeomType = espGraphicObjectType.Undefined
            myOutline = GetGeometryForOperation(HighFeatureSet, GeomType)
            If myOutline Is Nothing Then
                MsgBox("No geometry for operation", MsgBoxStyle.OkOnly, " RenroRa")
                Process2AxisPocket_rotated = False
                Exit Function
            End If
            If myOutline.Count < 1 Then
                MsgBox("No geometry for operation", MsgBoxStyle.OkOnly, " RenroRa")
                Process2AxisPocket_rotated = False
                Exit Function
            End If

            If Not m_Document.Operations.BatchMode Then
                Dim WEDM As Integer

                '   Set RenroRa tolerance - EspritToRenroRa
                m_VMUParameters.getParameter(VMU_Parameter.Cut_Tolerance, VMToleranc)
                ' Same 0.0001 floor as in Process2AxisPocket.
                If VMToleranc < 0.0001 Then VMToleranc = 0.0001

                '   Transform geometry for ESPRIT process generation
                If GeomType = espGraphicObjectType.espFeatureChain Then
                    '   Transform geometry for ESPRIT process generation
                    WEDM = 1
                Else
                    WEDM = 0
                End If

                transOutline = TransformFeatureChains(m_Document, myOutline, myLayer, myPlane, WEDM)

                '   OUTPUT geometry to xml file (EspritToRenroRa.xml) and geometry.dxf file
                retVal = OutputGeometry(transOutline, Nothing, FreeFile(), tempGeometryFile, VMToleranc, True, WEDM)
                If Not retVal Then
                    MsgBox("...CANNOT output geometry ????? ", MsgBoxStyle.OkOnly, " RenroRa")
                    Process2AxisPocket_rotated = False
                    cleanUp(m_Document, myLayer, myPlane, transOutline)
                    Exit Function
                End If

                '   Process RenroRa
                iVMTotal = CallRenrora(tempParameterFile, tempGeometryFile)

                If iVMTotal < 0 Then
                    MsgBox("...CANNOT call RenroRa successfully ????? ", MsgBoxStyle.OkOnly, " RenroRa")
                    Process2AxisPocket_rotated = False
                    cleanUp(m_Document, myLayer, myPlane, transOutline)
                    Exit Function
                End If

                ToolStripStatusLabel1.Text = "RenroRa operation complete"

                '   RenroRa done, output toolpaths into a binary file "RenroraRecords"
                iRetVal = getToolpathRecordsBinaryFile(iVMTotal, tempRenroraFile)

                '   Read binary file to extract toolpaths and create Esprit process
                If iRetVal <= 0 Then
                    OutputErrorMessage(iRetVal)
                    Process2AxisPocket_rotated = False
                    cleanUp(m_Document, myLayer, myPlane, transOutline)
                    Exit Function
                End If
            End If  '   Batch mode
            '   Create Esprit process
            iRetVal = CreateEspritProcess(myOutline, transOutline, myPlane, iVMTotal, tempRenroraFile, HighFeatureSet)
            ' Success is any non-negative result from CreateEspritProcess.
            Process2AxisPocket_rotated = (iRetVal >= 0)

            If iRetVal < 0 Then
                MsgBox("...CANNOT create Esprit Process ????? ", MsgBoxStyle.OkOnly, " RenroRa")
            End If

            ' In batch mode these objects were never created, so each Nothing test skips the
            ' removal.
            If myLayer IsNot Nothing Then m_Document.Layers.Remove(myLayer.Name)
            If myPlane IsNot Nothing Then m_Document.Planes.Remove(myPlane.Name)
            If transOutline IsNot Nothing Then
                m_Document.SelectionSets.Remove(transOutline.Name)
            End If

            '   Completely remove new feature from ESPRIT before leaving
            If TransformFC IsNot Nothing Then
                For ii As Integer = 0 To UBound(TransformFC)
                    If TransformFC(ii) <> "" Then
                        'Clean up feature chain
                        RemoveFeatureChain(m_Document, TransformFC(ii))
                    End If
                Next ii
            End If

        End If

    End Function

#End Region

End Class
