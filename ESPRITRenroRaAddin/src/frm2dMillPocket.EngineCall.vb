Imports Esprit
Imports EspritConstants
Imports EspritTechnology
Imports EspritProperties
Imports EspritGeometry

Partial Public Class frm2dMillPocket
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the boundary chains, then appends the island chains. Returns Nothing if the
    ''' group is empty, no chains can be read, work planes are not parallel, or, for wrap
    ''' technology, a chain is not parallel to the wrap axis.
    ''' </summary>
    Private Function GetGeometryForOperation(ByRef ParentFeatureSet As Esprit.FeatureSet, ByRef firstFeatureType As espGraphicObjectType) As SelectionSet
        Dim FeatureChain As Esprit.FeatureChain
        Dim Operation As Esprit.Operation
        Dim Geometry As SelectionSet
        Dim GeometryCount As Integer
        Dim tempList As String
        Dim tempshortName As String
        Dim i As Integer
        Dim MainFeatureChain As Esprit.FeatureChain
        Dim TestVector As EspritGeometry.ComVector
        Dim WrapAxis As EspritGeometry.ComVector
        Dim ConvertedWrapAxis As EspritGeometry.ComVector
        Dim Wrap As Integer

        Geometry = Nothing
        ParentFeatureSet = Nothing
        Operation = Nothing
        GeometryCount = m_Document.Group.Count

        ' If more than tw are selected then, the first will represent the loop, the rest will be ignored.
        ' With an empty group, Geometry is still Nothing and is returned as such.
        If GeometryCount >= 1 Then
            Geometry = Utilities_General.GetFeatureChainsFromGroup(m_Document, Guid.NewGuid.ToString, ParentFeatureSet, firstFeatureType)
            ' Exit Function returns Nothing here, because the return value was never assigned.
            If Geometry Is Nothing Then
                Exit Function
            End If
            ' An empty set means the group held an operation rather than feature chains.
            If Geometry.Count = 0 Then
                ' the user has selected the operation, and not directly the feature chains.
                If Utilities_General.m_EditMode Then
                    Operation = Utilities_General.GetOperationFromGroup(m_Document)
                Else
                    ' Search for a pocket operation with open profiles and an open pocket operation
                    Operation = Utilities_General.GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espPocketOpenRenroRa2Dm)
                    ' The search order decides which operation's chains are used when the
                    ' group holds several kinds.
                    If Operation Is Nothing Then
                        Operation = Utilities_General.GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espOpenPocketRenroRa2Dm)
                    End If
                    ' Search for an island operation
                    If Operation Is Nothing Then
                        Operation = Utilities_General.GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espIslandRenroRa2Dm)
                    End If
                    ' Search for a cylindrical wrap pocket operation 
                    If Operation Is Nothing Then
                        Operation = Utilities_General.GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espCylindricalWrapRenroRa2Dm)
                    End If
                    ' Search for a cylindrical wrap open pocket operation 
                    If Operation Is Nothing Then
                        Operation = Utilities_General.GetOperationFromGroup(m_Document, EspritConstants.espTechnologyType.espOpenCylindricalWrapRenroRa2Dm)
                    End If

                End If
                ' No matching operation was found, so the empty set is returned, not Nothing.
                If Operation Is Nothing Then
                    Return Geometry
                End If

                ' MESSAGE ONLY : should put the primary feature chain in the operation in the group.
                Utilities_General.GetChainsFromOperation(Operation, False, m_Document, Geometry, ParentFeatureSet, firstFeatureType)
            End If

            ' Islands are only appended when at least one boundary chain was found.
            If Geometry.Count > 0 Then
                'then get the features from the island listbox
                Dim islandChainName As String = Nothing

                ' Each list entry is a packed name. Entries whose chain key no longer resolves
                ' are skipped without a message.
                For Each tempList In lbxIslandFeatures.Items
                    Call Utilities_General.UnPackFeatureName(tempList, tempshortName, islandChainName)
                    FeatureChain = Utilities_API.GetFeatureChainByKey(islandChainName, m_Document)
                    If Not FeatureChain Is Nothing Then
                        Geometry.Add(FeatureChain)
                    End If
                Next
                '=======================================================================================================================
                ' I do not really understand why we (try to) synchronize the work planes of all the selected feature chains.
                ' Comment seems to suggest that the boundary chains need to be modified so that their features belong to the same work plane as
                ' the main feature chain so that RenroRa will cut all of them.
                'but the code definitely tries to rotate the boundary chains into the same plane as the first island.... 
                ' I think that the planes need to be parallel but not containing the main feature chain ...
                '=======================================================================================================================
                If Not Geometry Is Nothing Then
                    For i = 1 To Geometry.Count
                        FeatureChain = Geometry.Item(i)
                        ' Synchronize the feature plane with the feature set plane...
                        Utilities_Math.SynchronizeFeaturePlanes(FeatureChain)
                    Next

                End If
                ' Check that all chains features are in the same plane.
                ' If not, exit this function.
                If Not Geometry Is Nothing Then
                    If Geometry.Count > 1 Then
                        ' The first chain is the reference, and every other chain must have a
                        ' work coordinate parallel to it.
                        MainFeatureChain = Geometry.Item(1)
                        For i = 2 To Geometry.Count
                            FeatureChain = Geometry.Item(i)
                            'Check if the work coordinates of both chains are parallel
                            If Utilities_Math.ParallelWorkPlane(MainFeatureChain.WorkCoordinate, FeatureChain.WorkCoordinate) = False Then
                                MsgBox(" ERROR: Boundary and Islands must have parallel work coordinates ")
                                ' Setting Geometry to Nothing also makes the later wrap check
                                ' skip, so the function returns Nothing.
                                Geometry = Nothing
                                Exit For
                            End If
                        Next
                    End If

                End If
                ' Check for cylindrical wrap : Wrap axis must be parallel 
                If m_TechType = EspritConstants.espTechnologyType.espWrapRenroRa2Dm Then
                    ' The wrap axis direction comes from the machine setup's first rotary
                    ' axis.
                    WrapAxis = New EspritGeometry.ComVector
                    WrapAxis.X = m_Document.MillMachineSetup.Axis1Ux
                    WrapAxis.Y = m_Document.MillMachineSetup.Axis1Uy
                    WrapAxis.Z = m_Document.MillMachineSetup.Axis1Uz
                    If Not Geometry Is Nothing Then
                        For Wrap = 1 To Geometry.Count
                            FeatureChain = Geometry.Item(Wrap)
                            ' convert the work plane to plane O+ X+ Y+ - ignoring Wrap angle
                            ConvertedWrapAxis = Utilities_Math.ConvertWorkPlane(FeatureChain.WorkCoordinate)
                            TestVector = ConvertedWrapAxis
                            ' Only the converted work-plane direction is compared, so any wrap
                            ' angle on the chain does not affect the test. It must be square to the
                            ' wrap axis, so that the chain's plane runs along the axis.
                            If Not Utilities_Math.IsZero(Utilities_Math.Dot(TestVector, WrapAxis)) Then
                                MsgBox(" ERROR: Features must be parallel to Wrap Axis")
                                Geometry = Nothing
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        End If
        Return Geometry

    End Function

    ''' <summary>
    ''' Returns False without writing anything when the user parameters cannot be converted.
    ''' </summary>
    Private Function OutputParameters(ByRef FileName As String, Optional ByVal firstFeatureType As EspritConstants.espGraphicObjectType = 0) As Boolean
        Dim Success As Boolean
        Success = False
        If ConvertUserParametersToRenrora(firstFeatureType) = False Then
            MsgBox("...CANNOT get user parameters????? ", MsgBoxStyle.OkOnly, " RenroRa")
            OutputParameters = False
            Exit Function
        End If

        ' In batch mode no file is written, yet success is reported.
        If m_Document.Operations.BatchMode Then
            ' No output is necessary
            Success = True
        Else
            'Output the toolpath engine parameters file.
            Success = m_VMUParameters.OutputToFile(FileName)   ' can change FileName !!!
        End If
        OutputParameters = Success
    End Function

    Private Function CallRenrora(ByRef xmlPath As String, ByRef dxfPath As String) As Integer
        ' If the submit call throws, the field keeps -666.
        m_JobID = -666
        m_JobID = submitRenroRa2dJobXMLDXF(xmlPath, dxfPath, 0)
        displayProgressDialogForJobId(m_JobID)
        Return (m_JobID)
    End Function

    Private Function CreateEspritProcess(ByRef Geometry As SelectionSet, ByRef transGeometry As SelectionSet, ByRef Plane As Plane, ByVal JobID As Integer, ByRef OutputFile As String, ByRef ParentFeatureSet As Esprit.FeatureSet) As Integer
        Dim Operation As Esprit.Operation
        Dim Success As Integer
        Dim OperationGood As Boolean
        Dim OpParam As CustomProperty
        Dim CylindricalInterpolation As String
        Dim ConvertRecords As ConvertRenroraRecords
        Dim OpName As String
        Dim ToolName As String
        Dim DwellPlunge As Double
        Dim CustomProperties As EspritProperties.CustomProperties
        Dim Key As Integer

        Dim ODworkingDiameter As Double
        Dim WrapAxis As EspritGeometry.ComVector
        Dim WrapAxis_Center As EspritGeometry.ComPoint
        Dim ODpocket As Boolean

        ' -666 marks "no working diameter" for non-wrap technologies, and ODpocket stays True
        ' for them.
        ODworkingDiameter = -666
        ODpocket = True

        WrapAxis = New EspritGeometry.ComVector
        WrapAxis_Center = New EspritGeometry.ComPoint

        If m_TechType = EspritConstants.espTechnologyType.espWrapPocketRenroRa2Dm Then
            ODworkingDiameter = System.Convert.ToDouble(tboxWorkingDiameter.Text)
            WrapAxis.X = m_Document.MillMachineSetup.Axis1Ux
            WrapAxis.Y = m_Document.MillMachineSetup.Axis1Uy
            WrapAxis.Z = m_Document.MillMachineSetup.Axis1Uz
            WrapAxis_Center.X = m_Document.MillMachineSetup.Axis1Xp
            WrapAxis_Center.Y = m_Document.MillMachineSetup.Axis1Yp
            WrapAxis_Center.Z = m_Document.MillMachineSetup.Axis1Zp
            If Not Plane Is Nothing Then
                ' 16 entries hold a 4x4 transform from world to the given plane.
                Dim T(15) As Single
                Call Utilities_Math.Trf_FromWorldToPlane(T, Plane)
                Dim pts(2) As Single
                Dim ptsResult(2) As Single
                Dim pts2(2) As Single
                Dim ptsResult2(2) As Single
                pts(0) = WrapAxis_Center.X
                pts(1) = WrapAxis_Center.Y
                pts(2) = WrapAxis_Center.Z
                ' The second point is the centre plus the axis direction. Both points go
                ' through the full transform, and their difference gives the direction in
                ' plane coordinates without the translation. For example, centre (10,0,0) and
                ' axis (0,0,1) give pts2 (10,0,1), and the transformed difference is just the
                ' rotated axis.
                pts2(0) = pts(0) + WrapAxis.X
                pts2(1) = pts(1) + WrapAxis.Y
                pts2(2) = pts(2) + WrapAxis.Z
                Call Utilities_Math.Trf_Apply(T, pts, ptsResult)
                Call Utilities_Math.Trf_Apply(T, pts2, ptsResult2)
                WrapAxis_Center.X = ptsResult(0)
                WrapAxis_Center.Y = ptsResult(1)
                WrapAxis_Center.Z = ptsResult(2)
                WrapAxis.X = ptsResult2(0) - WrapAxis_Center.X
                WrapAxis.Y = ptsResult2(1) - WrapAxis_Center.Y
                WrapAxis.Z = ptsResult2(2) - WrapAxis_Center.Z
            End If
            ' The match is exact and case-sensitive; any other text is treated as an ID
            ' pocket.
            ODpocket = (cboxTypeOfWork.Text = "OD")
        End If

        ToolStripStatusLabel1.Text = "Create Esprit technology"
        OpName = ""
        ToolName = ""
        DwellPlunge = 0.0
        Key = 0


        ' Values missing from the parameter set leave the defaults assigned above.
        m_VMUParameters.getParameter(VMU_Parameter.Name, OpName)
        m_VMUParameters.getParameter(VMU_Parameter.Tool_Name, ToolName)
        m_VMUParameters.getParameter(VMU_Parameter.Dwell_After_Plunge, DwellPlunge)
        m_VMUParameters.getParameter(VMU_Parameter.Spindle_Speed, Key)
        Dim OldOpIndex As Integer
        Dim OldKey As Integer
        OldOpIndex = -666
        OldKey = -666
        CustomProperties = Nothing
        OpParam = Nothing

        ' In edit mode, the first operation found in the group is the one being replaced. Only
        ' its ID and list index are kept, and the reference is dropped.
        If Utilities_General.m_EditMode Then
            Dim oGraphicObject As GraphicObject
            For i As Integer = 1 To m_Document.Group.Count
                oGraphicObject = m_Document.Group.Item(i)
                If oGraphicObject.GraphicObjectType = espGraphicObjectType.espOperation Then
                    Operation = oGraphicObject
                    Operation.Name = OpName
                    OldKey = Utilities_API.GetOperationID(Operation)
                    ' A negative ID means none was stored on the operation, so its own key is
                    ' used instead.
                    If OldKey < 0 Then
                        OldKey = CInt(Operation.Key)
                    End If
                    OldOpIndex = Utilities_API.GetOperationIndex(m_Document, Operation)
                    Operation = Nothing
                    OperationGood = False
                    Exit For
                End If
            Next
        End If
        ' OperationGood is only ever False here, so a new operation is always created. Edit
        ' mode replaces the old operation rather than modifying it.
        If OperationGood = False Then
            Operation = Utilities_API.CreateEmptyOperation(Geometry, m_Document, Me.ToolName.Text, OpName, m_TechType, ParentFeatureSet)
            If Operation Is Nothing Then
                ' -666 is the failure value returned when no operation could be created.
                CreateEspritProcess = -666
                Exit Function
            End If
        End If
        ConvertRecords = New ConvertRenroraRecords

        ' Only the exact text "Yes" selects cylindrical output; anything else gives absolute.
        If Me.CylindricalInterpolation.Text = "Yes" Then
            CylindricalInterpolation = "Cylindrical"
        Else
            CylindricalInterpolation = "Absolute"
        End If

        ConvertRecords.CreateEspritTechnology(OutputFile, Operation, Plane, Me.ToolName.Text, Key, DwellPlunge, CylindricalInterpolation, ODpocket, ODworkingDiameter, WrapAxis, WrapAxis_Center)
        '=============================================================================================
        ' IF the operation is not grouped with other operations , this sequence of code may cause errors
        ' e.g. operations are grouped
        ' Instead, possibly grouped with each-other, use OLD index number to reposition ...
        '=============================================================================================
        If OldOpIndex > 0 Then
            Dim OpArray(0) As Operation
            OpArray(0) = Operation
            ' The old operation is removed first so its position is free. Reorder takes the
            ' new operation by object, not index, so the shift caused by Remove does not
            ' matter.
            m_Document.Operations.Remove(OldOpIndex)
            m_Document.Operations.Reorder(OpArray, OldOpIndex, True)
        End If


        ' Save the controls settings to the tech.
        Utilities_Form.SaveFormToTechnology(m_FormControls, Operation)
        Utilities_IO.SaveFormToFile(m_FormControls, Utilities_General.TechToString(m_TechType, 2), PreviousFile, "#")
        Call FillInTechnologyParameters(Operation.Technology)
        ' Try to avoid a rebuild.
        Operation.NeedsRebuild = False
        Operation.NeedsPartialRebuild = False
        Operation.Rebuildable = True
        Operation.SuppressRebuildOnModify = False
        Operation.Suppress = False


        ' in batch mode
        If m_Document.Operations.BatchMode Then
            ' Batch mode skips writing the parameter file in OutputParameters, so the rebuild
            ' is requested here. This overrides the False set above, so it must stay after
            ' that block.
            Operation.NeedsRebuild = True
        End If

        ' copy old key to new operation
        If OldKey < 0 Then
            OldKey = CInt(Operation.Key)
        End If
        Utilities_API.SetOperationID(Operation, OldKey)
        ' use my key -repair to record the old key.
        Success = Utilities_API.GetOperationID(Operation)
        ' The selection is cleared in every case. It is reselected and refreshed only when an
        ' existing operation was replaced.
        m_Document.Group.Clear()
        If OldOpIndex > 0 Then
            m_Document.Group.Add(Operation)
            m_Document.Refresh(, )
        End If

        CreateEspritProcess = Success


    End Function
End Class
