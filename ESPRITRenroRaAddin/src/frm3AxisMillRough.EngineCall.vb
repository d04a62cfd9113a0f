' Handles the 3-axis roughing form: it recalculates linked fields after an edit, validates the
' form, and runs the pipeline that turns the form into an operation. Process3AxisRough runs its
' steps in a fixed order. OutputParameters writes the parameter file, the selected geometry is
' exported to STL, SaveBoundariesToFile writes boundary islands, earlier toolpaths are exported,
' CallRenrora runs the external engine, and CreateEspritProcess builds the operation from the
' engine's output file. Each return from Process3AxisRough first removes the temporary GUID-named
' plane if one was made, and always removes the "vml_DUMMY_GEOMETRY_vml" selection set. In batch
' mode nothing is exported and the engine does not run. m_Document is copied into a local variable
' before calls that take the document and copied back after them.
Partial Public Class frm3AxisMillRough
    Inherits Form

    ''' <summary>
    ''' Applies the edit held in m_UpdateTextBox. It does nothing when no box is pending or
    ''' EvaluateInput rejects the text. Otherwise it recomputes the partner field of the edited
    ''' control and then clears m_UpdateTextBox, so a repeated call exits at once.
    ''' </summary>
    Private Sub UpdatePending()
        Dim bStepoverUpdate As Boolean = False

        If m_UpdateTextBox Is Nothing Then Exit Sub
        If EvaluateInput(m_UpdateTextBox) = False Then Exit Sub
        ' The control's Name picks the pair to recompute. For spindle and feed pairs, the integer
        ' argument names the edited side: 1 is the first control passed (RPM or per minute) and 2
        ' is the second (SPM or per tooth).
        Select Case m_UpdateTextBox.Name

            Case "Stepover_PCT"

                ' The string tells AdjustStepovers which field was edited: "PCT" for the
                ' percentage field and "666" for the absolute stepover.
                AdjustStepovers("PCT")

            Case "Stepover"
                AdjustStepovers("666")

            Case "Spindle_Speed_RPM"

                AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 1, Nothing)


            Case "Spindle_Speed_SPM"

                AdjustSpindles(Spindle_Speed_RPM, Spindle_Speed_SPM, 2, Nothing)


            Case "Feedrate_PM"

                ' Feed per minute and feed per tooth are converted through the spindle speed, so
                ' the current RPM text is passed with each feed pair.
                AdjustFeedrates(Feedrate_PM, Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)


            Case "Feedrate_PT"

                AdjustFeedrates(Feedrate_PM, Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)


            Case "Ramp_Feedrate_PM"
                ' RangeInput checks the ramp feed against the main cutting feed and may replace
                ' the typed value. The pair is then recomputed from the text that results.
                Ramp_Feedrate_PM.Text = RangeInput(Me.Ramp_Feedrate_PM.Name, Me.Ramp_Feedrate_PM.Text, Me.Feedrate_PM.Text)
                AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)

            Case "Ramp_Feedrate_PT"
                Ramp_Feedrate_PT.Text = RangeInput(Me.Ramp_Feedrate_PT.Name, Me.Ramp_Feedrate_PT.Text, Me.Feedrate_PT.Text)
                AdjustFeedrates(Ramp_Feedrate_PM, Ramp_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)

            Case "High_Feedrate_PM"
                ' The high feed is checked against the main feed in the same way as the ramp feed,
                ' before its pair is recomputed.
                High_Feedrate_PM.Text = RangeInput(Me.High_Feedrate_PM.Name, Me.High_Feedrate_PM.Text, Me.Feedrate_PM.Text)
                AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)

            Case "High_Feedrate_PT"
                High_Feedrate_PT.Text = RangeInput(Me.High_Feedrate_PT.Name, Me.High_Feedrate_PT.Text, Me.Feedrate_PT.Text)
                AdjustFeedrates(High_Feedrate_PM, High_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)

            Case "Slot_Depth_of_Cut"

                ' When no override is allowed, the edit is discarded and the control is restored
                ' from m_FormControls_Save.
                If Me.OverrideMaxSlotDepth.Text = "No" Then
                    Call ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Depth_of_Cut")
                End If


            Case "Slot_Feedrate_PM"
                ' With the override off the slot feed is reverted. With it on, the per-tooth value
                ' is recomputed from the edited per-minute value.
                If Me.OverrideSlotFeedrate.Text = "No" Then
                    Call ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Feedrate_PM")
                Else
                    AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 1, Spindle_Speed_RPM.Text, Nothing)
                End If

            Case "Slot_Feedrate_PT"
                If Me.OverrideSlotFeedrate.Text = "No" Then
                    Call ResetFormControl(m_FormControls, m_FormControls_Save, "Slot_Feedrate_PT")
                Else
                    AdjustFeedrates(Slot_Feedrate_PM, Slot_Feedrate_PT, 2, Spindle_Speed_RPM.Text, Nothing)
                End If

            Case "Side_mill_Stepover"

                ' Side-mill stepovers use the same "666" and "PCT" convention as the main stepover
                ' pair.
                AdjustSideMillStepovers("666")

            Case "Side_mill_Stepover_PCT"

                AdjustSideMillStepovers("PCT")

            Case "Ramp_Spindle_Speed_RPM"
                AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 1, Nothing)

            Case "Ramp_Spindle_Speed_SPM"
                AdjustSpindles(Ramp_Spindle_Speed_RPM, Ramp_Spindle_Speed_SPM, 2, Nothing)


        End Select
        ' Passes Nothing as the key event, so the edited box is processed as if a key had been
        ' handled.
        ProcessKeyDown(m_UpdateTextBox, Nothing, Technology_User)
        m_UpdateTextBox = Nothing
    End Sub
    Private Function ValidateInput() As Boolean
        Dim CutDepth As Double
        Dim bFlag As Boolean
        Dim ToolSpindle As Integer, Head As Integer, Turret As Integer

        ValidateInput = False

        bFlag = False

        If ToolName.Text = "?????" Then

            MsgBox("No Tool is supplied...please check Tool parameters ", vbOKOnly, " RenroRa")
            Exit Function

        Else

            If ValidateControlInput(m_FormControls) = False Then

                MsgBox("Not all numerical fields are numbers  ", vbOKOnly, " RenroRa")

            Else
                If Convert.ToDouble(Depth_Of_Cut.Text) <= 0.0 Then

                    MsgBox("Incremental Depth must be greater than 0...please check Depths parameters ", vbOKOnly, " RenroRa")

                Else

                    ' The cut count is estimated as (Top_Z_Limit + Bottom_Z_Limit) / Depth_Of_Cut.
                    ' For example, limits 1 and 9 with a depth of 0.004 give 10 / 0.004 = 2500
                    ' cuts, which exceeds 2000 and is rejected. A non-positive sum skips this
                    ' check.
                    CutDepth = Convert.ToDouble(Top_Z_Limit.Text) + Convert.ToDouble(Bottom_Z_Limit.Text)

                    If (CutDepth > 0.0) AndAlso ((CutDepth / Convert.ToDouble(Depth_Of_Cut.Text)) > 2000) Then

                        MsgBox("Too many cuts will be make...please check Depths parameters ", vbOKOnly, " RenroRa")

                    Else
                        ' Rest technologies need at least one previous operation in the list box
                        ' to machine against.
                        If IsRest(m_TechType) AndAlso lbxPreviousOperations.Items.Count = 0 Then

                            MsgBox("Rest operation must have Previous operation specified ", vbOKOnly, " RenroRa")

                        Else
                            ' Applies only to new rest operations. If a rest roughing operation
                            ' already has this name, the user must confirm, and answering No
                            ' returns False.
                            If IsRest(m_TechType) And Not m_EditMode Then
                                If Utilities_API.DoesOperationExist(m_Document, EspritConstants.espTechnologyType.espROUGHRest, Me.OperationName.Text) Then
                                    If MsgBoxResult.No = MsgBox("Rest operation name same as Previous operation...continue processing? ", MsgBoxStyle.YesNo, " RenroRa") Then Exit Function

                                End If

                            End If
                            'Rest Machining
                            If (m_TechType = EspritConstants.espTechnologyType.espCNC5Rest) And Not m_EditMode Then
                                ' New 5-axis rest operations need spindle, head and turret IDs
                                ' that can be resolved from the tool, spindle name and head ID
                                ' text boxes.
                                If Not GetSpindleHeadTurretID(m_Document, Me.ToolName.Text, Me.tboxSpindleName.Text, Me.tboxHeadID.Text, ToolSpindle, Head, Turret) Then
                                    MsgBox("Spindle or Head are not well defined", vbOKOnly, " RenroRa")
                                    Exit Function
                                End If
                            End If
                            ' The flag is set only when every check in the chain has passed, and
                            ' it becomes the return value.
                            bFlag = True
                        End If
                    End If
                End If
            End If
        End If
        Return bFlag

    End Function

    ''' <summary>
    ''' Returns the ID from CreateEspritProcess. On any earlier failure it returns the -666 it
    ''' started with. If CreateEspritProcess itself fails, its negative result is returned.
    ''' </summary>
    Private Function Process3AxisRough() As Integer
        Dim SpindleSpeed As Integer
        Dim Geometry As Esprit.SelectionSet
        Dim vml_OP As Esprit.Operation
        Dim Process_ID As Integer = -666
        Dim PartFiles() As String
        Dim StockFiles() As String
        Dim CheckFiles() As String
        Dim WCS() As Utilities_General.WorkCoordinateIndex
        Dim WCS_NEW() As Utilities_General.WorkCoordinateIndex
        Dim WCS_Stock() As Utilities_General.WorkCoordinateIndex
        Dim WCS_Check() As Utilities_General.WorkCoordinateIndex
        Dim RenroraDump As Integer
        Dim ToolpathID As Integer
        Dim Boundary_Update As Esprit.Plane
        Dim ToolRadius() As Double
        Dim ToolCornerRadius As Double()
        Dim PreviousToolpathFiles As String()
        Dim FeatureWCS As Esprit.FeatureSet
        Dim CutTolerance As Double
        Dim TheOP As Esprit.Operation
        Dim OpName As String
        Dim vml_DOC As Esprit.Document


        Geometry = Nothing
        vml_OP = Nothing
        ToolRadius = Nothing
        ToolCornerRadius = Nothing
        PreviousToolpathFiles = Nothing
        PartFiles = Nothing
        StockFiles = Nothing
        CheckFiles = Nothing
        WCS = Nothing
        WCS_NEW = Nothing
        WCS_Stock = Nothing
        WCS_Check = Nothing
        Boundary_Update = Nothing
        FeatureWCS = Nothing


        '(1) Create Parameter File
        ToolStripStatusLabel2.Text = "Create Parameter file"

        ' Parameter output failure aborts after the selection-set cleanup that every exit path
        ' shares.
        If OutputParameters(ParameterFile) = False Then

            MsgBox("...CANNOT output parameters ????? ", vbOKOnly, " RenroRa")

            If Not Boundary_Update Is Nothing Then

                m_Document.Planes.Remove(Boundary_Update.Name)

            End If

            vml_DOC = m_Document
            RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
            m_Document = vml_DOC

            Return Process_ID

        End If

        '(2) Create STL file
        ToolStripStatusLabel2.Text = "Create STL file"

        vml_DOC = m_Document
        ' Besides the geometry, this call supplies the working coordinate data and may set vml_OP
        ' to an existing operation. That operation's ID is kept so it can be found again once the
        ' engine has run.
        Geometry = GetGeometryForOperation(vml_DOC, "vml_DUMMY_GEOMETRY_vml", vml_OP, WCS, FeatureWCS)
        m_Document = vml_DOC

        ToolpathID = -666

        If Not vml_OP Is Nothing Then
            ToolpathID = GetOperationID(vml_OP)
        End If

        ' A missing selection set and an empty one are both treated as having no geometry.
        If Geometry Is Nothing Then
            MsgBox("No geometry for operation", vbOKOnly, " RenroRa")

            If Not Boundary_Update Is Nothing Then

                m_Document.Planes.Remove(Boundary_Update.Name)
            End If

            vml_DOC = m_Document
            RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
            m_Document = vml_DOC
            Return Process_ID
        End If

        If Geometry.Count < 1 Then
            MsgBox("No geometry for operation", vbOKOnly, " RenroRa")

            If Not Boundary_Update Is Nothing Then

                m_Document.Planes.Remove(Boundary_Update.Name)
            End If

            vml_DOC = m_Document
            RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
            m_Document = vml_DOC
            Return Process_ID
        End If


        ' In batch mode nothing is exported and the engine is not run; the operation is built from
        ' the existing RenroraFile. Boundary_Update then stays Nothing, so no temporary plane is
        ' passed on.
        If m_Document.Operations.BatchMode = False Then

            ' The STL export tolerance is half the cut tolerance. For example, a cut tolerance of
            ' 0.01 exports at 0.005.
            m_VMUParameters.getParameter(VMU_Parameter.Cut_Tolerance, CutTolerance)  'use the cut tolerance instead
            vml_DOC = m_Document
            SaveSTLtoFile(vml_DOC, Geometry, WCS, CutTolerance / 2, PartFiles, WCS_NEW, StockFiles, WCS_Stock, CheckFiles, WCS_Check)
            m_Document = vml_DOC

            '(3) Create boundary file
            Boundary_Update = m_Document.Planes.Add(System.Guid.NewGuid().ToString)
            ' The temporary plane takes a GUID name so it cannot clash with existing planes, and
            ' it copies the first transformed work coordinate. WCS_NEW must therefore hold at
            ' least one entry after the export.
            Dim vmlplane As Esprit.ESPPLANE = WCS_NEW(0).WorkCoodinate.Plane
            ConvertESPToPlane(vmlplane, Boundary_Update)

            ' SaveBoundariesToFile returns 0 on success or -666 on failure. A success value is
            ' then passed to CallRenrora as its boundary count argument.
            RenroraDump = SaveBoundariesToFile(Geometry, Boundary_Update, BoundaryFile)
            If RenroraDump < 0 Then
                If Not Boundary_Update Is Nothing Then

                    m_Document.Planes.Remove(Boundary_Update.Name)

                End If

                vml_DOC = m_Document
                RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
                m_Document = vml_DOC

                Return Process_ID
            End If

            '(1) build Earlier Machine Tools Cache
            Dim oConvertEsprit As New ConvertEspritToolpath
            Dim ParentOperations() As Esprit.Operation = Nothing
            Dim TreeOrder() As Esprit.Operation = Nothing
            ' The chosen previous operations are expanded into their ancestors in tree order.
            ' Their toolpaths are then written to files together with the matching tool and corner
            ' radii that the rest job needs.
            ParentOperations = GetPreviousOperations(Me.lbxPreviousOperations_ID, m_Document)

            vml_DOC = m_Document
            GetAncestorOperations_3x(ParentOperations, vml_DOC, TreeOrder)
            m_Document = vml_DOC

            If oConvertEsprit.OutputToolpathToFiles(m_Application, TreeOrder, ToolRadius, ToolCornerRadius, PreviousToolpathFiles) = False Then

                MsgBox("...CANNOT retrieve Previous Operations ", vbOKOnly, " RenroRa")

                If Not Boundary_Update Is Nothing Then

                    m_Document.Planes.Remove(Boundary_Update.Name)

                End If

                vml_DOC = m_Document
                RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
                m_Document = vml_DOC

                Return Process_ID
            End If

            '(2) call renrora
            RenroraDump = CallRenrora(ParameterFile, PartFiles, StockFiles, CheckFiles, RenroraDump, BoundaryFile, ToolRadius, ToolCornerRadius, PreviousToolpathFiles, RenroraFile)
            ' A zero or negative result from the engine call counts as failure.
            If RenroraDump <= 0 Then

                If Not Boundary_Update Is Nothing Then

                    m_Document.Planes.Remove(Boundary_Update.Name)

                End If

                vml_DOC = m_Document
                RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
                m_Document = vml_DOC

                Return Process_ID
            End If

        End If

        '(3) check operation
        If ToolpathID >= 0 Then
            ' The existing operation is looked up again by the ID saved before the export.
            TheOP = GetOperationByID(m_Document, ToolpathID)
            vml_OP = TheOP
        End If

        ' A new rest operation never reuses the found operation, so CreateEspritProcess receives
        ' Nothing.
        If (m_EditMode = False) And (IsRest(m_TechType) = True) Then
            vml_OP = Nothing
        End If

        If Not vml_OP Is Nothing Then
            OpName = ""
            m_VMUParameters.getParameter(VMU_Parameter.Name, OpName)
            ' The found operation is reused only if its name equals the Name parameter. Otherwise
            ' it is cleared, so CreateEspritProcess receives Nothing.
            If vml_OP.Name <> OpName Then
                vml_OP = Nothing
            End If
        End If

        Process_ID = CreateEspritProcess(vml_OP, Geometry, Boundary_Update, SpindleSpeed, RenroraFile)

        If Process_ID < 0 Then
            MsgBox("...CANNOT create Esprit Process ????? ", vbOKOnly, " RenroRa")
            '(4) remove plane
            If Not Boundary_Update Is Nothing Then
                m_Document.Planes.Remove(Boundary_Update.Name)
            End If
            vml_DOC = m_Document
            RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
            m_Document = vml_DOC
            Return Process_ID
        End If

        '(4) remove plane
        If Not Boundary_Update Is Nothing Then
            ' The success path does the same cleanup as the failure paths.
            m_Document.Planes.Remove(Boundary_Update.Name)
        End If
        vml_DOC = m_Document
        RemoveSelectionSet(vml_DOC, "vml_DUMMY_GEOMETRY_vml")
        m_Document = vml_DOC

        Return Process_ID

    End Function

    ''' <summary>
    ''' Returns 0 on success or -666 on failure. It gathers boundary feature IDs from the list box
    ''' and the text box, builds extra feature chains from the fins of the geometry's face edges,
    ''' and writes everything to FileName on aPlane. Afterwards it deletes the temporary chains and
    ''' layer.
    ''' </summary>
    Private Function SaveBoundariesToFile(ByRef Geometry As Esprit.SelectionSet, ByVal aPlane As Esprit.Plane, ByVal FileName As String) As Integer
        Dim BoundaryFeatureChain() As String
        Dim Geom_Edges() As EspritSolids.SolidEdge
        Dim Geom_Fins() As EspritSolids.SolidFin
        Dim i As Integer
        Dim bWarning As Boolean = False
        Dim BoundaryID() As String
        Dim Geom_Faces() As EspritSolids.SolidFace

        Dim vmlBoundaryLayer As Esprit.Layer
        Dim vmlCurrentLayer As Esprit.Layer

        Dim Success As Boolean
        Dim CutTolerance As Double
        Dim vml_DOC As Esprit.Document

        SaveBoundariesToFile = 0
        BoundaryID = GetListBoxItems(Me.lbxBoundaryIslandFeatures)

        'user specified additional boundary
        If Me.txtBoundaryFeature.Text <> "" Then
            If BoundaryID Is Nothing Then
                ReDim BoundaryID(0)
                BoundaryID(0) = Me.txtBoundaryFeature.Text
            Else
                ' Skips the text-box feature if it is already listed, so no ID is written twice.
                If Not BoundaryID.Contains(Me.txtBoundaryFeature.Text) Then
                    ReDim Preserve BoundaryID(UBound(BoundaryID) + 1) 'MUST ensure that it doesn't already exist
                    BoundaryID(UBound(BoundaryID)) = Me.txtBoundaryFeature.Text
                End If
            End If
        End If

        Geom_Faces = Nothing
        Geom_Edges = Nothing
        Geom_Fins = Nothing
        BoundaryFeatureChain = Nothing

        ' Get face boundaries
        vml_DOC = m_Document
        Geom_Faces = GetFacesForOperation(Geometry, vml_DOC)
        m_Document = vml_DOC
        Geom_Edges = GetFaceEdges(Geom_Faces)
        Geom_Fins = GetEdgeFins(Geom_Edges)

        ' Create toolpath boundary feature chain
        vml_DOC = m_Document
        ' The chains are created while a hidden, GUID-named layer is active, so they land on that
        ' layer. The previous active layer is restored after the chains are built.
        vmlBoundaryLayer = AddLayer(vml_DOC, System.Guid.NewGuid().ToString)
        m_Document = vml_DOC
        vmlCurrentLayer = m_Document.ActiveLayer
        m_Document.ActiveLayer = vmlBoundaryLayer
        vmlBoundaryLayer.Visible = False
        vmlCurrentLayer.Visible = True
        vml_DOC = m_Document
        BoundaryFeatureChain = CreateAdditionalBoundaryChains(Geom_Fins, vml_DOC)
        m_Document = vml_DOC
        m_Document.ActiveLayer = vmlCurrentLayer


        If bWarning Then
            m_Document.Refresh()

            SaveBoundariesToFile = -666
            Exit Function

        End If

        m_VMUParameters.getParameter(VMU_Parameter.Cut_Tolerance, CutTolerance)
        ' The tolerance is clamped to at least 0.0001, so a stored value of 0 becomes 0.0001.
        If CutTolerance < 0.0001 Then CutTolerance = 0.0001

        ' Use the feature chains to create a file containing boundary islands
        If (BoundaryID Is Nothing) = False Or (BoundaryFeatureChain Is Nothing) = False Then
            vml_DOC = m_Document
            Success = Utilities_IO.SaveGeometryToFile(vml_DOC, aPlane, BoundaryID, BoundaryFeatureChain, FileName, CutTolerance)
            m_Document = vml_DOC

            If Not Success Then
                SaveBoundariesToFile = -666
            End If

            ' Temporary chains are removed after writing whether or not the save succeeded.
            If Not (BoundaryFeatureChain Is Nothing) Then
                For i = 0 To UBound(BoundaryFeatureChain)
                    vml_DOC = m_Document
                    Call Utilities_API.RemoveFeatureChain(vml_DOC, BoundaryFeatureChain(i))
                    m_Document = vml_DOC
                Next i
            End If

        End If

        '(6)  Remove Boundary Layer
        vml_DOC = m_Document
        RemoveLayer(vml_DOC, vmlBoundaryLayer.Name)
        m_Document = vml_DOC

    End Function

    ''' <summary>
    ''' ConvertUserParametersToRenrora fills m_VMUParameters. In batch mode no file is written and
    ''' True is returned. Otherwise the result is whatever writing the file returns.
    ''' </summary>
    Private Function OutputParameters(ByRef FileName As String) As Boolean

        OutputParameters = False

        'acquire appropriate parameters and fill table
        If ConvertUserParametersToRenrora() = False Then
            MsgBox("...CANNOT get user parameters????? ", vbOKOnly, " RenroRa")
            Exit Function
        End If

        If m_Document.Operations.BatchMode Then
            OutputParameters = True
            Exit Function
        End If

        OutputParameters = m_VMUParameters.OutputToFile(FileName)

    End Function
    ''' <summary>
    ''' Counts each input array, treating Nothing as zero. If the tool radius, corner radius and
    ''' toolpath file counts differ, nothing is submitted and the function returns the Integer
    ''' default of 0, which the caller treats as failure. Otherwise it returns the result of reading
    ''' toolpath records from the finished job, or -666 if a job or stock step fails.
    ''' </summary>
    Private Function CallRenrora(ByRef ParameterFile As String, ByVal partfile() As String, ByVal stockfile() As String, ByVal checkfile() As String, ByVal nboundary As Integer, ByVal boundaryfile As String, ByRef ToolRadius() As Double, ByRef ToolCornerRadius() As Double, ByRef ToolPathFiles() As String, ByRef OUTfile As String) As Integer
        Dim BoundaryPath As String

        Dim StockCacheBinaryFile As String
        Dim nPartCount As Integer
        Dim nStockCount As Integer
        Dim nCheckCount As Integer
        Dim nToolCount As Integer
        Dim nToolCornerCount As Integer
        Dim nToolPathFilesCount As Integer

        Dim PartFileArray() As String
        Dim StockFileArray() As String
        Dim CheckFileArray() As String
        Dim ToolCornerRadiusArray() As Double
        Dim ToolRadiusArray() As Double
        Dim ToolPathFilesArray() As String

        ' Reset so that a failed run leaves no job ID from an earlier call.
        m_JobID = -666

        StockCacheBinaryFile = m_Application.TempDir + "Renrora_StockCache"

        nCheckCount = 0
        nPartCount = 0
        nStockCount = 0
        nToolCount = 0
        nToolCornerCount = 0
        nToolPathFilesCount = 0

        PartFileArray = partfile
        StockFileArray = stockfile
        CheckFileArray = checkfile
        ToolRadiusArray = ToolRadius
        ToolCornerRadiusArray = ToolCornerRadius
        ToolPathFilesArray = ToolPathFiles
        BoundaryPath = boundaryfile

        If nboundary = 0 Then
            BoundaryPath = ""
        End If

        If Not (partfile Is Nothing) Then
            nPartCount = PartFileArray.Count

        End If

        If Not (stockfile Is Nothing) Then
            nStockCount = StockFileArray.Count

        End If

        If Not (checkfile Is Nothing) Then
            nCheckCount = CheckFileArray.Count

        End If

        If Not (ToolRadius Is Nothing) Then

            nToolCount = ToolRadius.Count

        End If

        If Not (ToolCornerRadius Is Nothing) Then
            nToolCornerCount = ToolCornerRadius.Count

        End If

        If Not (ToolPathFiles Is Nothing) Then
            nToolPathFilesCount = ToolPathFiles.Count

        End If

        '(1) PartFile and ParamFile need to be formed
        'If StockFile is nothing then we need to build a loose Stock

        If (nToolCount <> nToolCornerCount) Or (nToolCount <> nToolPathFilesCount) Then


        Else 'correct number of tools, cornerradii and toolpaths

            'start the progress dialogue

            ToolStripStatusLabel2.Text = "Perform RenroRa operation"


            ' With earlier toolpaths, a stock-removal job first machines the stock with those
            ' tools. Its stock cache file then replaces the stock arrays in the rest job.
            If nToolPathFilesCount > 0 Then 'we start with a rest submission 


                ' If no stock was exported, a box STL is built from the stored min and max stock
                ' points under a unique temporary name.
                If nStockCount = 0 Then

                    Dim StockPartFile As String
                    StockPartFile = m_Application.TempDir + System.Guid.NewGuid().ToString + ".STL"
                    If SaveBoxToFile(m_MinPoint_StockPart, m_MaxPoint_StockPart, StockPartFile) = False Then

                        MsgBox("...CANNOT build Stock????? ", vbOKOnly, " RenroRa")
                        CallRenrora = -666
                        Exit Function
                    End If
                    nStockCount = 1
                    ReDim StockFileArray(0)
                    StockFileArray(0) = StockPartFile
                End If

                'start job subbmission
                m_JobID = submitStockRemoval3xJobSTLArrays(nStockCount, StockFileArray, nToolPathFilesCount, ToolPathFiles, ToolRadius, ToolCornerRadius, Convert.ToDouble(Me.Bottom_Z_Limit.Text), Convert.ToDouble(Me.Accuracy_Tolerance.Text))

                ' Waits on the job through its progress dialog before the cache is read.
                displayProgressDialogForJobId(m_JobID)

                ' A negative result means no stock cache file was produced, so the rest job cannot
                ' run.
                If getStockCacheBinaryFile(m_JobID, StockCacheBinaryFile) < 0 Then

                    MsgBox("...CANNOT generate RenroRa Stock Removal????? ", vbOKOnly, " RenroRa")
                    CallRenrora = -666
                    Exit Function
                End If

                ' The rest job reads the cached stock file, not the stock files, so its stock
                ' count is not passed.
                m_JobID = submitRenroRa3dRestJobXMLSTLDXFArrays(ParameterFile, nPartCount, PartFileArray, StockCacheBinaryFile, nCheckCount, CheckFileArray, boundaryfile, 0)

                displayProgressDialogForJobId(m_JobID)

            Else

                ' Without earlier toolpaths, a plain roughing job takes the part, stock and check
                ' files directly.
                m_JobID = submitRenroRa3dJobXMLSTLDXFArrays(ParameterFile, nPartCount, PartFileArray, nStockCount, StockFileArray, nCheckCount, CheckFileArray, boundaryfile, 0)

                displayProgressDialogForJobId(m_JobID)

            End If

            ToolStripStatusLabel2.Text = "RenroRa operation complete"

            ' A negative job ID from the last submission is reported as failure.
            If m_JobID < 0 Then

                MsgBox("...CANNOT call RenroRa successfully ????? ", vbOKOnly, " RenroRa")
                CallRenrora = -666

            Else

                ' The toolpath records are written to OUTfile. A zero or negative result is passed
                ' to OutputErrorMessage and also returned.
                CallRenrora = getToolpathRecordsBinaryFile(m_JobID, OUTfile)
                If CallRenrora <= 0 Then
                    Call OutputErrorMessage(CallRenrora)
                End If

            End If

        End If 'Correct number

    End Function

End Class
