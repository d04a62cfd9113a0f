''' <summary>
''' Looks up, creates, renames, removes and classifies toolbars, selection sets, layers, feature
''' chains, simulation solids and machining operations in an ESPRIT document. Most lookups scan
''' 1-based ESPRIT collections in order and signal "not found" with Nothing or the sentinel -666, so
''' callers test for those values. Operations are linked to each other through hidden custom
''' properties (vmlOperationID, vmlNeedsRebuild) and through technology parameters
''' (vml_Previous_OperationID, vml_lbxPreviousOperations_ID, CUSTOMSETTING2, CUSTOMSETTING3), and
''' the parent, child and ancestor functions walk these links. The classification helpers combine a
''' technology's raw TechnologyType with its CUSTOMSETTING3 value, so a 3D rough technology can
''' stand for a rest operation and a lathe pocket technology can stand for lathe rest. Operation
''' creation dispatches on the requested type to a 2x or a 3x builder, each of which wraps
''' Operations.Add in batch mode and then restores the caller's batch setting.
''' </summary>
Friend Module Utilities_API

#Region " ESPRIT Toolbar "

    ''' <summary>
    ''' Scans ToolBars by 1-based index and compares Name with plain string equality, so the match
    ''' is case-sensitive and the caller must pass the toolbar's exact name.
    ''' </summary>
    Public Function GetToolBar(ByRef EspritApp As Esprit.Application, ByVal ToolbarName As String) As Esprit.ToolBar

        GetToolBar = Nothing

        ' There is no early exit, so when several toolbars share the name, the last one wins.
        ' Returns Nothing when none match.
        For i As Integer = 1 To EspritApp.ToolBars.Count
            If EspritApp.ToolBars(i).Name = ToolbarName Then
                GetToolBar = EspritApp.ToolBars(i)
            End If
        Next

    End Function

#End Region

#Region " Selection Set Utilities "

#Region " getFeatureChain "

    ''' <summary>
    ''' Returns the object as a FeatureChain only when it is a GraphicObject whose GraphicObjectType
    ''' reports a feature chain. Any other object, including Nothing, gives Nothing. The type test
    ''' runs before the CType below, which would otherwise raise for a graphic object of another
    ''' type.
    ''' </summary>
    Public Function getFeatureChain(ByVal obj As Object) As Esprit.FeatureChain

        getFeatureChain = Nothing

        Dim gobj As Esprit.GraphicObject = TryCast(obj, Esprit.GraphicObject)

        If gobj IsNot Nothing Then
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                getFeatureChain = CType(gobj, Esprit.FeatureChain)
            End If
        End If

    End Function

#End Region

#Region " getGraphicObject "

    ''' <summary>
    ''' A TryCast wrapper: objects that are not graphic objects, and Nothing, come back as Nothing
    ''' instead of raising. This lets the group scans elsewhere in the module skip foreign items
    ''' with a single Nothing check.
    ''' </summary>
    Public Function getGraphicObject(ByVal obj As Object) As Esprit.GraphicObject

        getGraphicObject = TryCast(obj, Esprit.GraphicObject)

    End Function

#End Region

#Region " getOperationObject "

    ''' <summary>
    ''' Follows the same pattern as getFeatureChain, but for operations. The object must first be a
    ''' GraphicObject and must then report espOperation before it is cast.
    ''' </summary>
    Public Function getOperationObject(ByVal obj As Object) As Esprit.Operation

        getOperationObject = Nothing

        Dim gobj As Esprit.GraphicObject = getGraphicObject(obj)
        If gobj IsNot Nothing Then
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperation Then
                getOperationObject = TryCast(gobj, Esprit.Operation)
            End If
        End If

    End Function

#End Region

#Region " IsSolidModel "

    ''' <summary>
    ''' Returns a Solid rather than a Boolean, so callers can treat a non-Nothing result as true.
    ''' Anything that is not a graphic object of solid type yields Nothing. obj is ByRef but is only
    ''' read.
    ''' </summary>
    Public Function IsSolidModel(ByRef obj As Object) As Esprit.Solid

        IsSolidModel = Nothing

        Dim gobj As Esprit.GraphicObject = getGraphicObject(obj)
        If gobj IsNot Nothing Then
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                IsSolidModel = TryCast(gobj, Esprit.Solid)
            End If
        End If

    End Function

#End Region

#Region " GetSolidOfFace "

    Public Function GetSolidOfFace(ByRef maybeFace As Object, ByRef myDocument As Esprit.Document) As Esprit.GraphicObject

        GetSolidOfFace = Nothing

        ' Anything that is not a SolidFace gives Nothing. The owning solid is found by comparing
        ' SolidBody.Tag values, and Nothing is returned when no solid in the document matches.
        Dim face As EspritSolids.SolidFace = TryCast(maybeFace, EspritSolids.SolidFace)
        If face Is Nothing Then Exit Function

        ' Each solid's SolidBody Tag is compared with this face's body Tag. The first solid in
        ' GraphicsCollection order whose Tag is equal is returned as a GraphicObject.
        Dim body As EspritSolids.SolidBody = face.SolidBody

        For Each gobj As Esprit.GraphicObject In myDocument.GraphicsCollection
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                ' The TryCast is a second guard after the type check. An object that reports
                ' espSolid but does not cast is skipped rather than raising.
                Dim sobj As Esprit.Solid = TryCast(gobj, Esprit.Solid)
                If sobj IsNot Nothing Then
                    Dim body2 As EspritSolids.SolidBody = sobj.SolidBody
                    If body.Tag = body2.Tag Then
                        GetSolidOfFace = gobj
                        Exit Function
                    End If
                End If
            End If
        Next

    End Function

#End Region

#Region " AddSelectionSet "

    Public Function AddSelectionSet(ByRef myDocument As Esprit.Document, ByVal Name As String) As Esprit.SelectionSet

        ' An existing set with the same name is removed first, with case ignored, so Add receives
        ' a fresh name. Only the first match is removed.
        RemoveSelectionSet(myDocument, Name)

        ' Add receives the caller's own casing. A set that existed under the same name in
        ' different case is therefore replaced by one that carries the new casing.
        Dim SS As Esprit.SelectionSet = myDocument.SelectionSets.Add(Name)

        AddSelectionSet = SS

    End Function

#End Region

#Region " RemoveFeatureChain "

    Public Sub RemoveFeatureChain(ByRef myDocument As Esprit.Document, ByVal Name As String)

        Dim feat As Esprit.FeatureChain

        ' Only the first feature chain with this exact, case-sensitive name is removed.
        For i As Integer = 1 To myDocument.GraphicsCollection.Count
            ' getFeatureChain filters out every graphic object that is not a feature chain, so an
            ' object of another type with the same name is never removed.
            feat = getFeatureChain(myDocument.GraphicsCollection(i))
            If feat IsNot Nothing Then
                If feat.Name = Name Then
                    ' Removal is by position in GraphicsCollection. The immediate Exit Sub keeps
                    ' the loop from reading indices that have shifted down or now lie past the
                    ' shortened Count.
                    myDocument.GraphicsCollection.Remove(i)
                    Exit Sub
                End If
            End If
        Next

    End Sub

#End Region

#Region " RemoveSelectionSet "

    ''' <summary>
    ''' Both names are upper-cased before the comparison, so "Rough" and "ROUGH" name the same set.
    ''' Only the first match is removed, and a name with no match leaves the collection unchanged.
    ''' </summary>
    Public Sub RemoveSelectionSet(ByRef myDocument As Esprit.Document, ByVal Name As String)

        Dim SS As Esprit.SelectionSet

        For i As Integer = 1 To myDocument.SelectionSets.Count
            SS = myDocument.SelectionSets(i)
            If SS.Name.ToUpper = Name.ToUpper Then
                ' Exiting right after Remove keeps the loop from continuing over indices that have
                ' shifted down by one.
                myDocument.SelectionSets.Remove(i)
                Exit Sub
            End If
        Next

    End Sub

#End Region

#Region " CopySelectionSet "

    ''' <summary>
    ''' Copies the members of SS onto Layer and gathers exactly those copies into a new selection
    ''' set, which is returned. Names receives a parallel array of the copies' feature chain names.
    ''' Layer and Names are both ByRef outputs.
    ''' </summary>
    Public Function CopySelectionSet(ByRef myDocument As Esprit.Document, ByRef SS As Esprit.SelectionSet, _
                                     ByRef Layer As Esprit.Layer, _
                                     ByRef Names() As String) As Esprit.SelectionSet

        ' Names is cleared first. It stays Nothing when the source set is Nothing or no copies
        ' appear.
        Names = Nothing

        ' Returning before any Add means a Nothing SS leaves the document without a new selection
        ' set and without a new layer.
        If SS Is Nothing Then Return Nothing

        Dim feat As Esprit.FeatureChain
        Dim gobj As Esprit.GraphicObject

        ' L0 is taken before ChangeLayer. With copy set to True, ChangeLayer appends the copies to
        ' the end of GraphicsCollection, so everything from L0 onward is a new copy. Moving this
        ' line below ChangeLayer would lose them.
        Dim L0 As Integer = myDocument.GraphicsCollection.Count + 1
        Dim CopySS As Esprit.SelectionSet = myDocument.SelectionSets.Add(Guid.NewGuid.ToString)
        ' A caller passing Nothing gets back, through the ByRef argument, the new layer created
        ' with a GUID name. The copy set also gets a GUID name, so repeated calls never collide.
        If Layer Is Nothing Then
            Layer = myDocument.Layers.Add(Guid.NewGuid.ToString)
        End If

        SS.ChangeLayer(Layer, True)

        ' Worked example: with 10 objects before the call and 3 members copied, L0 is 11 and the
        ' loop visits 11, 12 and 13. CopySS then holds exactly the three copies, and Names has
        ' three entries at indices 0 to 2.
        For i As Integer = L0 To myDocument.GraphicsCollection.Count
            gobj = myDocument.GraphicsCollection(i)
            CopySS.Add(gobj)

            ' Names runs parallel to the copies. Names(k) is the feature chain name of the k-th
            ' copy, or "" for any other object type.
            If Names Is Nothing Then
                ReDim Names(0)
            Else
                ' Names.Count is the current length, so ReDim Preserve to that bound adds exactly
                ' one slot, which then becomes UBound.
                ReDim Preserve Names(Names.Count)
            End If

            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                ' The implicit narrowing from GraphicObject to FeatureChain relies on the type
                ' check just above.
                feat = gobj
                Names(UBound(Names)) = feat.Name
            Else
                Names(UBound(Names)) = ""
            End If
        Next

        ' When no copies appeared, CopySS is still returned, empty, while Names stays Nothing.
        CopySelectionSet = CopySS

    End Function

#End Region

#Region " RemoveLayer "

    ''' <summary>
    ''' Case-insensitive like RemoveSelectionSet: both names are upper-cased, only the first match
    ''' is removed, and the loop exits at once so shifted indices are never read.
    ''' </summary>
    Public Sub RemoveLayer(ByRef myDocument As Esprit.Document, ByVal Name As String)

        Dim Layer As Esprit.Layer
        For i As Integer = 1 To myDocument.Layers.Count
            Layer = myDocument.Layers(i)
            If Layer.Name.ToUpper = Name.ToUpper Then
                myDocument.Layers.Remove(i)
                Exit Sub
            End If
        Next

    End Sub

#End Region

#Region " AddLayer "

    Public Function AddLayer(ByRef myDocument As Esprit.Document, ByVal Name As String) As Esprit.Layer

        ' An existing layer with the same name is removed first, with case ignored. Only the first
        ' match is removed.
        RemoveLayer(myDocument, Name)

        ' The newly added layer is returned. A same-named layer in another case is replaced, and
        ' the new layer takes the caller's casing.
        Dim Layer As Esprit.Layer = myDocument.Layers.Add(Name)

        AddLayer = Layer

    End Function

#End Region

#End Region

#Region " Wizard Utilities "

    ''' <summary>
    ''' The name comparison is exact and case-sensitive, unlike the selection set and layer
    ''' removers, which ignore case.
    ''' </summary>
    Public Function RemoveSimulationSolid(ByRef myDocument As Esprit.Document, _
                                   ByVal SolidName As String) As Boolean

        RemoveSimulationSolid = False

        Dim simso As Esprit.SimulationSolid = Nothing

        ' The list is walked backwards, so the last solid with this name is removed. Returns True
        ' only when something was removed.
        For i As Integer = myDocument.Simulation.Count To 1 Step -1
            simso = myDocument.Simulation(i)
            If simso.Name = SolidName Then
                myDocument.Simulation.Remove(i)
                RemoveSimulationSolid = True
                Exit Function
            End If
        Next

    End Function

#End Region

#Region " Technology and Feature/FeatureSet/FeatureChain methods "

    ''' <summary>
    ''' Walks Document.FeatureChains in collection order and returns the first chain whose Name
    ''' equals Name exactly, or Nothing. Chains that share a name cannot be told apart here;
    ''' GetFeatureChainByKey matches on Key instead.
    ''' </summary>
    Public Function GetFeatureChainByName(ByVal Name As String, ByRef Document As Esprit.Document) As Esprit.FeatureChain

        GetFeatureChainByName = Nothing

        For Each FeatureChain As Esprit.FeatureChain In Document.FeatureChains
            If Name = FeatureChain.Name Then
                GetFeatureChainByName = FeatureChain
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Same scan as GetFeatureChainByName, but comparing FeatureChain.Key with string equality.
    ''' Returns the first match or Nothing.
    ''' </summary>
    Public Function GetFeatureChainByKey(ByVal Key As String, ByRef Document As Esprit.Document) As Esprit.FeatureChain

        GetFeatureChainByKey = Nothing

        For Each FeatureChain As Esprit.FeatureChain In Document.FeatureChains
            If Key = FeatureChain.Key Then
                GetFeatureChainByKey = FeatureChain
                Exit Function
            End If
        Next

    End Function

    Public Function SetFeatureChainWeight_Key(ByRef Doc As Esprit.Document, ByVal Key As String, ByVal weight As EspritConstants.espLineWeight) As Boolean

        SetFeatureChainWeight_Key = False

        ' GetFeatureChainIndexByKey returns a 1-based position, or -666 when the key is absent, so
        ' the index >= 0 test below separates found from not found.
        Dim index As Integer = GetFeatureChainIndexByKey(Key, Doc)
        If index >= 0 Then

            ' The write is skipped when the weight already matches. Returns True whenever the key
            ' was found.
            If Doc.FeatureChains(index).LineWeight <> weight Then Doc.FeatureChains(index).LineWeight = weight

            SetFeatureChainWeight_Key = True

        End If

    End Function

    ''' <summary>
    ''' Returns the 1-based position in Document.FeatureChains of the first chain whose Key equals
    ''' Key, or -666. The sentinel is negative, so callers can test with &gt;= 0 or &lt; 0.
    ''' </summary>
    Public Function GetFeatureChainIndexByKey(ByVal Key As String, ByRef Document As Esprit.Document) As Integer

        GetFeatureChainIndexByKey = -666

        For i As Integer = 1 To Document.FeatureChains.Count
            Dim FeatureChain As Esprit.FeatureChain = Document.FeatureChains(i)
            If FeatureChain.Key = Key Then
                GetFeatureChainIndexByKey = i
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' The name-based counterpart of GetFeatureChainIndexByKey, with the same 1-based result and
    ''' -666 when absent. Duplicate names resolve to the first chain in collection order.
    ''' </summary>
    Public Function GetFeatureChainIndexByName(ByVal Name As String, ByRef Document As Esprit.Document) As Integer

        GetFeatureChainIndexByName = -666

        For i As Integer = 1 To Document.FeatureChains.Count
            Dim FeatureChain As Esprit.FeatureChain = Document.FeatureChains(i)
            If FeatureChain.Name = Name Then
                GetFeatureChainIndexByName = i
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' index is passed straight to the collection. Any exception from the lookup or the write
    ''' yields False.
    ''' </summary>
    Public Function SetFeatureChainWeight_BAD(ByRef Doc As Esprit.Document, ByVal index As Object, ByVal weight As EspritConstants.espLineWeight) As Boolean

        ' The result starts as True and is set to False only in the Catch. Any call that does not
        ' raise therefore reports success.
        SetFeatureChainWeight_BAD = True

        Try
            Doc.FeatureChains(index).LineWeight = weight
        Catch ex As Exception
            SetFeatureChainWeight_BAD = False
        End Try

    End Function

    ''' <summary>
    ''' Unlike the Key variant, the weight is written whenever a chain is found, even when it
    ''' already matches. True only means that a chain with this exact name exists.
    ''' </summary>
    Public Function SetFeatureChainWeight_Name(ByRef Doc As Esprit.Document, ByVal Name As String, ByVal weight As EspritConstants.espLineWeight) As Boolean

        SetFeatureChainWeight_Name = False

        Dim index As Integer = GetFeatureChainIndexByName(Name, Doc)

        If index >= 0 Then
            Doc.FeatureChains(index).LineWeight = weight
            SetFeatureChainWeight_Name = True
        End If

    End Function

    Public Function BelongsToSet(ByRef Doc As Esprit.Document, ByRef Feature As Esprit.FeatureChain) As Esprit.FeatureSet

        BelongsToSet = Nothing

        ' Returns the first set in document order that contains the chain. Membership is matched
        ' by Key, not name.
        For Each FeatureSet As Esprit.FeatureSet In Doc.FeatureSets
            ' The set-level overload returns a 1-based position or -666, so any non-negative value
            ' counts as membership.
            Dim index As Integer = BelongsToSet(Feature, FeatureSet)
            If index >= 0 Then
                BelongsToSet = FeatureSet
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Scans the set from 1 to Count and skips members that are not feature chains, so free-form
    ''' features in the set never match. The SF assignment is an implicit narrowing that relies on
    ''' the type check before it.
    ''' </summary>
    Public Function BelongsToSet(ByRef Feature As Esprit.FeatureChain, ByRef FeatureSet As Esprit.FeatureSet) As Integer

        BelongsToSet = -666

        Dim SF As Esprit.FeatureChain = Nothing
        Dim FF As Esprit.FreeFormFeature = Nothing

        Dim gobj As Esprit.GraphicObject = Nothing

        ' Returns the 1-based position of the chain within the set, or -666.
        For i As Integer = 1 To FeatureSet.Count
            gobj = FeatureSet(i)
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                SF = gobj
                If Feature.Key = SF.Key Then
                    BelongsToSet = i
                    Exit For
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Visits the set's members in order and hands FC to PushStack once for each feature chain
    ''' member, with that chain's name. A set with no feature chain members never calls PushStack,
    ''' so it returns Nothing.
    ''' </summary>
    Public Function GetFeatureNames(ByRef FeatureSet As Esprit.FeatureSet) As String()

        GetFeatureNames = Nothing

        Dim FC() As String = Nothing

        Dim SF As Esprit.FeatureChain = Nothing

        Dim gobj As Esprit.GraphicObject = Nothing

        For i As Integer = 1 To FeatureSet.Count
            gobj = FeatureSet(i)
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                SF = gobj
                PushStack(FC, SF.Name)
            End If
        Next

        GetFeatureNames = FC

    End Function

    Public Function GetFeaturesFromSet(ByRef FeatureSet As Esprit.FeatureSet) As Esprit.FeatureChain()

        GetFeaturesFromSet = Nothing

        Dim FC() As Esprit.FeatureChain = Nothing
        Dim SF As Esprit.FeatureChain = Nothing
        Dim gobj As Esprit.GraphicObject = Nothing

        ' Non-feature-chain members are skipped. Returns Nothing, not an empty array, when the set
        ' has none.
        For i As Integer = 1 To FeatureSet.Count
            gobj = FeatureSet(i)
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                SF = gobj
                If FC Is Nothing Then
                    ReDim FC(0)
                Else
                    ' FC.Count is the current length, so ReDim Preserve to that bound adds one
                    ' slot for the next chain.
                    ReDim Preserve FC(FC.Count)
                End If
                ' UBound(FC) is the slot just created, which keeps the chains in set order.
                FC(UBound(FC)) = SF
            End If
        Next

        GetFeaturesFromSet = FC

    End Function

    Public Function SetOperationWeight(ByRef Doc As Esprit.Document, ByVal name As String, ByVal weight As EspritConstants.espLineWeight) As Boolean

        SetOperationWeight = True

        ' GetOperationIndexByName gives the 1-based index of the first operation with this exact
        ' name, or -666. With duplicate names, only the first operation gets the new weight.
        Dim index As Integer = GetOperationIndexByName(name, Doc)

        ' Looks up by operation name and returns False when no operation has that name.
        If index >= 0 Then
            Doc.Operations(index).LineWeight = weight
        Else
            SetOperationWeight = False
        End If

    End Function

    ''' <summary>
    ''' Looks the operation up by its stored vmlOperationID rather than by name or position, so the
    ''' lookup does not depend on the operation's name or order. Returns False when no operation
    ''' carries that ID.
    ''' </summary>
    Public Function SetOperationIDWeight(ByRef Doc As Esprit.Document, ByVal OpID As Integer, ByVal weight As EspritConstants.espLineWeight) As Boolean

        SetOperationIDWeight = True

        Dim Operation As Esprit.Operation = GetOperationByID(Doc, OpID)

        If Operation IsNot Nothing Then
            Operation.LineWeight = weight
        Else
            SetOperationIDWeight = False
        End If

    End Function

    ''' <summary>
    ''' Same shape as SetFeatureChainWeight_BAD, but for operations. index goes unchanged to
    ''' Doc.Operations, and any exception from the lookup or the write turns the result to False.
    ''' </summary>
    Public Function SetOperationWeight_BAD(ByRef Doc As Esprit.Document, ByVal index As Object, ByVal weight As EspritConstants.espLineWeight) As Boolean

        SetOperationWeight_BAD = True

        Try
            Doc.Operations(index).LineWeight = weight
        Catch ex As Exception
            SetOperationWeight_BAD = False
        End Try

    End Function


    Public Function OperationType(ByRef thing As Object) As EspritConstants.espTechnologyType

        ' Casting -666 to espTechnologyType gives the not-an-operation result. DoesOperationExist
        ' treats any value of 0 or less as absent.
        OperationType = CType(-666, EspritConstants.espTechnologyType)

        ' Late-bound. Anything other than an operation yields -666 cast to the enum.
        If thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperation Then
            ' thing must expose GraphicObjectType through late binding before this point is
            ' reached. Only objects that report espOperation are cast and asked for their
            ' technology.
            Dim Operation As Esprit.Operation = CType(thing, Esprit.Operation)
            Dim Technology As EspritTechnology.Technology = Operation.Technology
            OperationType = Technology.TechnologyType
        End If

    End Function

    ''' <summary>
    ''' Collects the operations in the document's current group, in group order. OpArray grows by
    ''' one slot per operation through the same ReDim Preserve pattern used elsewhere in the module.
    ''' </summary>
    Public Function GetOperationsInGroup(ByRef myDocument As Esprit.Document) As Esprit.Operation()

        GetOperationsInGroup = Nothing

        Dim OpArray() As Esprit.Operation = Nothing

        Dim gobj As Esprit.GraphicObject
        ' Group items that are not graphic objects are skipped. Returns Nothing when the group
        ' holds no operations.
        For i As Integer = 1 To myDocument.Group.Count
            gobj = getGraphicObject(myDocument.Group(i))
            If gobj Is Nothing Then Continue For
            If gobj.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperation Then
                If OpArray Is Nothing Then
                    ReDim OpArray(0)
                Else
                    ReDim Preserve OpArray(OpArray.Count)
                End If
                OpArray(UBound(OpArray)) = CType(gobj, Esprit.Operation)
            End If
        Next

        GetOperationsInGroup = OpArray

    End Function

    ''' <summary>
    ''' Late-bound like the Object overload of OperationType: thing must expose GraphicObjectType,
    ''' and the result is True only for espOperation.
    ''' </summary>
    Public Function IsOperation(ByRef thing As Object) As Boolean

        IsOperation = thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperation

    End Function

    ''' <summary>
    ''' This typed overload is chosen when the argument is declared as Esprit.Operation. It returns
    ''' the technology's raw TechnologyType, without the CUSTOMSETTING3 remapping done by
    ''' GetOperationType_3x or GetMappedTechnologyType, so a 3D rough rest operation reports 3D
    ''' rough here.
    ''' </summary>
    Public Function OperationType(ByRef thing As Esprit.Operation) As EspritConstants.espTechnologyType

        OperationType = CType(-666, EspritConstants.espTechnologyType)

        Dim Technology As EspritTechnology.Technology = thing.Technology
        OperationType = Technology.TechnologyType

    End Function

    ''' <summary>
    ''' Returns the 1-based index of the parameter whose Caption equals Parameter, or -666.
    ''' SetOperationName uses this lookup to find vml_OperationName.
    ''' </summary>
    Public Function GetTechnologyParameterIndex(ByRef Tech As EspritTechnology.Technology, ByVal Parameter As String) As Integer

        GetTechnologyParameterIndex = -666

        If Not IsRenroraTechnology(Tech) Then Exit Function

        Dim Param As EspritTechnology.Parameter
        For i As Integer = 1 To Tech.Count
            Param = Tech.Item(i)
            ' The caption must match exactly, including case and spaces, unlike GetItemIndex.
            ' Non-RenroRa technologies always give -666.
            If Param.Caption = Parameter Then
                GetTechnologyParameterIndex = i
                Exit For
            End If
        Next

    End Function

    Public Function GetOperationListBox(ByRef Operation As Esprit.Operation, ByVal ListBoxName As String) As ListBox

        GetOperationListBox = Nothing

        Dim Technology As EspritTechnology.Technology = Operation.Technology

        If Not IsRenroraTechnology(Technology) Then Exit Function

        Dim Param As EspritTechnology.Parameter
        For i As Integer = 1 To Technology.Count
            Param = Technology.Item(i)
            If Param.Name = ListBoxName Then
                Exit For
            End If
        Next

    End Function

    Public Function GetOperationParameter(ByRef Operation As Esprit.Operation, ByVal Parameter As String) As String

        GetOperationParameter = ""

        Dim Technology As EspritTechnology.Technology = Operation.Technology

        ' Returns "" for non-RenroRa technologies and for captions that are not found. Otherwise
        ' the value is returned as text.
        If Not IsRenroraTechnology(Technology) Then Exit Function

        Dim Param As EspritTechnology.Parameter
        For i As Integer = 1 To Technology.Count
            Param = Technology.Item(i)
            If Param.Caption = Parameter Then
                ' Format with an empty format string turns the parameter's Value into text.
                ' Numeric values come back as digit strings, which callers such as
                ' GetParentOperation_2x check with IsNumeric before converting.
                GetOperationParameter = Format(Param.Value, "")
                Exit For
            End If
        Next

    End Function

#Region " GetOperationIndex "

    ''' <summary>
    ''' Returns the 1-based position in myDocument.Operations of the operation that matches
    ''' Operation, or -666. Requiring the Key as well as the Name tells apart operations that share
    ''' a name. And evaluates both comparisons on every pass.
    ''' </summary>
    Public Function GetOperationIndex(ByRef myDocument As Esprit.Document, ByRef Operation As Esprit.Operation) As Integer

        GetOperationIndex = -666

        For i As Integer = 1 To myDocument.Operations.Count
            ' Both Name and Key must match.
            If myDocument.Operations(i).Name = Operation.Name And myDocument.Operations(i).Key = Operation.Key Then
                GetOperationIndex = i
                Exit For
            End If
        Next

    End Function

#End Region

#Region " RemoveOperation "

    ''' <summary>
    ''' Matches by name only, not by Key. When names repeat, the first operation carrying that name
    ''' is removed, so this is the passed operation only when its name is unique. The loop exits
    ''' right after Remove, so shifted indices are not read.
    ''' </summary>
    Public Sub RemoveOperation(ByRef myDocument As Esprit.Document, ByRef Operation As Esprit.Operation)

        ' Only the first operation with this name is removed.
        For i As Integer = 1 To myDocument.Operations.Count
            If myDocument.Operations(i).Name = Operation.Name Then
                myDocument.Operations.Remove(i)
                Exit For
            End If
        Next

    End Sub

#End Region

#Region " DoesMillOperationExist "

    ''' <summary>
    ''' Uses each operation's raw technology type. A 3D rough operation marked as rest through
    ''' CUSTOMSETTING3 still counts through espTechMill3DRough, while espTechMillRestMaterial
    ''' matches only technologies whose own type is mill rest. Returns True at the first match.
    ''' </summary>
    Public Function DoesMillOperationExist(ByRef myDocument As Esprit.Document) As Boolean

        DoesMillOperationExist = False

        For Each Operation As Esprit.Operation In myDocument.Operations

            Dim Type As EspritConstants.espTechnologyType = OperationType(Operation)

            If Type = EspritConstants.espTechnologyType.espTechMillPocket2 Or _
               Type = EspritConstants.espTechnologyType.espTechMillRestMaterial Or _
               Type = EspritConstants.espTechnologyType.espTechMillWrapPocket Or _
               Type = EspritConstants.espTechnologyType.espTechMillWrapFacePocket Or _
               Type = EspritConstants.espTechnologyType.espTechMill3DRough Then

                DoesMillOperationExist = True
                Exit Function

            End If

        Next

    End Function

#End Region

#Region " DoesTurnOperationExist "

    ''' <summary>
    ''' Only two raw types count here: lathe pocket and lathe 3D rough. Operations that
    ''' CreateEmptyOperation builds for lathe rest carry the lathe pocket type, so they count too.
    ''' </summary>
    Public Function DoesTurnOperationExist(ByRef myDocument As Esprit.Document) As Boolean

        DoesTurnOperationExist = False

        For Each Operation As Esprit.Operation In myDocument.Operations

            Dim Type As EspritConstants.espTechnologyType = OperationType(Operation)

            If Type = EspritConstants.espTechnologyType.espTechLatheMillPocket2 Or _
               Type = EspritConstants.espTechnologyType.espTechLatheMill3DRough Then

                DoesTurnOperationExist = True
                Exit Function

            End If

        Next

    End Function

#End Region

#Region " Is3xRestTechnologyType "

    ''' <summary>
    ''' Example: a TechMill3DRough whose CUSTOMSETTING3 equals espTechMillRestMaterial gives True.
    ''' The same technology without CUSTOMSETTING3 gives False, and so does a technology that is not
    ''' 3D rough, whatever its setting.
    ''' </summary>
    Public Function Is3xRestTechnologyType(ByVal Technology As EspritTechnology.Technology) As Boolean

        ' A 3x rest operation is stored as a 3D rough technology whose CUSTOMSETTING3 names a
        ' rest-material type. Is3xRoughTechnologyType is the exact complement within 3D rough
        ' types. Because this uses And rather than AndAlso, both custom checks always run.
        Is3xRestTechnologyType = Is3xRough(Technology.TechnologyType) _
                                 And (IsCustomTechnology(Technology, EspritConstants.espTechnologyType.espTechMillRestMaterial) _
                                 Or IsCustomTechnology(Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial))

    End Function

#End Region

#Region " Is3xRoughTechnologyType "

    ''' <summary>
    ''' Example: a TechLatheMill3DRough without CUSTOMSETTING3 gives True, because GetCustomTechType
    ''' reports the setting absent and both IsCustomTechnology calls give False. A technology that
    ''' is not 3D rough always gives False.
    ''' </summary>
    Public Function Is3xRoughTechnologyType(ByVal Technology As EspritTechnology.Technology) As Boolean

        Is3xRoughTechnologyType = Is3xRough(Technology.TechnologyType) _
                                  And Not IsCustomTechnology(Technology, EspritConstants.espTechnologyType.espTechMillRestMaterial) _
                                  And Not IsCustomTechnology(Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial)

    End Function

#End Region

#Region " IsRest "

    ''' <summary>
    ''' Tests a type value alone and never reads CUSTOMSETTING3. To recognise rest operations stored
    ''' under another raw type, the value passed in must come from GetOperationType_3x or
    ''' GetMappedTechnologyType.
    ''' </summary>
    Public Function IsRest(ByVal Type As EspritConstants.espTechnologyType) As Boolean

        IsRest = Type = EspritConstants.espTechnologyType.espTechMillRestMaterial Or _
                 Type = EspritConstants.espTechnologyType.espTechLatheRestMaterial

    End Function

#End Region

#Region " Is3xRough "

    ''' <summary>
    ''' True only for the mill and lathe 3D rough types. Together with Is3xLathe and Is3xMill, it
    ''' defines the 3x family that the child scans and Get3xParentType work on.
    ''' </summary>
    Public Function Is3xRough(ByVal Type As EspritConstants.espTechnologyType) As Boolean

        Is3xRough = Type = EspritConstants.espTechnologyType.espTechMill3DRough Or _
                    Type = EspritConstants.espTechnologyType.espTechLatheMill3DRough

    End Function

#End Region

#Region " Is3xLathe "

    ''' <summary>
    ''' The lathe half of the 3x family: lathe 3D rough and lathe rest.
    ''' </summary>
    Public Function Is3xLathe(ByVal Type As EspritConstants.espTechnologyType) As Boolean

        Is3xLathe = Type = EspritConstants.espTechnologyType.espTechLatheMill3DRough Or _
                    Type = EspritConstants.espTechnologyType.espTechLatheRestMaterial

    End Function

#End Region

#Region " Is3xMill "

    ''' <summary>
    ''' The mill half of the 3x family: mill 3D rough and mill rest.
    ''' </summary>
    Public Function Is3xMill(ByVal Type As EspritConstants.espTechnologyType) As Boolean

        Is3xMill = Type = EspritConstants.espTechnologyType.espTechMill3DRough Or _
                   Type = EspritConstants.espTechnologyType.espTechMillRestMaterial

    End Function

#End Region

#Region " Get3xParentType "

    ''' <summary>
    ''' Maps each 3x type to its 3D rough parent. Lathe rest and lathe 3D rough both give lathe 3D
    ''' rough, and mill rest and mill 3D rough both give mill 3D rough. The lathe test runs first.
    ''' </summary>
    Public Function Get3xParentType(ByVal Type As EspritConstants.espTechnologyType) As EspritConstants.espTechnologyType

        If Is3xLathe(Type) Then
            Get3xParentType = EspritConstants.espTechnologyType.espTechLatheMill3DRough

        ElseIf Is3xMill(Type) Then
            Get3xParentType = EspritConstants.espTechnologyType.espTechMill3DRough

        Else
            ' Types that are neither 3x lathe nor 3x mill map to 0.
            Get3xParentType = CType(0, EspritConstants.espTechnologyType)

        End If

    End Function

#End Region

#Region " IsRenroraTechnology "

    Public Function IsRenroraTechnology(ByRef Tech As EspritTechnology.Technology) As Boolean

        IsRenroraTechnology = False

        If Tech Is Nothing Then Exit Function

        ' An operation counts as RenroRa only if its CUSTOMSETTING2 parameter equals InternalID.
        ' Nothing, or a missing parameter, gives False.
        Dim index As Integer = GetItemIndex("CUSTOMSETTING2", Tech)

        ' GetItemIndex returns a 1-based index or -666, so index > 0 is the found test. Value is
        ' then compared with InternalID.
        If index > 0 Then
            If Tech.Item(index).Value = InternalID Then
                IsRenroraTechnology = True
            End If
        End If

    End Function

#End Region

#Region " GetItemIndex "

    Public Function GetItemIndex(ByVal caption As String, _
                                 ByVal Tech As EspritTechnology.Technology) As Integer

        GetItemIndex = -666

        For i As Integer = 1 To Tech.Count
            Dim Param As EspritTechnology.Parameter = Tech.Item(i)
            If Not IsNull(Param.Caption) Then
                ' Spaces are removed and both sides upper-cased before comparing. For example,
                ' "Custom Setting 2" matches "CUSTOMSETTING2". Returns the 1-based index, or -666
                ' when no caption matches.
                Dim cap As String = Replace(Param.Caption, " ", "").ToUpper
                If cap = Replace(caption, " ", "").ToUpper Then
                    GetItemIndex = i
                    Exit For
                End If
            End If
        Next

    End Function

#End Region

#Region " GetOperationType_3x "

    ''' <summary>
    ''' Example: a TechLatheMill3DRough whose CUSTOMSETTING3 equals espTechLatheRestMaterial returns
    ''' espTechLatheRestMaterial, while one without the setting returns espTechLatheMill3DRough. A
    ''' single stored value can match at most one of the two rest types.
    ''' </summary>
    Public Function GetOperationType_3x(ByRef Operation As Esprit.Operation) As EspritConstants.espTechnologyType

        ' A rest marker in CUSTOMSETTING3 takes priority over the technology's own type.
        If IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechMillRestMaterial) Then
            GetOperationType_3x = EspritConstants.espTechnologyType.espTechMillRestMaterial
        ElseIf IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial) Then
            GetOperationType_3x = EspritConstants.espTechnologyType.espTechLatheRestMaterial
        Else
            GetOperationType_3x = Operation.Technology.TechnologyType
        End If

    End Function

#End Region

    Public Function GetCustomTechType(ByVal Tech As EspritTechnology.Technology, _
                                      ByRef value As Integer) As Boolean

        GetCustomTechType = False
        value = -666

        ' CUSTOMSETTING3 holds the technology type an operation really stands for. When it is
        ' absent, the function returns False and sets value to -666, so IsCustomTechnology then
        ' gives False.
        For i As Integer = 1 To Tech.Count
            Dim Param As EspritTechnology.Parameter = Tech.Item(i)
            Dim cap As String = Replace(Param.Caption, " ", "").ToUpper
            If cap = "CUSTOMSETTING3" Then
                ' The value is converted to Integer on assignment, so the setting is expected to
                ' hold a number. The first parameter whose caption normalises to CUSTOMSETTING3
                ' wins.
                value = Param.Value
                GetCustomTechType = True
                Exit For
            End If
        Next

    End Function

#Region " IsCustomTechnology "

    ''' <summary>
    ''' AndAlso keeps the comparison from running when the setting is absent. value only carries a
    ''' real setting when GetCustomTechType returned True.
    ''' </summary>
    Public Function IsCustomTechnology(ByVal Technology As EspritTechnology.Technology, _
                                       ByVal Type As EspritConstants.espTechnologyType) As Boolean

        IsCustomTechnology = False

        Dim value As Integer
        If GetCustomTechType(Technology, value) AndAlso value = Type Then
            IsCustomTechnology = True
        End If

    End Function

#End Region

#Region " GetMappedTechnologyType "

    Public Function GetMappedTechnologyType(ByVal Technology As EspritTechnology.Technology) As EspritConstants.espTechnologyType

        GetMappedTechnologyType = Technology.TechnologyType

        ' Only type 385 is remapped: CUSTOMSETTING3 decides between lathe rest and lathe pocket.
        ' Every other type is returned unchanged.
        Select Case GetMappedTechnologyType

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2  ' LathePocket2

                ' Example: a raw lathe pocket technology whose CUSTOMSETTING3 equals
                ' espTechLatheRestMaterial maps to lathe rest. With any other CUSTOMSETTING3
                ' value, or none, it stays lathe pocket.
                If IsCustomTechnology(Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial) Then
                    GetMappedTechnologyType = EspritConstants.espTechnologyType.espTechLatheRestMaterial
                Else
                    GetMappedTechnologyType = EspritConstants.espTechnologyType.espTechLatheMillPocket2
                End If

        End Select

    End Function

#End Region

#Region " GetOperationIndex "

    ''' <summary>
    ''' Returns the 1-based position of the first operation whose Name equals Name exactly, or -666.
    ''' SetOperationWeight tests the result with &gt;= 0.
    ''' </summary>
    Public Function GetOperationIndexByName(ByVal Name As String, ByRef aDocument As Esprit.Document) As Integer

        GetOperationIndexByName = -666

        For i As Integer = 1 To aDocument.Operations.Count
            Dim Operation As Esprit.Operation = aDocument.Operations(i)
            If Operation.Name = Name Then
                GetOperationIndexByName = i
                Exit For
            End If
        Next

    End Function

    Public Function GetOperationIndex(ByRef Op As Esprit.Operation) As Integer

        ' Matches by name within the operation's own document. Returns -666 when none match.
        Dim myDocument As Esprit.Document = Op.Document
        ' Unlike the two-argument overload, Key is not compared. With duplicate names, the
        ' position of the first same-named operation is returned, even if it is not Op.
        For i As Integer = 1 To myDocument.Operations.Count
            Dim Operation As Esprit.Operation = myDocument.Operations(i)
            If Operation.Name = Op.Name Then
                Return i
            End If
        Next

        Return -666

    End Function

#End Region

#Region " GetOperationByTechnology, GetOperationName, SetOperationName, GetOperationByName "

    ''' <summary>
    ''' Resolves a technology to its operation in two steps: it reads the technology's own
    ''' OperationName, then looks that name up in aDocument. An operation is found only when that
    ''' stored name equals an operation's Name, and with duplicate names the first one is returned.
    ''' </summary>
    Public Function GetOperationByTechnology(ByRef aDocument As Esprit.Document, _
                                             ByRef Tech As EspritTechnology.Technology) As Esprit.Operation

        GetOperationByTechnology = GetOperationByName(aDocument, GetOperationName(aDocument, Tech))

    End Function

    ''' <summary>
    ''' Resolves an ID stored in vmlOperationID to the operation's current name. Returns Nothing
    ''' when no operation carries that ID.
    ''' </summary>
    Public Function GetOperationName(ByRef aDocument As Esprit.Document, ByVal OperationID As Integer) As String

        GetOperationName = Nothing

        Dim OP As Esprit.Operation = GetOperationByID(aDocument, OperationID)
        If OP IsNot Nothing Then GetOperationName = OP.Name

    End Function

    Public Function GetOperationName(ByRef aDocument As Esprit.Document, _
                                     ByRef Tech As EspritTechnology.Technology) As String

        ' Types not listed here return Nothing. GetOperationByTechnology then returns Nothing too,
        ' because GetOperationByName exits early on a Nothing name.
        Select Case Tech.TechnologyType

            Case EspritConstants.espTechnologyType.espTechMill3DRough
                ' Each CType relies on the Case that chose it: TechnologyType decides which typed
                ' interface the technology is cast to before OperationName is read from it.
                Dim mill3D As EspritTechnology.TechMill3DRough = CType(Tech, EspritTechnology.TechMill3DRough)
                GetOperationName = mill3D.OperationName

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough
                Dim lathe3D As EspritTechnology.TechLatheMill3DRough = CType(Tech, EspritTechnology.TechLatheMill3DRough)
                GetOperationName = lathe3D.OperationName

            Case EspritConstants.espTechnologyType.espTechMillPocket2
                Dim pocket As EspritTechnology.TechMillPocket2 = CType(Tech, EspritTechnology.TechMillPocket2)
                GetOperationName = pocket.OperationName

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2
                Dim pocket As EspritTechnology.TechLatheMillPocket2 = CType(Tech, EspritTechnology.TechLatheMillPocket2)
                GetOperationName = pocket.OperationName

            Case EspritConstants.espTechnologyType.espTechMillRestMaterial
                Dim rest As EspritTechnology.TechMill2DRestMaterial = CType(Tech, EspritTechnology.TechMill2DRestMaterial)
                GetOperationName = rest.OperationName

            Case EspritConstants.espTechnologyType.espTechMillWrapPocket
                Dim wrap As EspritTechnology.TechMillWrapPocket = CType(Tech, EspritTechnology.TechMillWrapPocket)
                GetOperationName = wrap.OperationName

            Case EspritConstants.espTechnologyType.espTechMillWrapContour
                Dim wrap As EspritTechnology.TechMillWrapContour = CType(Tech, EspritTechnology.TechMillWrapContour)
                GetOperationName = wrap.OperationName

            Case Else
                GetOperationName = Nothing

        End Select

    End Function

    Public Sub SetOperationName(ByRef Tech As EspritTechnology.Technology, ByVal OpName As String)

        ' Without a vml_OperationName parameter, which includes every non-RenroRa technology,
        ' neither that parameter nor the typed OperationName is changed. When the parameter
        ' exists, both are written so they stay in step.
        Dim indx As Integer = GetTechnologyParameterIndex(Tech, "vml_OperationName")
        If indx < 0 Then Exit Sub
        ' The generic parameter is written first, then the typed OperationName for the listed
        ' types. A RenroRa technology of an unlisted type ends with only the parameter changed.
        Tech.Item(indx).Value = OpName

        Select Case Tech.TechnologyType

            Case EspritConstants.espTechnologyType.espTechMill3DRough
                Dim mill3D As EspritTechnology.TechMill3DRough = CType(Tech, EspritTechnology.TechMill3DRough)
                mill3D.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough
                Dim lathe3D As EspritTechnology.TechLatheMill3DRough = CType(Tech, EspritTechnology.TechLatheMill3DRough)
                lathe3D.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechMillPocket2
                Dim pocket As EspritTechnology.TechMillPocket2 = CType(Tech, EspritTechnology.TechMillPocket2)
                pocket.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2
                Dim pocket As EspritTechnology.TechLatheMillPocket2 = CType(Tech, EspritTechnology.TechLatheMillPocket2)
                pocket.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechMillRestMaterial
                Dim rest As EspritTechnology.TechMill2DRestMaterial = CType(Tech, EspritTechnology.TechMill2DRestMaterial)
                rest.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechMillWrapPocket
                Dim wrap As EspritTechnology.TechMillWrapPocket = CType(Tech, EspritTechnology.TechMillWrapPocket)
                wrap.OperationName = OpName

            Case EspritConstants.espTechnologyType.espTechMillWrapContour
                Dim wrap As EspritTechnology.TechMillWrapContour = CType(Tech, EspritTechnology.TechMillWrapContour)
                wrap.OperationName = OpName

        End Select

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive name match. Returns the first operation in collection order with that
    ''' name, or Nothing.
    ''' </summary>
    Public Function GetOperationByName(ByRef aDocument As Esprit.Document, ByVal OpName As String) As Esprit.Operation

        GetOperationByName = Nothing

        ' A Nothing name returns Nothing without searching.
        If OpName Is Nothing Then Exit Function

        For i As Integer = 1 To aDocument.Operations.Count
            Dim OP As Esprit.Operation = aDocument.Operations(i)
            If OP.Name = OpName Then
                GetOperationByName = OP
                Exit Function
            End If
        Next

        GetOperationByName = Nothing

    End Function

#End Region

#Region " GetOperationByID, SetOperationID, GetOperationID "

    Public Function GetOperationByID(ByRef aDocument As Esprit.Document, ByVal OpID As Integer) As Esprit.Operation

        GetOperationByID = Nothing

        ' This is a linear scan, reading the custom property of each operation. An OpID of -666
        ' matches the first operation that has no vmlOperationID, because GetOperationID returns
        ' -666 for it.
        For i As Integer = 1 To aDocument.Operations.Count
            Dim OP As Esprit.Operation = aDocument.Operations(i)
            ' Each pass reads the operation's custom properties through GetOperationID, so a
            ' lookup costs one property scan per operation visited before the match.
            Dim ID As Integer = GetOperationID(OP)
            If ID = OpID Then
                GetOperationByID = OP
                Exit Function
            End If
        Next

        GetOperationByID = Nothing

    End Function

    Public Sub ExamineOperationID(ByRef aDocument As Esprit.Document)

        For i As Integer = 1 To aDocument.Operations.Count
            Dim OP As Esprit.Operation = aDocument.Operations(i)
            Dim OpID As Integer = GetOperationID(OP)
        Next

    End Sub

    Public Sub ExamineGroup(ByRef aDocument As Esprit.Document)

        Dim gobj As Esprit.GraphicObject
        For i As Integer = 1 To aDocument.Group.Count
            gobj = aDocument.Group(i)
        Next

    End Sub

    Public Sub MakeDirty(ByRef Operation As Esprit.Operation)

        ' Rebuild-on-modify is forced on suppress while the operation is marked dirty and flagged,
        ' so neither change triggers a rebuild here. The caller's setting is restored afterwards.
        Dim progress As Boolean = Operation.SuppressRebuildOnModify
        Operation.SuppressRebuildOnModify = True

        ' MakeDirty and the vmlNeedsRebuild flag are set together, so GetOperationRebuildFlag
        ' reports True for this operation afterwards.
        Operation.MakeDirty()
        SetOperationRebuildFlag(Operation, True)
        Operation.SuppressRebuildOnModify = progress

    End Sub

    ''' <summary>
    ''' Stores the rebuild state in an integer custom property named vmlNeedsRebuild. NeedsRebuild
    ''' defaults to False, so SetOperationRebuildFlag(op) marks op as up to date by storing 666. A
    ''' Nothing operation is ignored.
    ''' </summary>
    Public Sub SetOperationRebuildFlag(ByRef Operation As Esprit.Operation, _
                                        Optional ByVal NeedsRebuild As Boolean = False)

        If Operation Is Nothing Then Exit Sub

        Dim prop As EspritProperties.CustomProperty = Nothing
        Dim Properties As EspritProperties.CustomProperties = Nothing

        prop = Nothing
        Properties = Operation.CustomProperties
        prop = GetOperationProperty(Operation, "vmlNeedsRebuild")

        If prop Is Nothing Then
            Properties.Add("vmlNeedsRebuild", "vmlNeedsRebuild", EspritConstants.espPropertyType.espProperty_Integer, 0)
            ' After Add, the property is read back by name, so prop refers to the stored entry
            ' that is then hidden and written.
            prop = Properties("vmlNeedsRebuild")
            prop.Visible = False
        End If

        If NeedsRebuild Then
            ' Negative means the operation needs a rebuild, and GetOperationRebuildFlag tests only
            ' the sign. The property is created hidden with 0 on first use and is then overwritten
            ' here.
            prop.Value = -666
        Else
            prop.Value = 666
        End If

    End Sub

    Public Function GetOperationRebuildFlag(ByRef Operation As Esprit.Operation) As Boolean

        GetOperationRebuildFlag = False

        If Operation Is Nothing Then Exit Function

        Dim prop As EspritProperties.CustomProperty = GetOperationProperty(Operation, "vmlNeedsRebuild")

        ' When the property is missing, a read also writes. It is seeded from the operation's own
        ' NeedsRebuild or NeedsPartialRebuild, and later reads return the stored value instead.
        If prop Is Nothing Then
            SetOperationRebuildFlag(Operation, Operation.NeedsRebuild Or Operation.NeedsPartialRebuild)
            prop = GetOperationProperty(Operation, "vmlNeedsRebuild")
        End If

        If prop IsNot Nothing Then
            ' prop.Value < 0 turns a stored -666 into True and a stored 666 into False. A value
            ' still at its initial 0 would also read as False.
            GetOperationRebuildFlag = prop.Value < 0
        End If


    End Function

    Public Sub MarkChildrenNeedsRebuild(ByVal OperationID As Integer, ByVal NeedsRebuild As Boolean, ByRef myDocument As Esprit.Document)

        ' Only direct 3x rest children are flagged, not their children. IDs that no longer resolve
        ' to an operation are skipped.
        Dim indices() As Integer = GetChildOperationsID_3x(OperationID, myDocument)
        If indices Is Nothing Then Exit Sub

        For i As Integer = 0 To UBound(indices)
            Dim Operation As Esprit.Operation = GetOperationByID(myDocument, indices(i))
            If Operation IsNot Nothing Then SetOperationRebuildFlag(Operation, NeedsRebuild)
        Next

    End Sub

    Public Sub SetOperationID(ByRef Operation As Esprit.Operation, Optional ByVal ID As Integer = -666)

        Dim prop As EspritProperties.CustomProperty = Nothing
        Dim Properties As EspritProperties.CustomProperties = Nothing

        prop = Nothing
        Properties = Operation.CustomProperties
        prop = GetOperationProperty(Operation, "vmlOperationID")
        If prop Is Nothing Then
            ' On first use, the property is created with the ID argument as its starting value.
            ' That value is replaced just below, so the value stored is always the one chosen by
            ' the ID < 0 test.
            Properties.Add("vmlOperationID", "vmlOperationID", EspritConstants.espPropertyType.espProperty_Integer, ID)
            prop = Properties("vmlOperationID")
            prop.Visible = False
        End If
        Dim thing As Integer
        ' Any negative ID, including the default, stores the operation's Key instead. For example,
        ' SetOperationID(op) with Key 42 stores 42, while SetOperationID(op, 7) stores 7. The
        ' property is created hidden on the first call.
        If ID < 0 Then
            thing = Operation.Key
        Else
            thing = ID
        End If

        prop.Value = thing

    End Sub

    Public Function GetOperationID(ByRef Operation As Esprit.Operation) As Integer

        ' Operations without a vmlOperationID property report -666.
        GetOperationID = -666

        If Operation Is Nothing Then Exit Function

        Dim prop As EspritProperties.CustomProperty = GetOperationProperty(Operation, "vmlOperationID")
        ' The stored value is converted to Integer on return. A Nothing operation also reports
        ' -666.
        If prop IsNot Nothing Then GetOperationID = prop.Value

    End Function

#End Region

#Region " GetOperationByName - not optimized "

    ''' <summary>
    ''' In this three-argument overload, a Nothing OpName returns Nothing at once. And evaluates
    ''' both comparisons, so Tech.Name is read for every operation scanned.
    ''' </summary>
    Public Function GetOperationByName(ByRef aDocument As Esprit.Document, ByVal OpName As String, ByVal TechName As String) As Esprit.Operation

        GetOperationByName = Nothing

        If OpName Is Nothing Then Exit Function

        For i As Integer = 1 To aDocument.Operations.Count
            Dim OP As Esprit.Operation = aDocument.Operations(i)
            Dim Tech As EspritTechnology.Technology = OP.Technology
            ' Both the operation name and the technology name must match.
            If OP.Name = OpName And Tech.Name = TechName Then
                GetOperationByName = OP
                Exit Function
            End If
        Next

        GetOperationByName = Nothing

    End Function

#End Region

#Region " GetOperationByType "

    Public Function GetOperationByType(ByRef aDocument As Esprit.Document, ByVal Type As EspritConstants.espTechnologyType) As Esprit.Operation

        GetOperationByType = Nothing

        Dim TechType As EspritConstants.espTechnologyType

        ' This searches the current group, not the full operation list, and returns the first
        ' match.
        For i As Integer = 1 To aDocument.Group.Count

            ' Each group item goes through the Object overload of OperationType. Items that are
            ' not operations yield -666 and so never equal a real technology type.
            TechType = OperationType(aDocument.Group(i))

            If TechType = Type Then
                GetOperationByType = aDocument.Group(i)
                Exit For
            End If
        Next

    End Function

#End Region

#Region " GetOperationProperty "


    ''' <summary>
    ''' Returns Nothing when the operation is Nothing, when it has no CustomProperties collection,
    ''' or when no property has this exact name. The vml helpers test for that Nothing to decide
    ''' whether to create the property.
    ''' </summary>
    Public Function GetOperationProperty(ByRef Operation As Esprit.Operation, ByVal PropertyName As String) As EspritProperties.CustomProperty

        GetOperationProperty = Nothing

        If Operation Is Nothing Then Exit Function

        Dim Properties As EspritProperties.CustomProperties = Operation.CustomProperties

        If Properties IsNot Nothing Then

            Dim prop As EspritProperties.CustomProperty = Nothing

            ' The loop does not stop at a match, so if a name occurs twice the last property wins.
            ' The name comparison is case-sensitive.
            For i As Integer = 1 To Properties.Count
                prop = Properties.Item(i)
                If prop.Name = PropertyName Then
                    GetOperationProperty = prop
                End If
            Next

        End If

    End Function

#End Region

#Region " DoesOperationExist "

    ''' <summary>
    ''' Requires both an exact name match and the raw technology type from OperationType. A
    ''' same-named operation of another type does not stop the scan, so a later same-named operation
    ''' of the right type still counts.
    ''' </summary>
    Public Function DoesOperationExist(ByRef aDocument As Esprit.Document, _
                                       ByVal Type As EspritConstants.espTechnologyType, _
                                       ByVal OpName As String) As Boolean

        DoesOperationExist = False

        For Each Operation As Esprit.Operation In aDocument.Operations

            If Operation.Name = OpName Then

                If OperationType(Operation) = Type Then
                    DoesOperationExist = True
                    Exit Function
                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' A raw type of 0 counts as absent here, the same value that Get3xParentType returns for types
    ''' outside the 3x family.
    ''' </summary>
    Public Function DoesOperationExist(ByRef Op As Esprit.Operation) As Boolean

        ' Existence here means the technology type is positive.
        If OperationType(Op) <= 0 Then
            DoesOperationExist = False
        Else
            DoesOperationExist = True
        End If

    End Function

#End Region

#Region " GetAncestorOperations_2x "

    Public Sub GetAncestorOperationChain_2x(ByRef ChildOp As Esprit.Operation, _
                                                ByRef myDocument As Esprit.Document, _
                                                ByRef Ancestors() As Esprit.Operation)

        ' The first call passes Ancestors as Nothing, which seeds it with ChildOp. The result is
        ' ordered child, parent, grandparent, and so on. If Ancestors is already filled, ChildOp
        ' is not added. The vml_Previous_OperationID links must not form a loop, or the recursion
        ' never ends.
        If Ancestors Is Nothing Then
            ReDim Ancestors(0)
            Ancestors(0) = ChildOp
        End If

        Dim ParentOp As Esprit.Operation = GetParentOperation_2x(ChildOp, myDocument)
        If ParentOp Is Nothing Then Exit Sub

        ' Example: if child C's vml_Previous_OperationID points to B, and B's points to A, the
        ' result is {C, B, A}. The recursion stops when A has no numeric, non-negative previous
        ' ID, or when no operation carries that ID.
        ReDim Preserve Ancestors(UBound(Ancestors) + 1)
        Ancestors(UBound(Ancestors)) = ParentOp

        GetAncestorOperationChain_2x(ParentOp, myDocument, Ancestors)

    End Sub

#End Region

#Region " GetParentOperation, GetParentOperations, GetAncestorOperations, GetChildOperations, GetChildOperationsID, GetParentOperationsID"

    Public Function GetParentOperation_2x(ByRef ChildOp As Esprit.Operation, ByRef myDocument As Esprit.Document) As Esprit.Operation

        GetParentOperation_2x = Nothing

        ' The parent is the operation whose vmlOperationID equals this stored ID. A negative ID
        ' means there is no parent.
        Dim PrevOpIDText As String = GetOperationParameter(ChildOp, "vml_Previous_OperationID")
        ' GetOperationParameter returns empty text when the parameter or the RenroRa marker is
        ' missing. Empty text fails IsNumeric, so the search ends with Nothing.
        If Not IsNumeric(PrevOpIDText) Then Exit Function
        Dim PrevOpID As Integer = CInt(PrevOpIDText)
        If PrevOpID < 0 Then Exit Function

        Dim CurrOpID As Integer
        For Each Operation As Esprit.Operation In myDocument.Operations
            CurrOpID = GetOperationID(Operation)
            If IsNumeric(CurrOpID) Then
                ' The first operation in document order whose vmlOperationID equals PrevOpID
                ' becomes the parent.
                If PrevOpID = CurrOpID Then
                    GetParentOperation_2x = Operation
                    Exit For
                End If
            End If
        Next

    End Function

    Public Function GetParentOperations_3x(ByRef aDocument As Esprit.Document, ByRef Operation As Esprit.Operation) As Esprit.Operation()

        GetParentOperations_3x = Nothing

        ' This parameter lists parent IDs separated by "#", for example "12#15" for the operations
        ' with IDs 12 and 15. Each element must equal the ID text exactly. The result follows
        ' document order, not list order.
        Dim PrevOpIDs As String = GetOperationParameter(Operation, "vml_lbxPreviousOperations_ID")
        If PrevOpIDs Is Nothing Then Exit Function

        Dim PrevOpsID() As String = Nothing
        Call ParseList(PrevOpIDs, "#", PrevOpsID)
        If PrevOpsID Is Nothing Then Exit Function

        Dim ParentOps() As Esprit.Operation = Nothing

        Dim PrevOp As Esprit.Operation
        Dim p As Integer

        ' The document's operations are walked rather than the ID list. If several operations
        ' share a listed vmlOperationID, they are all returned.
        For Each Prev In aDocument.Operations
            PrevOp = Prev
            p = GetOperationID(PrevOp)
            If IsNumeric(p) Then
                If PrevOpsID.Contains(Format(p, "")) Then
                    If ParentOps Is Nothing Then
                        ReDim ParentOps(0)
                    Else
                        ReDim Preserve ParentOps(ParentOps.Count)
                    End If
                    ParentOps(UBound(ParentOps)) = PrevOp
                End If
            End If
        Next

        GetParentOperations_3x = ParentOps

    End Function

    Public Sub GetAncestorOperations_3x(ByRef ChildOperations() As Esprit.Operation, _
                                        ByRef myDocument As Esprit.Document, _
                                        ByRef Ancestors() As Esprit.Operation)

        If ChildOperations Is Nothing Then Exit Sub
        ' All children are added before any parents, and parents are then expanded recursively. An
        ' operation reachable by two paths appears twice. Parent links must not loop.
        For i As Integer = 0 To UBound(ChildOperations)
            If Ancestors Is Nothing Then
                ReDim Ancestors(0)
            Else
                ReDim Preserve Ancestors(Ancestors.Count)
            End If
            Ancestors(UBound(Ancestors)) = ChildOperations(i)
        Next

        Dim Parents() As Esprit.Operation

        For i As Integer = 0 To UBound(ChildOperations)
            Parents = Nothing
            ' Example: with children {C}, where C lists parents A and B and A lists P, the result
            ' is {C, A, B, P}. C is added first, then A and B from the recursive call on C's
            ' parents, then P from the call on A. B has no parents, so that call gets Nothing and
            ' exits.
            Parents = GetParentOperations_3x(myDocument, ChildOperations(i))
            GetAncestorOperations_3x(Parents, myDocument, Ancestors)
        Next

    End Sub

    Public Function GetChildOperations_2x(ByRef ParentOp As Esprit.Operation, ByRef myDocument As Esprit.Document) As Esprit.Operation()

        GetChildOperations_2x = Nothing

        Dim ChildOps() As Esprit.Operation = Nothing
        ' A parent without a vmlOperationID has no children. Children are found through the
        ' vml_Previous_OperationID parameter, not through names.
        Dim ParentOpID As Integer = GetOperationID(ParentOp)
        If ParentOpID < 0 Then Exit Function
        If Not IsNumeric(ParentOpID) Then Exit Function

        Dim CurrOpID As String
        For Each Operation As Esprit.Operation In myDocument.Operations
            CurrOpID = GetOperationParameter(Operation, "vml_Previous_OperationID")
            If IsNumeric(CurrOpID) Then
                ' CInt on the parameter text is reached only after IsNumeric. Every operation
                ' whose previous ID equals the parent's ID is collected, in document order.
                If ParentOpID = CInt(CurrOpID) Then
                    If ChildOps Is Nothing Then
                        ReDim ChildOps(0)
                    Else
                        ReDim Preserve ChildOps(ChildOps.Count)
                    End If
                    ChildOps(UBound(ChildOps)) = Operation
                End If
            End If
        Next

        GetChildOperations_2x = ChildOps

    End Function

    ''' <summary>
    ''' Turns an ID into the IDs of its 2x children. The ID is resolved to an operation, its
    ''' children are found through vml_Previous_OperationID, and each child's vmlOperationID is read
    ''' back; a child without that property contributes -666. Returns Nothing for a negative ID, an
    ''' unknown ID, or a parent with no children.
    ''' </summary>
    Public Function GetChildOperationsID_2x(ByVal ParentOpID As Integer, ByRef myDocument As Esprit.Document) As Integer()

        GetChildOperationsID_2x = Nothing

        If ParentOpID < 0 Then Exit Function

        Dim IDs() As Integer = Nothing
        Dim ParentOp As Esprit.Operation = GetOperationByID(myDocument, ParentOpID)

        If ParentOp IsNot Nothing Then

            Dim ChildOps() As Esprit.Operation = Nothing
            ChildOps = GetChildOperations_2x(ParentOp, myDocument)

            If ChildOps IsNot Nothing Then
                ReDim IDs(UBound(ChildOps))
                For i As Integer = 0 To UBound(ChildOps)
                    IDs(i) = GetOperationID(ChildOps(i))
                Next
            End If

        End If

        GetChildOperationsID_2x = IDs

    End Function

    ''' <summary>
    ''' The 3x counterpart. It skips the ID-to-operation step, because GetChildOperations_3x matches
    ''' by ID directly. The returned array runs parallel to the child operations, in document order.
    ''' </summary>
    Public Function GetChildOperationsID_3x(ByVal ParentOpID As Integer, _
                                            ByRef myDocument As Esprit.Document) As Integer()

        GetChildOperationsID_3x = Nothing

        If ParentOpID < 0 Then Exit Function

        Dim IDs() As Integer = Nothing

        Dim ChildOps() As Esprit.Operation = Nothing
        ChildOps = GetChildOperations_3x(ParentOpID, myDocument)

        If ChildOps IsNot Nothing Then
            ReDim IDs(UBound(ChildOps))
            For i As Integer = 0 To UBound(ChildOps)
                IDs(i) = GetOperationID(ChildOps(i))
            Next
        End If

        GetChildOperationsID_3x = IDs

    End Function

    ''' <summary>
    ''' ParentOpID is ByRef but is only read. IsPreviousOperation receives the numeric ID, and is
    ''' asked only after the cheaper type and rest checks have ruled out other operations.
    ''' </summary>
    Public Function GetChildOperations_3x(ByRef ParentOpID As Integer, ByRef myDocument As Esprit.Document) As Esprit.Operation()

        GetChildOperations_3x = Nothing

        Dim ChildOps() As Esprit.Operation = Nothing

        If ParentOpID < 0 Then Exit Function

        For Each Operation As Esprit.Operation In myDocument.Operations

            ' Children are 3D rough operations marked as rest through CUSTOMSETTING3 that name
            ' ParentOpID as a previous operation. The parent itself is skipped.
            If ParentOpID = GetOperationID(Operation) Then Continue For

            ' The typed OperationType overload gives the raw type. Rest children are stored as 3D
            ' rough with the rest marker in CUSTOMSETTING3, which is why both tests below apply.
            Dim Type As EspritConstants.espTechnologyType = OperationType(Operation)

            If Not Is3xRough(Type) Then Continue For
            If Not (IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechMillRestMaterial) Or _
                    IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial)) Then Continue For

            If IsPreviousOperation(Operation.Technology, ParentOpID) Then
                If ChildOps Is Nothing Then
                    ReDim ChildOps(0)
                Else
                    ReDim Preserve ChildOps(ChildOps.Count)
                End If
                ChildOps(UBound(ChildOps)) = Operation
            End If

        Next

        GetChildOperations_3x = ChildOps

    End Function

    ''' <summary>
    ''' Resolves the child ID to its operation, reads its listed parents, and returns their
    ''' vmlOperationIDs in document order. Returns Nothing for a negative ID or when no parents are
    ''' found.
    ''' </summary>
    Public Function GetParentOperationsID_3x(ByVal ChildOpID As Integer, _
                                              ByRef myDocument As Esprit.Document) As Integer()

        GetParentOperationsID_3x = Nothing

        If ChildOpID < 0 Then Exit Function

        Dim IDs() As Integer = Nothing

        Dim POps() As Esprit.Operation = Nothing
        POps = GetParentOperations_3x(myDocument, GetOperationByID(myDocument, ChildOpID))

        If POps IsNot Nothing Then
            ReDim IDs(UBound(POps))
            For i As Integer = 0 To UBound(POps)
                IDs(i) = GetOperationID(POps(i))
            Next
        End If

        GetParentOperationsID_3x = IDs

    End Function

    Public Function GetChildOperationNames_2x(ByVal ParentOperationName As String, _
                                               ByRef myDocument As Esprit.Document) As String()

        GetChildOperationNames_2x = Nothing

        Dim ChildNames() As String = Nothing

        For Each Operation As Esprit.Operation In myDocument.Operations

            ' GetOperationParameter returns "" for operations without this parameter, including
            ' non-RenroRa ones. An empty ParentOperationName therefore matches all of them.
            If ParentOperationName = GetOperationParameter(Operation, "vml_Previous_OperationName") Then

                If ChildNames Is Nothing Then
                    ReDim ChildNames(0)
                Else
                    ReDim Preserve ChildNames(UBound(ChildNames) + 1)
                End If

                ' Names are collected in document order. The comparison is exact, so the parent
                ' name must match the stored text, including case.
                ChildNames(UBound(ChildNames)) = Operation.Name

            End If

        Next

        GetChildOperationNames_2x = ChildNames

    End Function

    Public Function GetChildOperationNames_3x(ByVal ParentOperationName As String, _
                                              ByRef myDocument As Esprit.Document) As String()

        GetChildOperationNames_3x = Nothing

        Dim ChildNames() As String = Nothing

        For Each Operation As Esprit.Operation In myDocument.Operations

            ' The parent is excluded by name. The rest filter is the same as in
            ' GetChildOperations_3x.
            If Operation.Name = ParentOperationName Then Continue For

            Dim Type As EspritConstants.espTechnologyType = OperationType(Operation)

            If Not Is3xRough(Type) Then Continue For
            If Not (IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechMillRestMaterial) Or _
                    IsCustomTechnology(Operation.Technology, EspritConstants.espTechnologyType.espTechLatheRestMaterial)) Then Continue For

            ' Here IsPreviousOperation receives the parent's name, not its ID, so the rest child
            ' must list the parent by name.
            If IsPreviousOperation(Operation.Technology, ParentOperationName) Then

                If ChildNames Is Nothing Then
                    ReDim ChildNames(0)
                Else
                    ReDim Preserve ChildNames(UBound(ChildNames) + 1)
                End If

                ChildNames(UBound(ChildNames)) = Operation.Name
            End If

        Next

        GetChildOperationNames_3x = ChildNames

    End Function

    Public Function GetRestMillPreviousParameters(ByRef myDocument As Esprit.Document, _
                                                  ByVal PreviousOperationID As Integer, _
                                                  ByRef PreviousSmooth As Double, _
                                                  ByRef PreviousDiameter As Double, _
                                                  ByRef PreviousStock As Double) As Boolean

        GetRestMillPreviousParameters = False

        ' The outputs are zeroed first, so they read 0 whenever the function returns False. A
        ' missing tool or a diameter of 0 or less fails the call, but missing smoothing or stock
        ' values default to 0.
        PreviousSmooth = 0
        PreviousDiameter = 0
        PreviousStock = 0

        Dim PrevOp As Esprit.Operation = GetOperationByID(myDocument, PreviousOperationID)
        If PrevOp Is Nothing Then
            Exit Function
        End If

        Dim PrevTool As String = GetOperationParameter(PrevOp, "vml_ToolName")
        If PrevTool = "" Then Exit Function

        ' The tool is found by the name stored in vml_ToolName, and its diameter is taken from
        ' GetToolDiameter for that name.
        Dim PrevDiameter As Double = GetToolDiameter(myDocument, PrevTool)
        If PrevDiameter <= 0 Then Exit Function

        Dim PrevSmooth As String = GetOperationParameter(PrevOp, "vml_Smoothing_Radius")
        If PrevSmooth = "" Then PrevSmooth = "0"

        Dim PrevStock As String = GetOperationParameter(PrevOp, "vml_XY_StockToLeave")
        If PrevStock = "" Then PrevStock = "0"

        ' All three outputs are written only after every check has passed, so a False result never
        ' leaves some of them set. Example: empty smoothing text and stock text of 0.5 give
        ' PreviousSmooth 0 and PreviousStock 0.5.
        PreviousDiameter = PrevDiameter
        PreviousSmooth = CDbl(PrevSmooth)
        PreviousStock = CDbl(PrevStock)

        GetRestMillPreviousParameters = True

    End Function

#End Region

#Region " GetGeometryNameForOperation "

    ''' <summary>
    ''' Returns the name of the feature the operation was built on, or Nothing for a Nothing
    ''' operation.
    ''' </summary>
    Public Function GetGeometryNameForOperation(ByRef Operation As Esprit.Operation) As String

        GetGeometryNameForOperation = Nothing
        If Operation Is Nothing Then Exit Function

        Return Operation.Feature.Name

    End Function

    ''' <summary>
    ''' This name-based overload resolves OpName with GetOperationByName, so the first operation
    ''' with that exact name is used. A Nothing or unknown name gives Nothing.
    ''' </summary>
    Public Function GetGeometryNameForOperation(ByRef aDocument As Esprit.Document, _
                                                ByVal OpName As String) As String

        GetGeometryNameForOperation = Nothing

        Dim OP As Esprit.Operation = GetOperationByName(aDocument, OpName)
        If OP IsNot Nothing Then GetGeometryNameForOperation = OP.Feature.Name

    End Function

    Public Function GetGeometryNameForOperation_3X(ByRef myDocument As Esprit.Document) As String

        GetGeometryNameForOperation_3X = Nothing

        Dim FF As Esprit.FreeFormFeature
        Dim FS As Esprit.FeatureSet

        ' A type-1003 object in the current group wins. Otherwise the name comes from the first
        ' operation in the document, regardless of the selection, and only when its feature is of
        ' type 11 or 1003.
        For i As Integer = 1 To myDocument.Group.Count

            Dim gobj As Esprit.GraphicObject = getGraphicObject(myDocument.Group(i))
            If gobj Is Nothing Then Continue For

            ' The test compares against the raw number 1003, the same value that is tested for the
            ' first operation's feature further down.
            If gobj.GraphicObjectType = 1003 Then
                FF = gobj
                GetGeometryNameForOperation_3X = FF.Name
                Exit Function
            End If

        Next

        If myDocument.Operations.Count <> 0 Then
            Dim Operation As Esprit.Operation = myDocument.Operations(1)
            If Operation Is Nothing Then Exit Function
            Dim Feature As Esprit.IFeature = Operation.Feature
            ' Feature.GraphicsCollectionIndex locates the feature's own graphic object, and its
            ' GraphicObjectType decides the cast.
            Dim gobj As Esprit.GraphicObject = myDocument.GraphicsCollection(Feature.GraphicsCollectionIndex)
            If gobj.GraphicObjectType = 11 Then
                FS = gobj
                GetGeometryNameForOperation_3X = FS.Name
            ElseIf gobj.GraphicObjectType = 1003 Then
                FF = gobj
                GetGeometryNameForOperation_3X = FF.Name
            End If
        End If

    End Function

#End Region

#Region " GetTechnologyByType "

    Public Function GetTechnologyByType(ByVal Operation As Esprit.Operation, _
                                        ByVal Type As EspritConstants.espTechnologyType) As EspritTechnology.Technology

        GetTechnologyByType = Nothing

        GetTechnologyByType = Operation.Technology

        ' Nothing unless the operation's type matches and its technology carries the RenroRa
        ' marker.
        If GetTechnologyByType.TechnologyType <> Type Then
            GetTechnologyByType = Nothing
        ElseIf Not IsRenroraTechnology(GetTechnologyByType) Then
            GetTechnologyByType = Nothing
        End If

    End Function

#End Region

#Region " GetOperationTool "

    Public Function GetOperationTool(ByVal Operation As Esprit.Operation) As String

        GetOperationTool = Nothing

        Dim Technology As EspritTechnology.Technology = Operation.Technology

        ' Wrap and other unlisted technology types return Nothing.
        Select Case Technology.TechnologyType

            Case EspritConstants.espTechnologyType.espTechMill3DRough
                ' ToolID is read from the typed interface picked by TechnologyType. For operations
                ' built here, it starts as the ToolName that CreateEmptyOperation stores.
                Dim tech As EspritTechnology.TechMill3DRough = CType(Operation.Technology, EspritTechnology.TechMill3DRough)
                GetOperationTool = tech.ToolID

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough
                Dim tech As EspritTechnology.TechLatheMill3DRough = CType(Operation.Technology, EspritTechnology.TechLatheMill3DRough)
                GetOperationTool = tech.ToolID

            Case EspritConstants.espTechnologyType.espTechMillPocket2
                Dim tech As EspritTechnology.TechMillPocket2 = CType(Operation.Technology, EspritTechnology.TechMillPocket2)
                GetOperationTool = tech.ToolID

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2
                Dim tech As EspritTechnology.TechLatheMillPocket2 = CType(Operation.Technology, EspritTechnology.TechLatheMillPocket2)
                GetOperationTool = tech.ToolID

            Case EspritConstants.espTechnologyType.espTechMillRestMaterial
                Dim tech As EspritTechnology.TechMill2DRestMaterial = CType(Operation.Technology, EspritTechnology.TechMill2DRestMaterial)
                GetOperationTool = tech.ToolID

        End Select

    End Function

#End Region

#Region " CreateEmptyOperation "

    ''' <summary>
    ''' Dispatches on the requested type. Pocket, rest and wrap types go to CreateEmptyOperation_2X,
    ''' and the two 3D rough types go to CreateEmptyOperation_3X. Lathe rest is the one type passed
    ''' on as a different type, lathe pocket.
    ''' </summary>
    Public Function CreateEmptyOperation(ByRef Geometry As Esprit.SelectionSet, _
                                         ByRef Document As Esprit.Document, _
                                         ByVal ToolName As String, _
                                         ByVal OpName As String, _
                                         ByVal TechType As EspritConstants.espTechnologyType, _
                                         ByRef ParentFeatureSet As Esprit.FeatureSet) As Esprit.Operation

        Select Case TechType

            Case EspritConstants.espTechnologyType.espTechMillPocket2
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2
                ' Lathe pocket and lathe rest are both created with the same raw type 385. Nothing
                ' here writes CUSTOMSETTING3, and GetMappedTechnologyType relies on that setting
                ' to tell the two apart. Without it, such an operation maps back to lathe pocket.
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, EspritConstants.espTechnologyType.espTechLatheMillPocket2, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechMillRestMaterial
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechLatheRestMaterial
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, EspritConstants.espTechnologyType.espTechLatheMillPocket2, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechMillWrapPocket
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechMillWrapContour
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechMillWrapFacePocket
                CreateEmptyOperation = CreateEmptyOperation_2X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechMill3DRough
                CreateEmptyOperation = CreateEmptyOperation_3X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough
                CreateEmptyOperation = CreateEmptyOperation_3X(Geometry, Document, ToolName, OpName, TechType, ParentFeatureSet)

            ' Any type not listed here, including lathe rest for 3D rough, returns Nothing without
            ' creating anything.
            Case Else
                CreateEmptyOperation = Nothing

        End Select

    End Function

    Public Function CreateEmptyOperation_3X(ByRef Geometry As Esprit.SelectionSet, _
                             ByRef Document As Esprit.Document, _
                             ByVal ToolName As String, _
                             ByVal OpName As String, _
                             ByVal TechType As EspritConstants.espTechnologyType, _
                             ByRef ParentFeatureSet As Esprit.FeatureSet) As Esprit.Operation

        CreateEmptyOperation_3X = Nothing

        If Geometry Is Nothing Then Exit Function
        If Geometry.Count = 0 Then Exit Function

        Dim Technology As EspritTechnology.Technology = Nothing

        Dim tecutil As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        ' CreateTechnology builds a technology of TechType in the document's unit system. ToolID
        ' and OperationName are then set on it before it is attached to any geometry.
        Technology = tecutil.CreateTechnology(TechType, Document.SystemUnit)

        With Technology
            .ToolID = ToolName
            .OperationName = OpName
        End With

        ' Empty or missing geometry gives Nothing. The technology is created for the document's
        ' system unit, and tool and operation name are set on it before the operation is added.
        Dim Index As Integer = 0
        Dim BatchMode As Boolean = Document.Operations.BatchMode
        ' Batch mode is switched on around Operations.Add, and the saved value is put back after
        ' the Add.
        Document.Operations.BatchMode = True
        Dim gobj As Esprit.GraphicObject

        If ParentFeatureSet Is Nothing Then
            ' Without a parent feature set, only the first item of the selection is used as the
            ' operation's feature. Any other selected items are ignored.
            gobj = Geometry.Item(1)
            CreateEmptyOperation_3X = Document.Operations.Add(Technology, gobj)
        Else
            ' With a parent feature set, the operation is built on that set. Geometry then serves
            ' only for the non-empty check above.
            CreateEmptyOperation_3X = Document.Operations.Add(Technology, ParentFeatureSet)
        End If

        Document.Operations.BatchMode = BatchMode

    End Function

    Public Function CreateEmptyOperation_2X(ByRef Geometry As Esprit.SelectionSet, _
                                            ByRef Document As Esprit.Document, _
                                            ByVal ToolName As String, _
                                            ByVal OpName As String, _
                                            ByVal TechType As EspritConstants.espTechnologyType, _
                                            ByRef ParentFeatureSet As Esprit.FeatureSet) As Esprit.Operation

        CreateEmptyOperation_2X = Nothing

        If Geometry Is Nothing Then Exit Function
        If Geometry.Count = 0 Then Exit Function

        Dim Technology As EspritTechnology.Technology = Nothing

        Dim tecutil As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        ' As in the 3x builder, the technology is created for the document's system unit and named
        ' before Add.
        Technology = tecutil.CreateTechnology(TechType, Document.SystemUnit)

        With Technology
            .ToolID = ToolName
            .OperationName = OpName
        End With

        Dim Feature As Esprit.FeatureChain = Nothing
        Dim Features() As Esprit.FeatureChain = Nothing
        Dim Index As Integer = 0
        Dim LFI As Integer = -666
        ' The caller's batch mode is saved here and put back after the operation is added.
        Dim BatchMode As Boolean = Document.Operations.BatchMode
        Document.Operations.BatchMode = True

        If ParentFeatureSet Is Nothing Then

            ' LFI is a 1-based index into Geometry. That item becomes the main feature, and every
            ' other item goes into Features in selection order. For example, with three items and
            ' LFI = 2, Feature is item 2 and Features is {item 1, item 3}. With a single item,
            ' Features stays Nothing.
            LFI = FindLargestFeature(Geometry)

            ' FindLargestFeature supplies the 1-based index of the item used as the main feature.
            ' Geometry.Item(LFI) expects that index to lie between 1 and Count.
            Feature = Geometry.Item(LFI)

            For i As Integer = 1 To Geometry.Count
                If LFI <> i Then
                    ' Index counts the items already stored, so ReDim Preserve to Index adds one
                    ' slot for each item other than the main feature.
                    ReDim Preserve Features(Index)
                    Features(Index) = Geometry.Item(i)
                    Index += 1
                End If
            Next

            Try
                CreateEmptyOperation_2X = Document.Operations.Add(Technology, Feature, Features)
                ' When the new operation is the only one in the document, it is removed and added
                ' a second time with the same technology. The object returned is the one from the
                ' second Add.
                If Document.Operations.Count = 1 Then
                    Document.Operations.Remove(1)
                    CreateEmptyOperation_2X = Document.Operations.Add(Technology, Feature, Features)
                End If
            Catch ex As Exception
                ' The Catch absorbs any exception from Add, so execution still reaches the batch
                ' mode restore below, with a Nothing result.
                CreateEmptyOperation_2X = Nothing
            End Try

        Else

            Try
                ' This branch adds on the parent feature set. As in the other branch, a failure
                ' gives Nothing and batch mode is still restored.
                CreateEmptyOperation_2X = Document.Operations.Add(Technology, ParentFeatureSet)
            Catch ex As Exception
                CreateEmptyOperation_2X = Nothing
            End Try

        End If

        Document.Operations.BatchMode = BatchMode

    End Function

#End Region

#Region " TechnologyTypeToString "

    ''' <summary>
    ''' Example: espTechMillPocket2 gives TechMillPocket2, while espTechLatheRestMaterial has no
    ''' case here and takes the fallback.
    ''' </summary>
    Public Function TechnologyTypeToString(ByVal Type As EspritConstants.espTechnologyType) As String

        Select Case Type

            Case EspritConstants.espTechnologyType.espTechMill3DRough : TechnologyTypeToString = "TechMill3DRough"

            Case EspritConstants.espTechnologyType.espTechLatheMill3DRough : TechnologyTypeToString = "TechLatheMill3DRough"

            Case EspritConstants.espTechnologyType.espTechMillPocket2 : TechnologyTypeToString = "TechMillPocket2"

            Case EspritConstants.espTechnologyType.espTechLatheMillPocket2 : TechnologyTypeToString = "TechLatheMillPocket2"

            Case EspritConstants.espTechnologyType.espTechMillRestMaterial : TechnologyTypeToString = "TechMillRestMaterial"

            Case EspritConstants.espTechnologyType.espTechMillWrapContour : TechnologyTypeToString = "TechMillWrapContour"

            Case EspritConstants.espTechnologyType.espTechMillWrapFacePocket : TechnologyTypeToString = "TechMillWrapFacePocket"

            Case EspritConstants.espTechnologyType.espTechMillWrapPocket : TechnologyTypeToString = "TechMillWrapPocket"

            ' Unlisted types fall back to Format of the enum value.
            Case Else : TechnologyTypeToString = Format(Type, "")

        End Select

    End Function

#End Region

#Region " ToolPathItemTypeToString "

    ''' <summary>
    ''' Gives each listed tool path item type its name without the esp prefix; for example,
    ''' espRAPID_SEG gives RAPID_SEG. Any other item type takes the Format fallback.
    ''' </summary>
    Public Function ToolPathItemTypeToString(ByVal Type As EspritConstants.espToolPathItemType) As String

        Select Case Type

            Case EspritConstants.espToolPathItemType.espARC3 : ToolPathItemTypeToString = "ARC3"
            Case EspritConstants.espToolPathItemType.espSEG3 : ToolPathItemTypeToString = "SEG3"
            Case EspritConstants.espToolPathItemType.espSTART_POINT : ToolPathItemTypeToString = "START_POINT"
            Case EspritConstants.espToolPathItemType.espEND_POINT : ToolPathItemTypeToString = "END_POINT"
            Case EspritConstants.espToolPathItemType.espCYSEG3F : ToolPathItemTypeToString = "CYSEG3F"
            Case EspritConstants.espToolPathItemType.espCYSEG2F : ToolPathItemTypeToString = "CYSEG2F"
            Case EspritConstants.espToolPathItemType.espCYARC2 : ToolPathItemTypeToString = "CYARC2"
            Case EspritConstants.espToolPathItemType.espPNTDIRF : ToolPathItemTypeToString = "PNTDIRF"
            Case EspritConstants.espToolPathItemType.espPNTDIR : ToolPathItemTypeToString = "PNTDIR"
            Case EspritConstants.espToolPathItemType.espRAPID_SEG : ToolPathItemTypeToString = "RAPID_SEG"
            Case EspritConstants.espToolPathItemType.espTECHPAGE : ToolPathItemTypeToString = "TECHPAGE"
            Case EspritConstants.espToolPathItemType.espTOOLPAGE : ToolPathItemTypeToString = "TOOLPAGE"
            Case EspritConstants.espToolPathItemType.espBEGIN_CYCLE : ToolPathItemTypeToString = "BEGIN_CYCLE"
            Case EspritConstants.espToolPathItemType.espEND_CYCLE : ToolPathItemTypeToString = "END_CYCLE"
            Case EspritConstants.espToolPathItemType.espBEGIN_ROUGH : ToolPathItemTypeToString = "BEGIN_ROUGH"
            Case EspritConstants.espToolPathItemType.espEND_ROUGH : ToolPathItemTypeToString = "END_ROUGH"
            Case EspritConstants.espToolPathItemType.espBEGIN_INSERT : ToolPathItemTypeToString = "BEGIN_INSERT"
            Case EspritConstants.espToolPathItemType.espEND_INSERT : ToolPathItemTypeToString = "END_INSERT"
            Case EspritConstants.espToolPathItemType.espFEED_SEG : ToolPathItemTypeToString = "FEED_SEG"

            Case Else

                ToolPathItemTypeToString = Format(Type, "")

        End Select

    End Function

#End Region

#Region " RealElementData "

    Public Function RealElementData(ByRef Data() As Double) As Boolean

        RealElementData = False

        ' Returns True as soon as any element is non-zero. An empty array or an all-zero array
        ' gives False. Data must not be Nothing.
        For i As Integer = 0 To UBound(Data)
            ' Example: {0, 0, 0.5} returns True when it reaches 0.5, and {0, 0} returns False.
            If Data(i) <> 0 Then
                RealElementData = True
                Exit For
            End If
        Next

    End Function

#End Region

#End Region

End Module
