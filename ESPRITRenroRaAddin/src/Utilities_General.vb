' Shared helpers for an add-in working on an Esprit document, grouped around a few flows. Tool
' lookups read diameter, corner radius, flutes and turret from the document's tool list and return
' them in document units. Feature chains and free-form features are collected from the document
' Group or from an operation's feature into selection sets. GetGeometryForOperation, then
' SplitIntoPartCheckStock, then SmashSTLtoFile_useSimulate take part, check and stock solids out
' to STL files. Many routines create layers, planes and selection sets under fresh GUID names and
' remove them before returning. Lookups report "not found" as -666, and dummy_Document, set in
' GetFeatureChainsFromGroup, is shared state read by the GetSTLModel routines.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Friend Module Utilities_General

    ''' <summary>
    ''' Native routine that writes the message text for errId into a caller-allocated Char array.
    ''' OutputErrorMessage is the caller in this module and passes a 1025-element buffer, so the
    ''' native side has that much room.
    ''' </summary>
    Declare Sub getErrorMessageFromId Lib "./RenroRaEngines.dll" (<[In]()> ByVal errId As Integer, <Out()> ByVal msg() As Char)

    ''' <summary>
    ''' Snapshot of an operation's two suppress flags, keyed by OperationID. SetOperationInfo fills
    ''' it, ResetOperationInfo writes it back, and the Find/Add/Push/Insert routines keep arrays of
    ''' it; a negative OperationID marks a snapshot those routines skip.
    ''' </summary>
    Public Structure OperationInfo
        Dim OperationID As Integer
        Dim Suppress As Boolean
        Dim SuppressRebuildOnModify As Boolean
    End Structure
    ''' <summary>
    ''' Pairs a work coordinate with the GraphicsCollection index of the object it belongs to.
    ''' GetGeometryForOperation builds arrays of these that line up with the 1-based positions of
    ''' its selection set, and SplitIntoPartCheckStock reads them by that position.
    ''' </summary>
    Public Structure WorkCoordinateIndex
        Dim GraphicCollectionIndex As Integer
        Dim WorkCoodinate As Esprit.WorkCoordinate
    End Structure

    Public m_EditMode As Boolean    'TRUE if we are editing a vl Operation

    ''' <summary>
    ''' Set by GetFeatureChainsFromGroup and read by the GetSTLModel routines, so one
    ''' GetFeatureChainsFromGroup call must come first or those routines dereference Nothing.
    ''' </summary>
    Private dummy_Document As Esprit.Document

    Public InternalID As Double = -2007.0413
    ''' <summary>
    ''' Same key codes that IsTabKey and IsEnterKey compare against as literals (9 and 13); changing
    ''' these fields does not change those tests.
    ''' </summary>
    Public TabKey As Integer = 9
    Public EnterKey As Integer = 13
    ''' <summary>
    ''' INCREMENTAL is the top bit (&amp;H80) and the move types below are 0 to 5, so a move type
    ''' and this flag can be combined with Or without overlap, e.g. LINEARMOVE Or INCREMENTAL =
    ''' &amp;H81.
    ''' </summary>
    Public INCREMENTAL As Byte = &H80
    Public RAPIDMOVE As Byte = 0
    Public LINEARMOVE As Byte = 1
    Public ARCCW As Byte = 2
    Public ARCCCW As Byte = 3
    Public SPINDLESPEED As Byte = 4
    Public CUSTOM As Byte = 5
    ''' <summary>
    ''' XI to FI are five distinct single bits (&amp;H40, &amp;H20, &amp;H10, &amp;H8, &amp;H4) that
    ''' do not overlap each other or INCREMENTAL; FI shares bit &amp;H4 with the move codes 4 and 5.
    ''' </summary>
    Public XI As Byte = &H40
    Public YI As Byte = &H20
    Public ZI As Byte = &H10
    Public RI As Byte = &H8
    Public FI As Byte = &H4

    '********** COLOR CODES ******************
    Public Enum vmlColors
        ''' <summary>
        ''' Each member is a slot in vmlFormColors, filled by InitializeApplicationColors and
        ''' returned by GetColorIndex.
        ''' </summary>
        i_vmlButton = 0
        i_vmlGroupBox = 1
        i_vmlComment = 2
        i_vmlBigBox = 3
        i_vmlWhite = 4
        i_vmlMenuHiLite = 5
        i_Technology_Defaults = 6
        i_Technology_User = 7
        i_Technology_UTechnoComputed = 8
        i_Technology_Missing = 9
        ''' <summary>
        ''' i_LastItem sizes vmlFormColors (upper bound i_LastItem - 1 = 9), so a new colour slot
        ''' must be inserted before it and also given a line in InitializeApplicationColors and
        ''' GetColorIndex.
        ''' </summary>
        i_LastItem = 10
    End Enum

    ''' <summary>
    ''' Animates collapsing or expanding a stack of group boxes: the first box changes height by 10
    ''' pixels per tick between 22 (collapsed) and 150 (expanded), and every later box moves by the
    ''' same 10 so the stack stays closed up below it.
    ''' </summary>
    Public Class RollupTimer
        Dim m_Boxes() As GroupBox
        Dim m_Expand As Boolean
        Dim m_boxHeight As Integer = 150
        Dim m_btnHeight As Integer = 22
        ''' <summary>
        ''' A System.Timers.Timer would normally raise Elapsed on a pool thread; StartTimer sets
        ''' SynchronizingObject so the handler runs on the thread that owns the first box.
        ''' </summary>
        Dim m_Timer As New System.Timers.Timer

        ''' <summary>
        ''' Boxes(0) is the box that grows or shrinks and Boxes(1) onward are the boxes moved below
        ''' it; the array needs at least one element because Boxes(0) becomes the timer's
        ''' synchronizing object.
        ''' </summary>
        Public Sub StartTimer(ByRef Boxes() As System.Windows.Forms.GroupBox, ByVal Expand As Boolean)
            ' Removing before adding keeps exactly one Elapsed handler when StartTimer is called
            ' again on the same instance; without it each call would add another handler and each
            ' tick would move the boxes once per handler.
            RemoveHandler m_Timer.Elapsed, AddressOf OnTimedEvent
            AddHandler m_Timer.Elapsed, AddressOf OnTimedEvent

            ' The array is copied, so the caller may reuse its own array afterwards; the GroupBox
            ' objects themselves are shared, not copied.
            ReDim m_Boxes(UBound(Boxes))
            Dim i As Integer

            For i = 0 To UBound(Boxes)
                m_Boxes(i) = Boxes(i)
            Next

            m_Expand = Expand

            ' Ticks are marshalled onto the UI thread of Boxes(0), which is what lets OnTimedEvent
            ' set Height and Top directly.
            m_Timer.SynchronizingObject = m_Boxes(0)
            m_Timer.Enabled = True
            m_Timer.Interval = 10
        End Sub

        ''' <summary>
        ''' Trace when expanding from 22: twelve ticks give 32, 42 ... 142 and move the lower boxes
        ''' 120 in all; on the next tick 142 + 10 = 152 &gt; 150, so the height is clamped to 150
        ''' and the timer stops without moving the others. Collapsing from 150 gives 140 ... 30 over
        ''' twelve ticks and then clamps to 22, again moving the others 120, so the stack returns to
        ''' its starting positions.
        ''' </summary>
        Private Sub OnTimedEvent(ByVal source As Object, ByVal e As EventArgs)
            Dim i As Integer, j As Integer

            If m_Expand Then
                ' The test looks ahead one step, so the height never goes past m_boxHeight; the
                ' last step is a clamp instead of a full 10.
                If (m_Boxes(0).Height + 10) > m_boxHeight Then
                    m_Boxes(0).Height = m_boxHeight
                    m_Timer.Enabled = False
                Else
                    m_Boxes(0).Height = m_Boxes(0).Height + 10
                    For i = 1 To UBound(m_Boxes)
                        m_Boxes(i).Top = m_Boxes(i).Top + 10
                    Next
                End If
            Else
                ' Mirror of the expand test: the height never drops below the collapsed button
                ' height m_btnHeight.
                If (m_Boxes(0).Height - 10) < m_btnHeight Then
                    m_Boxes(0).Height = m_btnHeight
                    m_Timer.Enabled = False
                Else
                    m_Boxes(0).Height = m_Boxes(0).Height - 10
                    For j = 1 To UBound(m_Boxes)
                        m_Boxes(j).Top = m_Boxes(j).Top - 10
                    Next
                End If
            End If

        End Sub

    End Class

    ''' <summary>
    ''' Wraps a raw window handle as an IWin32Window so it can be passed as the owner to Windows
    ''' Forms calls such as Form.ShowDialog(owner).
    ''' </summary>
    Public Class WindowWrapper_xxx

        Implements System.Windows.Forms.IWin32Window

        Private _hwnd As IntPtr

        Public Sub New(ByVal handle As IntPtr)
            _hwnd = handle
        End Sub


        Public ReadOnly Property Handle() As System.IntPtr _
                                          Implements System.Windows.Forms.IWin32Window.Handle
            Get
                Return _hwnd
            End Get
        End Property


    End Class

    Partial Public Class SelectElement

        ''' <summary>
        ''' The selection set created for one pick. SelectionSet_OnAbort sets it back to Nothing,
        ''' and that Nothing is the flag its early exit tests.
        ''' </summary>
        Private _SelectionSet As Esprit.SelectionSet
        Private _Doc As Esprit.Document

        ''' <summary>
        ''' Starts a pick in Document: a new selection set with the given prompt and digitize mask
        ''' becomes the active one, and its events come to the handlers below.
        ''' </summary>
        Public Sub New(ByVal Document As Esprit.Document, ByVal Prompt As String, ByVal Mask() As EspritConstants.espDigitizeType)
            ' The set's events and the document's change event are hooked before the set is made
            ' active on the last line, so a change event raised by that assignment reaches
            ' Document_OnActiveSelectionSetChanged.
            _Doc = Document
            ' A GUID name keeps this set apart from any other set in the document;
            ' SelectionSet_OnAbort later removes it by the same name.
            _SelectionSet = _Doc.SelectionSets.Add(Guid.NewGuid.ToString)
            _SelectionSet.DigitizeMask = Mask
            _SelectionSet.DigitizePrompt = Prompt
            AddHandler _SelectionSet.OnAdd, AddressOf SelectionSet_OnAdd
            AddHandler _SelectionSet.OnRemove, AddressOf SelectionSet_OnRemove
            AddHandler _SelectionSet.OnAbort, AddressOf SelectionSet_OnAbort
            AddHandler _Doc.OnActiveSelectionSetChanged, AddressOf Document_OnActiveSelectionSetChanged
            _Doc.ActiveSelectionSet = _SelectionSet
        End Sub

        ''' <summary>
        ''' Ends the pick: the handlers are detached, and the selection set is deactivated and
        ''' removed. Later calls do nothing.
        ''' </summary>
        Private Sub SelectionSet_OnAbort()
            ' Guards against a second run: SelectionSet_OnAdd may call this once per matching
            ' object in one batch, and the set can also raise OnAbort itself.
            If _SelectionSet Is Nothing Then Exit Sub
            RemoveHandler _Doc.OnActiveSelectionSetChanged, AddressOf Document_OnActiveSelectionSetChanged
            RemoveHandler _SelectionSet.OnAdd, AddressOf SelectionSet_OnAdd
            RemoveHandler _SelectionSet.OnRemove, AddressOf SelectionSet_OnRemove
            RemoveHandler _SelectionSet.OnAbort, AddressOf SelectionSet_OnAbort
            ' The active set is cleared only while it is still this pick's set, matched by name,
            ' so a selection set made active by other code in the meantime is left alone.
            If _Doc.ActiveSelectionSet IsNot Nothing AndAlso _Doc.ActiveSelectionSet.Name = _SelectionSet.Name Then
                _Doc.ActiveSelectionSet = Nothing
            End If
            ' The set is removed from the document after its handlers are detached, so no event
            ' from the removal comes back into this instance.
            _Doc.SelectionSets.Remove(_SelectionSet.Name)
            _SelectionSet = Nothing
        End Sub


        ''' <summary>
        ''' Names each added object with GetObjectName; the first circle, feature chain or point
        ''' ends the pick through SelectionSet_OnAbort. Other objects get "" and are passed over.
        ''' </summary>
        Private Sub SelectionSet_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object)

            MsgBox("Selection set on ADD")
            ' The loop keeps running after SelectionSet_OnAbort has ended the pick; later matches
            ' call it again, and it returns at once because _SelectionSet is then Nothing.
            For Each gObject As Object In Objects

                Dim sName As String = GetObjectName(gObject)

                If sName <> "" Then ' this is a workaround, undesired OnAdd must be blocked in ESPIRIT
                    MsgBox("Selection set on ADD with name " + sName)
                    SelectionSet_OnAbort()
                End If

            Next

        End Sub

        Private Sub SelectionSet_OnRemove(ByRef Objects As System.Array)

            MsgBox("Selection set on Remove")
            For Each gObject As Object In Objects

            Next

        End Sub

        Private Sub RemoveItemFromList(ByRef obj As Object)

            Dim sName As String = GetObjectName(obj)

        End Sub

        Private Sub Document_OnActiveSelectionSetChanged()
            MsgBox("Selection set on SelectionChange")
        End Sub

        ''' <summary>
        ''' Builds a label of the form "Type (Key)" for circles, feature chains and points, e.g. a
        ''' point with key 12 gives "Point (12)". Any other graphic object type, or an object that
        ''' is not a GraphicObject at all, gives "".
        ''' </summary>
        Private Function GetObjectName(ByVal obj As Object) As String

            Dim gObject As Esprit.GraphicObject = TryCast(obj, Esprit.GraphicObject)
            If Not gObject Is Nothing Then

                Select Case gObject.GraphicObjectType
                    Case EspritConstants.espGraphicObjectType.espCircle
                        Return "Circle (" + gObject.Key + ")"
                    Case EspritConstants.espGraphicObjectType.espFeatureChain
                        Return "FeatureChain (" + gObject.Key + ")"
                    Case EspritConstants.espGraphicObjectType.espPoint
                        Return "Point (" + gObject.Key + ")"
                End Select

            End If

            Return ""

        End Function

    End Class

    ''' <summary>
    ''' Color is a structure, so InitializeApplicationColors copies these values into vmlFormColors;
    ''' changing a field here after that call does not change the array, though GetColorIndex does
    ''' see the new value.
    ''' </summary>
    Public vmlButton As System.Drawing.Color = System.Drawing.Color.FromArgb(215, 228, 242)
    Public vmlGroupBox As System.Drawing.Color = System.Drawing.Color.FromArgb(240, 240, 240)
    Public vmlComment As System.Drawing.Color = System.Drawing.Color.FromArgb(159, 207, 255)
    Public vmlBigBox As System.Drawing.Color = System.Drawing.Color.FromArgb(235, 238, 243)
    Public vmlWhite As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 255)
    Public vmlMenuHiLite As System.Drawing.Color = System.Drawing.Color.FromArgb(196, 225, 255)
    Public vmlListHiLite As System.Drawing.Color = System.Drawing.Color.FromArgb(225, 220, 185)
    Public vmlTabStrip As System.Drawing.Color = System.Drawing.Color.FromArgb(208, 212, 221)
    Public vmlHover As System.Drawing.Color = System.Drawing.Color.FromArgb(194, 224, 255)
    Public vmlHoverBorder As System.Drawing.Color = System.Drawing.Color.FromArgb(51, 153, 255)

    ''' <summary>
    ''' Technology_Defaults has the same RGB as vmlComment, so the two compare equal; GetColorIndex
    ''' tests vmlComment first and therefore never returns i_Technology_Defaults.
    ''' </summary>
    Public Technology_Defaults As System.Drawing.Color = System.Drawing.Color.FromArgb(159, 207, 255)
    Public Technology_User As System.Drawing.Color = System.Drawing.Color.FromArgb(247, 247, 247)
    Public Technology_UTechnoComputed As System.Drawing.Color = System.Drawing.Color.FromArgb(199, 199, 141)
    Public Technology_Missing As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 0)

    ''' <summary>
    ''' Upper bound i_LastItem - 1 = 9 gives ten slots, one per enum member before i_LastItem; every
    ''' slot stays an empty Color until InitializeApplicationColors runs.
    ''' </summary>
    Public vmlFormColors() As System.Drawing.Color = New System.Drawing.Color(vmlColors.i_LastItem - 1) {}

    ''' <summary>
    ''' Must run before vmlFormColors is read. vmlListHiLite, vmlTabStrip, vmlHover and
    ''' vmlHoverBorder have no enum slot and are not copied.
    ''' </summary>
    Public Sub InitializeApplicationColors()

        vmlFormColors(vmlColors.i_vmlButton) = vmlButton
        vmlFormColors(vmlColors.i_vmlGroupBox) = vmlGroupBox
        vmlFormColors(vmlColors.i_vmlComment) = vmlComment
        vmlFormColors(vmlColors.i_vmlBigBox) = vmlBigBox
        vmlFormColors(vmlColors.i_vmlWhite) = vmlWhite
        vmlFormColors(vmlColors.i_vmlMenuHiLite) = vmlMenuHiLite
        vmlFormColors(vmlColors.i_Technology_Defaults) = Technology_Defaults
        vmlFormColors(vmlColors.i_Technology_User) = Technology_User
        vmlFormColors(vmlColors.i_Technology_UTechnoComputed) = Technology_UTechnoComputed
        vmlFormColors(vmlColors.i_Technology_Missing) = Technology_Missing

    End Sub

    ''' <summary>
    ''' Reverse lookup from a colour to its slot, tested in enum order; the first equal field wins.
    ''' Color equality also compares names, so a named colour such as Color.White does not equal
    ''' FromArgb(255, 255, 255) and falls through to the final branch.
    ''' </summary>
    Public Function GetColorIndex(ByVal color As System.Drawing.Color) As Integer

        If color = vmlButton Then
            GetColorIndex = vmlColors.i_vmlButton
        ElseIf color = vmlGroupBox Then
            GetColorIndex = vmlColors.i_vmlGroupBox
        ElseIf color = vmlComment Then
            GetColorIndex = vmlColors.i_vmlComment
        ElseIf color = vmlBigBox Then
            GetColorIndex = vmlColors.i_vmlBigBox
        ElseIf color = vmlWhite Then
            GetColorIndex = vmlColors.i_vmlWhite
        ElseIf color = vmlMenuHiLite Then
            GetColorIndex = vmlColors.i_vmlMenuHiLite
        ElseIf color = Technology_Defaults Then
            GetColorIndex = vmlColors.i_Technology_Defaults
        ElseIf color = Technology_User Then
            GetColorIndex = vmlColors.i_Technology_User
        ElseIf color = Technology_UTechnoComputed Then
            GetColorIndex = vmlColors.i_Technology_UTechnoComputed
        ElseIf color = Technology_Missing Then
            GetColorIndex = vmlColors.i_Technology_Missing
        Else
            ' Any colour not matched maps to i_Technology_Missing, so the result is always a valid
            ' index from 0 to 9.
            GetColorIndex = vmlColors.i_Technology_Missing

        End If

    End Function

    ''' <summary>
    ''' A return code of 0 is reported as "no toolpath generated"; any other code, negative
    ''' included, is handed to the native routine for its text.
    ''' </summary>
    Public Sub OutputErrorMessage(ByVal ReturnCode As Integer)
        If ReturnCode = 0 Then
            MsgBox("No Toolpath was generated", , " RenroRa")
        Else
            ' Upper bound 1024 gives 1025 characters; the native call may write at most that many.
            Dim msgText(1024) As Char
            getErrorMessageFromId(ReturnCode, msgText)
            MsgBox(msgText, , " RenroRa")
        End If

    End Sub

    ''' <summary>
    ''' Removes each object that is not Nothing from its document collection by name. The ByRef
    ''' parameters are not set to Nothing, so the caller still holds references to removed objects.
    ''' </summary>
    Public Sub cleanUp(ByRef myDocument As Esprit.Document, ByRef aLayer As Esprit.Layer, ByRef aPlane As Esprit.Plane, ByRef aSS As Esprit.SelectionSet)
        If Not (aLayer Is Nothing) Then
            myDocument.Layers.Remove(aLayer.Name)
        End If
        If Not (aPlane Is Nothing) Then
            myDocument.Planes.Remove(aPlane.Name)
        End If
        If Not (aSS Is Nothing) Then
            myDocument.SelectionSets.Remove(aSS.Name)
        End If

    End Sub

    ''' <summary>
    ''' GetOperationID supplies the key. When it is negative the routine leaves Info.Suppress and
    ''' Info.SuppressRebuildOnModify untouched, so they keep whatever values the structure already
    ''' held.
    ''' </summary>
    Public Sub SetOperationInfo(ByRef Operation As Esprit.Operation, ByRef Info As OperationInfo)

        Info.OperationID = GetOperationID(Operation)
        If Info.OperationID < 0 Then Exit Sub

        Info.Suppress = Operation.Suppress
        Info.SuppressRebuildOnModify = Operation.SuppressRebuildOnModify

    End Sub

    ''' <summary>
    ''' Restores the flags saved by SetOperationInfo; call it after changing the operation. A
    ''' negative ID (no snapshot was taken) or a missing operation makes it do nothing.
    ''' </summary>
    Public Sub ResetOperationInfo(ByRef Operation As Esprit.Operation, ByRef Info As OperationInfo)

        If Info.OperationID < 0 Or Operation Is Nothing Then Exit Sub
        Operation.Suppress = Info.Suppress
        Operation.SuppressRebuildOnModify = Info.SuppressRebuildOnModify

    End Sub

    ''' <summary>
    ''' Two snapshots count as equal when their IDs match; the saved flags are not compared.
    ''' </summary>
    Public Function EqualOperationInfo(ByRef Info0 As OperationInfo, ByRef Info1 As OperationInfo) As Boolean

        EqualOperationInfo = (Info0.OperationID = Info1.OperationID)
    End Function

    ''' <summary>
    ''' Linear search that returns the first index whose ID matches, e.g. IDs {4, 7, 7} searched for
    ''' 7 give 1. A Nothing array or no match gives -666, which callers test as "less than 0".
    ''' </summary>
    Public Function FindOperationInfoIndex(ByVal OperationID As Integer, ByRef AllInfo() As OperationInfo) As Integer

        Dim Index As Integer
        Dim i As Integer

        Index = -666
        If AllInfo Is Nothing Then
        Else
            For i = 0 To UBound(AllInfo)
                If OperationID = AllInfo(i).OperationID Then
                    Index = i
                    Exit For
                End If
            Next
        End If

        FindOperationInfoIndex = Index

    End Function

    ''' <summary>
    ''' A new ID is appended. An existing ID is overwritten in place only when Replace is True,
    ''' otherwise the stored entry is kept. Negative IDs are never stored by this routine.
    ''' </summary>
    Public Sub AddOperationInfo(ByRef Info As OperationInfo, ByRef AllInfo() As OperationInfo, Optional ByVal Replace As Boolean = False)

        Dim Index As Integer
        If Info.OperationID < 0 Then Exit Sub

        Index = FindOperationInfoIndex(Info.OperationID, AllInfo)
        If Index < 0 Then
            PushOperationInfo(Info, AllInfo)
        Else
            If Replace Then
                ' Index comes from FindOperationInfoIndex, so the entry is overwritten in its
                ' current slot and no other entry moves.
                InsertOperationInfo(Index, Info, AllInfo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Despite its name this overwrites the slot at index and never shifts entries. An index
    ''' outside 0 to Count-1, such as -666 from a failed search, or a Nothing array, leaves
    ''' everything unchanged.
    ''' </summary>
    Public Sub InsertOperationInfo(ByVal index As Integer, ByRef Info As OperationInfo, ByRef AllInfo() As OperationInfo)


        If AllInfo Is Nothing Then Exit Sub

        If index >= 0 And index < AllInfo.Count Then
            AllInfo(index).OperationID = Info.OperationID
            AllInfo(index).Suppress = Info.Suppress
            AllInfo(index).SuppressRebuildOnModify = Info.SuppressRebuildOnModify
        End If
    End Sub

    ''' <summary>
    ''' Grows the array by one slot and fills it, e.g. three entries (0 to 2) become four (0 to 3)
    ''' with Info at 3. A Nothing array becomes a one-element array.
    ''' </summary>
    Public Sub PushOperationInfo(ByRef Info As OperationInfo, ByRef AllInfo() As OperationInfo)

        If AllInfo Is Nothing Then
            ReDim AllInfo(0)
        Else
            ' ReDim Preserve to the old Count makes the new upper bound equal the old length,
            ' which adds exactly one slot.
            ReDim Preserve AllInfo(AllInfo.Count())
        End If

        ' The new slot is reset before Insert copies the three fields into it.
        AllInfo(UBound(AllInfo)) = Nothing
        InsertOperationInfo(UBound(AllInfo), Info, AllInfo)

    End Sub

    ''' <summary>
    ''' Updates an existing entry only: when the ID is absent the -666 index makes
    ''' InsertOperationInfo do nothing, so this never appends.
    ''' </summary>
    Public Sub AssignOperatonInfo(ByRef Info As OperationInfo, ByRef AllInfo() As OperationInfo)

        InsertOperationInfo(FindOperationInfoIndex(Info.OperationID, AllInfo), Info, AllInfo)

    End Sub

    ''' <summary>
    ''' Adds one slot at the end, e.g. a 2-element array (0 to 1) becomes 0 to 2. With DoPreserve
    ''' False the ReDim has no Preserve, so all old values are lost and the array holds Count+1
    ''' empty slots.
    ''' </summary>
    Public Sub IncreaseStack(ByRef StringArray() As String, Optional ByVal DoPreserve As Boolean = True)

        If StringArray Is Nothing Then
            ReDim StringArray(0)
        ElseIf DoPreserve Then
            ReDim Preserve StringArray(StringArray.Count())
        Else
            ' Without Preserve the array is reallocated with default values only.
            ReDim StringArray(StringArray.Count())
        End If

    End Sub

    Public Sub IncreaseStack(ByRef IntegerArray() As Integer, Optional ByVal DoPreserve As Boolean = True)

        If IntegerArray Is Nothing Then
            ReDim IntegerArray(0)
        ElseIf DoPreserve Then
            ReDim Preserve IntegerArray(IntegerArray.Count())
        Else
            ReDim IntegerArray(IntegerArray.Count())
        End If

    End Sub

    ''' <summary>
    ''' Removes the top entry. An array with one entry becomes Nothing rather than zero-length, so
    ''' across these stack routines an empty stack is always Nothing.
    ''' </summary>
    Public Sub DecreaseStack(ByRef StringArray() As String)

        If StringArray Is Nothing Then Exit Sub
        If StringArray.Count = 1 Then ' this only occurs with the first entry, operation ID
            StringArray = Nothing
        Else
            ' Shrinks the upper bound by one while keeping the other values.
            ReDim Preserve StringArray(UBound(StringArray) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Nothing is ignored so that a stack never holds Nothing; an empty string is pushed as a
    ''' value.
    ''' </summary>
    Public Sub PushStack(ByRef StringArray() As String, ByVal value As String)

        If value Is Nothing Then Exit Sub

        IncreaseStack(StringArray)
        StringArray(UBound(StringArray)) = value

    End Sub

    ''' <summary>
    ''' Takes text and stores CInt(value), which rounds to the nearest even number at .5 and throws
    ''' on text that is not numeric, e.g. "2.5" gives 2 and "3.5" gives 4.
    ''' </summary>
    Public Sub PushStack(ByRef IntegerArray() As Integer, ByVal value As String)

        If value Is Nothing Then Exit Sub

        IncreaseStack(IntegerArray)
        ' The value lands in the slot IncreaseStack just added, i.e. the new upper bound.
        IntegerArray(UBound(IntegerArray)) = CInt(value)

    End Sub

    ''' <summary>
    ''' Returns the top entry and removes it; an empty stack (Nothing) gives Nothing. Since
    ''' PushStack never stores Nothing, a Nothing result always means the stack was empty.
    ''' </summary>
    Public Function PopStack(ByRef StringArray() As String) As String
        If Not StringArray Is Nothing Then
            PopStack = StringArray(UBound(StringArray))
            DecreaseStack(StringArray)
        Else
            PopStack = Nothing
        End If
    End Function

    ''' <summary>
    ''' Same as PopStack but leaves the stack unchanged.
    ''' </summary>
    Public Function ReadStack(ByRef StringArray() As String) As String
        If Not StringArray Is Nothing Then
            ReadStack = StringArray(UBound(StringArray))
        Else
            ReadStack = Nothing
        End If

    End Function

    ''' <summary>
    ''' True for Enter or Tab. A Nothing argument also gives True, while the three key tests below
    ''' return False for Nothing.
    ''' </summary>
    Public Function ProcessKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If e Is Nothing Then
            ProcessKey = True
        Else
            ProcessKey = IsEnterKey(e) Or IsTabKey(e)
        End If

    End Function

    Public Function IsEnterKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        If e Is Nothing Then
            IsEnterKey = False
        Else
            ' KeyValue 13 is the Enter key code, the same value as EnterKey.
            IsEnterKey = Convert.ToInt32(e.KeyValue) = 13
        End If

    End Function

    Public Function IsTabKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        If e Is Nothing Then
            IsTabKey = False
        Else
            ' KeyValue 9 is the Tab key code, the same value as TabKey.
            IsTabKey = Convert.ToInt32(e.KeyValue) = 9
        End If


    End Function

    ''' <summary>
    ''' KeyValue 27 is the Escape key code; there is no field for it.
    ''' </summary>
    Public Function IsEscKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        If e Is Nothing Then
            IsEscKey = False
        Else
            IsEscKey = Convert.ToInt32(e.KeyValue) = 27
        End If

    End Function

    ''' <summary>
    ''' Text that is not numeric is returned unchanged. Numeric text is clamped by field name and
    ''' reformatted by Utilities_Form.FormatDouble. Limit stays 0 when TextLimit is Nothing or not
    ''' numeric.
    ''' </summary>
    Public Function RangeInput(ByVal Name As String, ByVal Text As String,
                               Optional ByVal TextLimit As String = Nothing) As String

        Dim Value As Double
        Dim Limit As Double

        If Not IsNumeric(Text) Then
            RangeInput = Text
            Exit Function
        End If

        If TextLimit IsNot Nothing Then
            If IsNumeric(TextLimit) Then
                Limit = Convert.ToDouble(TextLimit)
            End If
        End If

        Value = Convert.ToDouble(Text)

        Select Case Name
            Case "Smoothing_Radius"
                ' Clamped to 5 to 45: "60" gives 45, "2" gives 5, "20" stays 20.
                Value = Math.Max(5.0, Math.Min(Value, 45.0))
            Case "ccStepover", "ccStepoverPercent"
                ' Raised to at least 0.001 and then capped at Limit: with TextLimit "2", "3" gives
                ' 2 and "0" gives 0.001. This cap needs a numeric TextLimit, since Limit 0 turns
                ' every value into 0.
                Value = Math.Min(Limit, Math.Max(Value, 0.001))
            Case "ccMaterialRemovalRate"
                ' Only a lower bound of 0.001 applies; there is no upper cap.
                Value = Math.Max(Value, 0.001)
            ' Raised to at least Limit when TextLimit is given; when TextLimit is present but not
            ' numeric, Limit is 0 and only negative values change.
            Case "High_Feedrate_PM", "High_Feedrate_PT"
                If TextLimit IsNot Nothing Then
                    Value = Math.Max(Value, Limit)
                End If
        End Select
        ' Names not listed above are still reformatted, so the returned text may differ from the
        ' input even when nothing was clamped.
        RangeInput = Utilities_Form.FormatDouble(Value)

    End Function

    ''' <summary>
    ''' Maps a technology type number to a name, chosen first by axis (2 or 3) and then by type; any
    ''' other pair stays "Unknown". The same number 284 gives "TechMillRest" for axis 2 and
    ''' "Tech3XRest" for axis 3.
    ''' </summary>
    Public Function TechToString(ByVal type As EspritConstants.espTechnologyType,
                                 ByVal axis As Integer) As String

        ' For strings, don't need constants
        TechToString = "Unknown"

        Select Case axis
            Case 2
                Select Case type
                    Case 277 : TechToString = "TechMillPocket"
                    Case 301 : TechToString = "TechLatheMillPocket"
                    Case 284 : TechToString = "TechMillRest"
                    Case 303 : TechToString = "TechLatheMillRest"
                    Case 389 : TechToString = "TechMillWrapPocket"
                End Select
            Case 3
                Select Case type
                    Case 284 : TechToString = "Tech3XRest"
                    Case 219 : TechToString = "Tech3XRough"
                    Case 311 : TechToString = "TechLathe3XRough"
                End Select
        End Select

    End Function

    ''' <summary>
    ''' Reads the operation parameter "vml_lbxPreviousOperations_ID", a list framed by '#', e.g.
    ''' "#12#15#", and returns it as {12, 15} through ParseList and the Integer PushStack.
    ''' </summary>
    Public Function GetPreviousOperationsIDs(ByRef Operation As Esprit.Operation) As Integer()

        Dim IDstring As String
        Dim IDS() As String
        Dim Values() As Integer
        Dim i As Integer

        IDstring = GetOperationParameter(Operation, "vml_lbxPreviousOperations_ID")

        IDS = Nothing
        ' ParseList replaces IDS with the pieces between the framing marks.
        ParseList(IDstring, "#", IDS)

        ' Leaves the function without assigning it, so the caller gets Nothing.
        If IDS Is Nothing Then Exit Function

        Values = Nothing
        For i = 0 To UBound(IDS)
            PushStack(Values, IDS(i))
        Next

        GetPreviousOperationsIDs = Values
    End Function

    ''' <summary>
    ''' Expects text that starts and ends with the mark, e.g. "#A#B#" splits into {"", "A", "B", ""}
    ''' (4 pieces); Names gets upper bound 4 - 3 = 1 and receives pieces 1 to 2, giving {"A", "B"}.
    ''' Any earlier contents of Names are replaced.
    ''' </summary>
    Public Sub ParseList(ByVal text As String, ByVal mark As String, ByRef Names() As String)

        ' CChar keeps only the first character of mark, so a longer mark string splits on its
        ' first character alone.
        Dim names1 As String() = text.Split(CChar(mark))

        ReDim Names(names1.Count() - 3)

        ' The first one is an empty entry, with the mark found at position 0
        ' The last one is also an empty entry, with the mark at the end of the string

        For i As Integer = 1 To names1.Count() - 2
            Names(i - 1) = names1(i)
        Next

    End Sub

    ''' <summary>
    ''' Returns the index of the first element equal to text, or -666 when values is Nothing or
    ''' holds no match.
    ''' </summary>
    Public Function FindText(ByVal text As String, ByRef values() As String) As Integer

        Dim i As Integer = -666

        If values IsNot Nothing Then

            For indx As Integer = 0 To values.Count() - 1
                If text = values(indx) Then
                    i = indx
                    Exit For
                End If
            Next
        End If

        Return i

    End Function

    ''' <summary>
    ''' Scans the toolpath for aux code items and returns the largest code plus one, e.g. codes 3
    ''' and 7 give 8. With no aux code items the result is -666 + 1 = -665. The function has no
    ''' declared type, so it returns Object.
    ''' </summary>
    Public Function GetNewAuxCode(ByRef Op As Esprit.Operation)


        Dim AuxCode As Object
        Dim i As Integer
        Dim tpi As Esprit.ToolPathItem

        ' AuxCode is an Object, so the comparison and the + 1 below are done late-bound on
        ' whatever type tpi.AuxCode has.
        AuxCode = -666
        For i = 1 To Op.ToolPath.Count
            tpi = Op.ToolPath.ItemCopy(i)
            If tpi.Type = EspritConstants.espToolPathItemType.espAuxCode Then
                If tpi.AuxCode > AuxCode Then AuxCode = tpi.AuxCode
            End If
        Next
        GetNewAuxCode = AuxCode + 1

    End Function

#Region "ExamineToolPath"

    ''' <summary>
    ''' Writes a text dump of the operation's toolpath to FileName: a header with date, time and
    ''' operation type, then for each item its 1-based index, type name and, where RealElementData
    ''' allows, ElementData entries 0 to 14. Without a FileName the items are still read but nothing
    ''' is written.
    ''' </summary>
    Public Sub ExamineToolPath(ByRef Op As Esprit.Operation,
                               Optional ByVal FileName As String = Nothing)
        If Op Is Nothing Then Exit Sub

        Dim istr As Integer
        Dim OpType As EspritConstants.espTechnologyType
        Dim tpi As Esprit.ToolPathItem
        Dim i As Integer
        Dim j As Integer

        OpType = OperationType(Op)

        If FileName IsNot Nothing Then

            ' FreeFile returns an unused file number; if opening fails the number is closed and
            ' the routine returns without writing anything.
            istr = FreeFile()
            Try
                FileOpen(istr, FileName, OpenMode.Output)
            Catch e As Exception
                FileClose(istr)
                Exit Sub
            End Try

            PrintLine(istr, "  ")
            ' TAB(n) positions output at column n, so the stars, date and time start at columns 5,
            ' 30 and 50.
            PrintLine(istr, TAB(5), "********************  ", TAB(30), DateValue(Now()), TAB(50), TimeValue(Now()))
            PrintLine(istr, "  ")
            PrintLine(istr, "Operation Type ", TechnologyTypeToString(OpType))

        End If

        For i = 1 To Op.ToolPath.Count
            tpi = Op.ToolPath.ItemCopy(i)

            If FileName IsNot Nothing Then
                PrintLine(istr, TAB(5), Format(i), TAB(10), ToolPathItemTypeToString(tpi.Type))
                ' RealElementData decides whether the item's ElementData is worth printing.
                If RealElementData(tpi.ElementData) Then
                    For j = 0 To 14
                        ' An exception while printing one entry closes the file and ends the dump,
                        ' so the file holds everything written up to that entry.
                        Try
                            PrintLine(istr, TAB(7), j, "  ", tpi.ElementData(j))
                        Catch e As Exception
                            FileClose(istr)
                            Exit Sub
                        End Try

                    Next
                End If
                PrintLine(istr, " ")
            End If

        Next

        If FileName IsNot Nothing Then
            FileClose(istr)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Walks the toolpath backward to the last espToolPosition item and deletes the items between
    ''' it and the last espCollisionAvoidance item, keeping both and anything after that collision
    ''' avoidance. Returns the tool position's index, or 0 when there is none.
    ''' </summary>
    Public Function EmptyToolPath(ByRef Op As Esprit.Operation) As Integer

        Dim i As Integer
        Dim Last As Boolean
        Dim tpi As Esprit.ToolPathItem = Nothing

        Last = False

        EmptyToolPath = 0

        ' Going backward means each Remove only shifts items already visited, so the smaller
        ' indices still to be read stay valid.
        For i = Op.ToolPath.Count To 1 Step -1
            tpi = Op.ToolPath.ItemCopy(i)
            If tpi.Type = EspritConstants.espToolPathItemType.espToolPosition Then Exit For
            ' Removal is tested before Last is set, so the collision avoidance item that turns
            ' Last on is kept, while any earlier one met after it is removed.
            If Last Then Op.ToolPath.Remove(i, 1)
            ' Trace for [TP, A, B, CA, C] (1 to 5): C is kept, CA sets Last, B(3) and A(2) are
            ' removed, the loop stops at TP(1) and returns 1, leaving [TP, CA, C].
            If tpi.Type = EspritConstants.espToolPathItemType.espCollisionAvoidance Then Last = True
        Next

        ' After a full loop with no tool position, i ends at 0 (the For variable steps past 1), so
        ' 0 is returned.
        EmptyToolPath = i

    End Function

    ''' <summary>
    ''' Same walk and result as EmptyToolPath, but the items to delete are counted and removed in
    ''' one call. For [TP, A, B, CA, C] Count is 2 and Remove(2, 2) leaves [TP, CA, C].
    ''' </summary>
    Public Function EmptyToolPath_array(ByRef Op As Esprit.Operation) As Integer

        Dim i As Integer
        Dim Last As Boolean
        Dim tpi As Esprit.ToolPathItem = Nothing
        Dim Count As Integer

        Last = False
        Count = 0

        EmptyToolPath_array = 0

        For i = Op.ToolPath.Count To 1 Step -1
            tpi = Op.ToolPath.ItemCopy(i)
            If tpi.Type = EspritConstants.espToolPathItemType.espToolPosition Then Exit For
            ' Counts the same items EmptyToolPath would remove; they form one contiguous run that
            ' starts right after index i.
            If Last Then Count += 1
            If tpi.Type = EspritConstants.espToolPathItemType.espCollisionAvoidance Then Last = True
        Next

        EmptyToolPath_array = i
        ' With no tool position, i is 0 and the run starts at item 1.
        Op.ToolPath.Remove(i + 1, Count)

    End Function

    ''' <summary>
    ''' Replaces the body of Operation1's toolpath with a copy of Operation2's: items after
    ''' Operation2's first tool position, up to but not including its next collision avoidance item,
    ''' are inserted right after Operation1's last tool position.
    ''' </summary>
    Public Sub CopyToolpath(ByRef Operation1 As Esprit.Operation, ByRef Operation2 As Esprit.Operation)

        Dim i As Integer
        Dim tpi As Esprit.ToolPathItem
        Dim Index2 As Integer
        Dim Index1 As Integer

        ' EmptyToolPath both removes the old body and gives the tool position's index; inserting
        ' at the next index puts the copy in front of the kept collision avoidance item.
        Index1 = EmptyToolPath(Operation1) + 1
        Index2 = -666

        ' Index2 is the item just after Operation2's first tool position; -666 means Operation2
        ' has none.
        For i = 1 To Operation2.ToolPath.Count
            tpi = Operation2.ToolPath.ItemCopy(i)
            If tpi.Type = EspritConstants.espToolPathItemType.espToolPosition Then
                Index2 = i + 1
                Exit For
            End If
        Next

        ' When Operation2 has no tool position nothing is copied and Close is not called, though
        ' Operation1 has already been emptied.
        If Index2 < 0 Then Exit Sub

        For i = Index2 To Operation2.ToolPath.Count
            tpi = Operation2.ToolPath.ItemCopy(i)
            If tpi.Type = EspritConstants.espToolPathItemType.espCollisionAvoidance Then Exit For
            ' Trace: Operation1 [TP, CA, C] gives Index1 2; Operation2 [TP, X, Y, CA] gives Index2
            ' 2; X goes to 2 and Y to 3, leaving [TP, X, Y, CA, C].
            Operation1.ToolPath.Insert(Index1, tpi)
            Index1 = Index1 + 1
        Next

        Operation1.ToolPath.Close()

    End Sub

    Public Sub ExamineTechnology(ByRef Tech As EspritTechnology.Technology)
        Dim i As Integer
        Dim Item As EspritTechnology.Parameter

        For i = 1 To Tech.Count
            Item = Tech.Item(i)
        Next
    End Sub

    Public Sub ExamineOperations(ByRef aDocument As Esprit.Document)

        If aDocument Is Nothing Then Exit Sub
        Dim i As Integer
        For i = 1 To aDocument.Operations.Count
            Dim Op As Esprit.Operation = aDocument.Operations.Item(i)
            ExamineTechnology(Op.Technology)
            Dim NR As Boolean = Op.NeedsRebuild
            Dim NPR As Boolean = Op.NeedsPartialRebuild
            Dim rb As Boolean = Op.Rebuildable
            Dim sm As Boolean = Op.SuppressRebuildOnModify
            Dim su As Boolean = Op.Suppress
        Next

    End Sub

#Region "FeatureChains in Document"

    ''' <summary>
    ''' Packs a chain as "Name(Key)", e.g. name "Boss" and key 5 give "Boss(5)"; Nothing gives "".
    ''' UnPackFeatureName reverses this.
    ''' </summary>
    Public Function PackFeatureName(ByRef Feature As Esprit.FeatureChain) As String

        Dim Name As String
        Name = ""

        If Feature IsNot Nothing Then
            Name = Feature.Name & "(" & Feature.Key & ")"
        End If
        PackFeatureName = Name

    End Function

    ''' <summary>
    ''' Splits "Name(Key)" back into its parts; both outputs are set to "" first, so a Nothing input
    ''' returns two empty strings.
    ''' </summary>
    Public Sub UnPackFeatureName(ByVal PackedFeatureName As String, ByRef Name As String, ByRef Key As String)

        Dim iLeft As Integer
        Dim iRight As Integer
        Dim Trimmed As String

        Name = ""
        Key = ""
        If PackedFeatureName Is Nothing Then Exit Sub

        Trimmed = Trim(PackedFeatureName)
        ' The last "(" and last ")" are used, so a name with brackets of its own survives: "Slot
        ' (a)(5)" gives iLeft 9 and iRight 11, Name "Slot (a)" and Key "5".
        iLeft = InStrRev(PackedFeatureName, "(")
        iRight = InStrRev(PackedFeatureName, ")")
        ' Text with neither bracket is taken as a bare name with an empty key.
        If iLeft = 0 And iRight = 0 Then
            Name = Trimmed
            Exit Sub
        End If
        ' Positions come from the untrimmed text and the pieces are trimmed after cutting, so
        ' spaces around the name or key are dropped.
        Name = Trim(Left(PackedFeatureName, iLeft - 1))
        Key = Trim(Mid(PackedFeatureName, iLeft + 1, iRight - iLeft - 1))

    End Sub

    ''' <summary>
    ''' True when at least one grouped object is a feature chain or a feature set; the loop does not
    ''' stop at the first hit.
    ''' </summary>
    Public Function IsFeatureGrouped(ByRef aDocument As Esprit.Document) As Boolean

        Dim Grouped As Boolean
        Dim i As Integer

        Grouped = False
        For i = 1 To aDocument.Group.Count
            Dim gObject As Esprit.GraphicObject = aDocument.Group.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain _
            Or gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
                Grouped = True
            End If
        Next

        IsFeatureGrouped = Grouped

    End Function

    ''' <summary>
    ''' True at the first feature chain whose name equals FeatureName.
    ''' </summary>
    Public Function DoesFeatureExist(ByRef aDocument As Esprit.Document, ByVal FeatureName As String) As Boolean

        Dim Exists As Boolean
        Dim i As Integer

        Exists = False

        For i = 1 To aDocument.FeatureChains.Count
            If aDocument.FeatureChains.Item(i).Name = FeatureName Then
                Exists = True
                Exit For
            End If
        Next

        DoesFeatureExist = Exists

    End Function
    ''' <summary>
    ''' Counts the same grouped objects that IsFeatureGrouped tests for.
    ''' </summary>
    Public Function NumFeatureGrouped(ByRef aDocument As Esprit.Document) As Integer

        Dim Count As Integer
        Dim i As Integer

        Count = 0
        For i = 1 To aDocument.Group.Count
            Dim gObject As Esprit.GraphicObject = aDocument.Group.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain _
            Or gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
                Count = Count + 1
            End If
        Next

        NumFeatureGrouped = Count

    End Function

#End Region

#Region "Get Information from Document"

    ''' <summary>
    ''' Returns the diameter in document units, or -666 when MillToolParameters fails (no such tool,
    ''' or not one of its three mill tool types).
    ''' </summary>
    Public Function GetToolDiameter(ByRef Document As Esprit.Document,
                            ByRef ToolID As String) As Double

        Dim Diameter As Double
        Dim CornerRadius As Double
        Dim flutes As Integer
        Dim direction As EspritConstants.espSpindleDirection
        GetToolDiameter = -666.0#
        If MillToolParameters(Document, ToolID, Diameter, CornerRadius, flutes, direction) Then
            GetToolDiameter = Diameter
        End If

    End Function

    ''' <summary>
    ''' Returns the flute count, or -666 under the same failure cases as GetToolDiameter.
    ''' </summary>
    Public Function GetToolFlutes(ByRef Document As Esprit.Document,
                            ByRef ToolID As String) As Integer
        Dim Diameter As Double
        Dim CornerRadius As Double
        Dim flutes As Integer
        Dim direction As EspritConstants.espSpindleDirection
        GetToolFlutes = -666
        If MillToolParameters(Document, ToolID, Diameter, CornerRadius, flutes, direction) Then
            GetToolFlutes = flutes
        End If

    End Function
    ''' <summary>
    ''' Fills names with every ToolID in the order the Tools collection enumerates them; with no
    ''' tools names stays Nothing.
    ''' </summary>
    Public Sub GetTools(ByRef Document As Esprit.Document, ByRef names() As String)

        Dim tool As EspritTechnology.Tool
        Dim indx As Integer
        Dim tools As EspritTools.Tools = Document.Tools
        indx = 0
        names = Nothing
        For Each tool In tools
            ReDim Preserve names(indx)
            names(indx) = tool.ToolID
            indx += 1
        Next

    End Sub

    ''' <summary>
    ''' True when some tool in the document has exactly this ToolID.
    ''' </summary>
    Public Function DoesToolExist(ByRef Document As Esprit.Document, ByRef ToolID As String) As Boolean
        Dim tool As EspritTechnology.Tool

        Dim Exists As Boolean = False

        Dim tools As EspritTools.Tools = Document.Tools
        For Each tool In tools
            If ToolID = tool.ToolID Then
                Exists = True
                Exit For
            End If
        Next tool

        Return Exists
    End Function

    ''' <summary>
    ''' Shows the tool database picker and returns the chosen tool. A cancelled pick (no technology)
    ''' or an exception while adding it to the document gives Nothing.
    ''' </summary>
    Public Function ShowToolDialog(ByRef Document As Esprit.Document) As EspritTechnology.Tool
        Dim Result As EspritTechnology.Tool = Nothing
        ' Create instance of UIManager object
        Dim DBTooling As New ESPRIT.KBMManagerUI.UIManager

        ' Assign the tool chosen by user to a tech object
        Dim tech As EspritTechnology.Technology = DBTooling.GetDBTool
        ' Exit Function here returns Nothing, the default of the function result.
        If tech Is Nothing Then Exit Function

        Dim tool As EspritTechnology.Tool = tech
        ' A tool whose ID is already in the document is not added again, and the picked object,
        ' not the document's stored tool, is returned.
        If Not DoesToolExist(Document, tool.ToolID) Then
            Dim tools As EspritTools.Tools = Document.Tools
            Try
                tools.Add(tech)
            Catch ex As Exception
                Return Result
            End Try
        End If


        Result = tool

        Return Result
    End Function

    Public Sub PopulateToolBox(ByRef Document As Esprit.Document, ByRef ToolBox As System.Windows.Forms.ComboBox)

        Dim names() As String = Nothing

        GetTools(Document, names)

        ' With no tools the routine returns before Clear, so the combo box keeps whatever items it
        ' held.
        If names Is Nothing Then Exit Sub
        If names.Count() = 0 Then Exit Sub

        ToolBox.Items.Clear()
        Dim i As Integer

        For i = 0 To UBound(names)
            ToolBox.Items.Add(names(i))
        Next

    End Sub

    ''' <summary>
    ''' Lists heads as "Head- 1", "Head- 2" and so on; GetSpindleHeadTurretID matches a head by
    ''' building the same text, so the format must stay identical in both places.
    ''' </summary>
    Public Sub PopulateHeadBox(ByRef Document As Esprit.Document, ByRef HeadBox As System.Windows.Forms.ComboBox)
        Dim i As Integer
        HeadBox.Items.Clear()

        Dim Heads As Esprit.Heads = Document.LatheMachineSetup.Heads
        For i = 1 To Heads.Count
            HeadBox.Items.Add("Head- " & Format(i))
        Next

    End Sub

    ''' <summary>
    ''' Spindles are listed by name, and GetSpindleHeadTurretID matches them by that name.
    ''' </summary>
    Public Sub PopulateSpindleBox(ByRef Document As Esprit.Document, ByRef SpindleBox As System.Windows.Forms.ComboBox)

        Dim i As Integer
        SpindleBox.Items.Clear()

        Dim spindles As Esprit.Spindles = Document.LatheMachineSetup.Spindles
        For i = 1 To spindles.Count
            SpindleBox.Items.Add(spindles.Item(i).Name)
        Next

    End Sub

    ''' <summary>
    ''' Turns the combo box texts back into 1-based spindle and head positions, and reads the turret
    ''' ID from the tool. Each output starts at -666 and the result is False when any of them is
    ''' still negative.
    ''' </summary>
    Public Function GetSpindleHeadTurretID(ByRef Document As Esprit.Document,
                                ByRef ToolID As String, ByVal SpindleName As String,
                                ByVal HeadName As String, ByRef SpindleID As Integer,
                                ByRef HeadID As Integer, ByRef TurretID As Integer) As Boolean

        Dim sTurretID As String
        Dim Diameter As Double
        Dim CornerRadius As Double
        Dim flutes As Integer
        Dim direction As EspritConstants.espSpindleDirection
        Dim i As Integer
        GetSpindleHeadTurretID = True
        SpindleID = -666
        HeadID = -666
        TurretID = -666


        Dim spindles As Esprit.Spindles = Document.LatheMachineSetup.Spindles

        ' The first spindle whose name matches wins, e.g. names {"Main", "Sub"} and "Sub" give
        ' SpindleID 2.
        For i = 1 To spindles.Count
            If spindles.Item(i).Name = SpindleName Then
                SpindleID = i
                Exit For
            End If
        Next

        Dim Heads As Esprit.Heads = Document.LatheMachineSetup.Heads
        For i = 1 To Heads.Count
            ' Rebuilds the label PopulateHeadBox made for head i, e.g. "Head- 2" with three heads
            ' gives HeadID 2.
            If "Head- " & Format(i) = HeadName Then
                HeadID = i
                Exit For
            End If
        Next

        ' Preset to "-666" so that when MillToolParameters fails or meets an unhandled tool type,
        ' which leave the text alone, the conversion gives -666 and the function returns False.
        sTurretID = "-666"
        MillToolParameters(Document, ToolID, Diameter, CornerRadius, flutes, direction, sTurretID)
        ' Convert.ToInt32 parses the text that MillToolParameters formatted from the tool's
        ' TurretID.
        TurretID = Convert.ToInt32(sTurretID)

        If SpindleID < 0 Or HeadID < 0 Or TurretID < 0 Then GetSpindleHeadTurretID = False


    End Function

    ''' <summary>
    ''' Reads diameter and corner radius in document units, flute count, spindle direction and, when
    ''' sTurretID is not Nothing, the turret ID as text. Returns True only for the three tool types
    ''' handled below.
    ''' </summary>
    Public Function MillToolParameters(ByRef Document As Esprit.Document,
                            ByRef ToolID As String, ByRef Diameter As Double, ByRef CornerRadius As Double,
                            ByRef NumberOfFlutes As Integer, ByRef SpindleDirection As EspritConstants.espSpindleDirection,
                            Optional ByRef sTurretID As String = "-666") As Boolean
        Dim tool As EspritTechnology.Tool
        MillToolParameters = False
        ' A Nothing ToolID returns False before the document is touched.
        If ToolID Is Nothing Then Exit Function
        Dim tech As EspritTechnology.Technology
        Dim tools As EspritTools.Tools = Nothing
        ' Any error while reading Document.Tools leaves tools Nothing, and the next check turns
        ' that into False.
        On Error Resume Next
        tools = Document.Tools
        On Error GoTo 0
        If tools Is Nothing Then
            MillToolParameters = False
            Exit Function
        End If

        tech = Nothing
        ' Existence is checked first so that an unknown ID returns False instead of reaching
        ' tools.Item with a missing key.
        If Not DoesToolExist(Document, ToolID) Then Exit Function

        tech = tools.Item(ToolID)
        If tech Is Nothing Then Exit Function

        Dim ToolType As EspritConstants.espTechnologyType = tech.TechnologyType
        tool = tech
        ' The result is set to True before the type branches; each handled branch exits with it
        ' still True, and the line at the end sets it back to False for any other type.
        MillToolParameters = True

        ' Type 155 is read as an end mill, 163 as a bull nose and 264 as a ball mill, each through
        ' its own ConvertToolUnits overload, which sets the corner radius differently.
        If ToolType = 155 Then
            Dim EndMill As EspritTechnology.ToolMillEndMill

            EndMill = tool

            ConvertToolUnits(EndMill, Document.SystemUnit, Diameter, CornerRadius)
            SpindleDirection = EndMill.SpindleDirection
            NumberOfFlutes = EndMill.NumberOfFlutes
            ' Passing Nothing for sTurretID skips the turret read; leaving it out uses the default
            ' "-666".
            If sTurretID IsNot Nothing Then
                sTurretID = Format(EndMill.TurretID)
            End If
            Exit Function
        ElseIf ToolType = 163 Then
            Dim BullNose As EspritTechnology.ToolMillBullNose

            BullNose = tool

            ConvertToolUnits(BullNose, Document.SystemUnit, Diameter, CornerRadius)
            SpindleDirection = BullNose.SpindleDirection
            NumberOfFlutes = BullNose.NumberOfFlutes
            If sTurretID IsNot Nothing Then
                sTurretID = Format(BullNose.TurretID)
            End If
            Exit Function
        ElseIf ToolType = 264 Then
            Dim BallNose As EspritTechnology.ToolMillBallMill

            BallNose = tool

            ConvertToolUnits(BallNose, Document.SystemUnit, Diameter, CornerRadius)
            SpindleDirection = BallNose.SpindleDirection
            NumberOfFlutes = BallNose.NumberOfFlutes
            If sTurretID IsNot Nothing Then
                sTurretID = Format(BallNose.TurretID)
            End If
            Exit Function

        End If

        ' Reached only for tool types outside the three branches; the outputs are left unchanged.
        MillToolParameters = False
    End Function

    ''' <summary>
    ''' End mill: the diameter is converted to the document unit and the corner radius is set to 0.
    ''' </summary>
    Public Sub ConvertToolUnits(ByVal aTool As EspritTechnology.ToolMillEndMill,
                            ByVal Units As EspritConstants.espUnitType,
                            ByRef Diameter As Double, ByRef CornerRadius As Double)

        Diameter = aTool.ToolDiameter
        ' An inch tool in a document with another unit is multiplied by 25.4, and any other
        ' mismatch is divided by 25.4, e.g. a 0.5 in tool in a millimetre document gives 12.7.
        ' Only inch and one other unit are told apart.
        If aTool.ToolUnit <> Units Then
            'Convert your Esprit data from the tooling's native units(aTool.ToolUnit) to the application's system units(Document.SystemUnit)
            If aTool.ToolUnit = EspritConstants.espUnitType.espInch Then
                Diameter = Diameter * 25.4
            Else
                Diameter = Diameter / 25.4
            End If
        End If

        ' Set outside the unit test, so an end mill's radius is 0 whatever its units.
        CornerRadius = 0.0#
    End Sub

    ''' <summary>
    ''' Bull nose: diameter and corner radius are both scaled by the same factor, e.g. a 10 mm tool
    ''' with a 1 mm radius in an inch document gives about 0.3937 and 0.03937.
    ''' </summary>
    Public Sub ConvertToolUnits(ByVal aTool As EspritTechnology.ToolMillBullNose,
                            ByVal Units As EspritConstants.espUnitType,
                            ByRef Diameter As Double, ByRef CornerRadius As Double)

        Diameter = aTool.ToolDiameter
        CornerRadius = aTool.ToolRadius
        If aTool.ToolUnit <> Units Then
            'Convert your Esprit data from the tooling's native units(aTool.ToolUnit) to the application's system units(Document.SystemUnit)
            If aTool.ToolUnit = EspritConstants.espUnitType.espInch Then
                Diameter = Diameter * 25.4
                CornerRadius = CornerRadius * 25.4
            Else
                Diameter = Diameter / 25.4
                CornerRadius = CornerRadius / 25.4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ball mill: the radius is half the diameter, taken after conversion so it is already in
    ''' document units, e.g. 0.5 in in a millimetre document gives diameter 12.7 and radius 6.35.
    ''' </summary>
    Public Sub ConvertToolUnits(ByVal aTool As EspritTechnology.ToolMillBallMill,
                            ByVal Units As EspritConstants.espUnitType,
                            ByRef Diameter As Double, ByRef CornerRadius As Double)

        Diameter = aTool.ToolDiameter
        If aTool.ToolUnit <> Units Then
            'Convert your Esprit data from the tooling's native units(aTool.ToolUnit) to the application's system units(Document.SystemUnit)
            If aTool.ToolUnit = EspritConstants.espUnitType.espInch Then
                Diameter = Diameter * 25.4
            Else
                Diameter = Diameter / 25.4
            End If
        End If

        CornerRadius = Diameter / 2
    End Sub

    ''' <summary>
    ''' Starts an interactive pick through SelectElement and returns 0 without waiting; the pick
    ''' then runs through SelectElement's event handlers.
    ''' </summary>
    Public Function SelectZ(ByRef Document As Esprit.Document, ByVal Mask() As EspritConstants.espDigitizeType, ByVal Prompt As String) As Double

        Dim gObject As Esprit.GraphicObject
        Dim SE As Utilities_General.SelectElement

        SelectZ = 0

        MsgBox(" In selectZ...about to call SelectElement ")

        ' SelectElement's constructor makes its own selection set active, and the instance stays
        ' alive through the event handlers it registered.
        SE = New Utilities_General.SelectElement(Document, Prompt, Mask)

        MsgBox(" In selectZ...All DONE with SelectElement ")

        Exit Function


        Dim Masks(1) As EspritConstants.espGraphicObjectType
        Masks(0) = EspritConstants.espGraphicObjectType.espFeatureChain
        Masks(1) = EspritConstants.espGraphicObjectType.espPoint
        Document.Application.CommandProcessingState = False
        On Error Resume Next
        gObject = Document.GetAnyElement("Select Point or Feature", Masks)
        On Error GoTo 0
        If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espPoint Then
            Dim point As Esprit.Point = gObject
            SelectZ = point.Z
        ElseIf gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
            Dim Feature As Esprit.FeatureChain = gObject
            SelectZ = Feature.Depth
        End If
        Document.Application.CommandProcessingState = True
        Exit Function

        On Error Resume Next
        gObject = Document.GetAnyElement("Select Point or Vertex",
                                         EspritConstants.espGraphicObjectType.espPoint)
        On Error GoTo 0
        If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espPoint Then
            Dim point As Esprit.Point = gObject
            SelectZ = point.Z
        Else
        End If

    End Function

    ''' <summary>
    ''' Reads a height from a picked object: Depth for a feature chain, Z for a point, and Z of the
    ''' geometry of a solid vertex. True only in those cases; anything else returns False and leaves
    ''' Z unchanged.
    ''' </summary>
    Public Function GetObjectZ(ByVal obj As Object, ByRef Z As Double) As Boolean

        GetObjectZ = False
        Dim gObject As Esprit.GraphicObject = TryCast(obj, Esprit.GraphicObject)
        If Not gObject Is Nothing Then
            ' A GraphicObject of any other type exits here without trying the solid entity test
            ' below.
            Select Case gObject.GraphicObjectType
                Case EspritConstants.espGraphicObjectType.espFeatureChain
                    Dim Feature As Esprit.FeatureChain = gObject
                    Z = Feature.Depth
                    GetObjectZ = True
                    Exit Function
                Case EspritConstants.espGraphicObjectType.espPoint
                    Dim point As Esprit.Point = gObject
                    Z = point.Z
                    GetObjectZ = True
            End Select

            Exit Function
        End If

        ' Picks that are solid entities rather than graphic objects are handled here; only a
        ' vertex gives a value.
        Dim vertex As EspritSolids.SolidEntity = TryCast(obj, EspritSolids.SolidEntity)
        If Not vertex Is Nothing Then


            Select Case vertex.Type
                Case EspritSolids.SolidEntityType.espSolidVertex

                    Dim v As EspritSolids.SolidVertex = vertex
                    Dim pt As EspritGeometry.ComPoint = v.Geometry
                    Z = pt.Z
                    GetObjectZ = True
            End Select
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Interactive pick limited to points; returns Nothing when the pick fails or is cancelled.
    ''' </summary>
    Public Function SelectAPoint(ByRef Document As Esprit.Document) As Esprit.Point

        Dim gObject As Esprit.GraphicObject
        SelectAPoint = Nothing

        ' An error from GetAnyElement is swallowed, so gObject keeps its default Nothing and that
        ' is returned.
        On Error Resume Next
        gObject = Document.GetAnyElement("Select Point or Vertex",
                                         EspritConstants.espGraphicObjectType.espPoint)
        On Error GoTo 0

        SelectAPoint = gObject


    End Function

    ''' <summary>
    ''' Returns a new selection set named Name that holds every grouped object of type gType. The
    ''' caller owns the set and must remove it.
    ''' </summary>
    Public Function GetGeometryFromGroup(ByRef myDocument As Esprit.Document, ByVal gType As EspritConstants.espGraphicObjectType, ByVal Name As String) As Esprit.SelectionSet

        Dim ss As Esprit.SelectionSet
        Dim i As Integer
        Dim fc As Esprit.GraphicObject

        ss = AddSelectionSet(myDocument, Name)

        For i = 1 To myDocument.Group.Count
            fc = myDocument.Group.Item(i)
            If fc.GraphicObjectType = gType Then
                ss.Add(fc)
            End If
        Next i

        GetGeometryFromGroup = ss

    End Function


    ''' <summary>
    ''' Collects free-form features whose first part, check or stock element resolves to a graphic
    ''' object (directly, or as the solid owning a face), and records one WorkCoordinateIndex per
    ''' feature added. When the Group has none, it falls back to the feature of the first grouped 3X
    ''' rough operation, then lathe 3X rough, and returns that operation through AnOperation.
    ''' </summary>
    Public Function GetGeometryForOperation(ByRef myDocument As Esprit.Document,
                                              ByVal Name As String, ByRef AnOperation As Esprit.Operation,
                                                ByRef WC() As WorkCoordinateIndex,
                                                ByRef ParentFeatureSet As Esprit.FeatureSet) As Esprit.SelectionSet


        Dim ss As Esprit.SelectionSet
        Dim i As Integer
        Dim fs As Esprit.FeatureSet
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType
        Dim Feature As Esprit.IFeature
        Dim FeatureChain As Esprit.GraphicObject
        Dim FeatureObject As Esprit.GraphicObject

        ' The set is returned to the caller, which must remove it.
        ss = AddSelectionSet(myDocument, Name)
        ' WC is reset, so its entries describe only this call's selection set.
        WC = Nothing

        For i = 1 To myDocument.Group.Count
            ' Group items that getGraphicObject cannot turn into a graphic object are skipped.
            FeatureObject = getGraphicObject(myDocument.Group(i))
            If FeatureObject Is Nothing Then
                Continue For
            End If
            ' Only free-form features are examined; other grouped objects are ignored.
            If FeatureObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = FeatureObject
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                    Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                    Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then

                        ' The element's object may be a graphic object itself; otherwise
                        ' GetSolidOfFace maps it, treated as a face, to the solid that owns it.
                        FeatureChain = TryCast(fci.Item(Index).Object, Esprit.GraphicObject)
                        If FeatureChain Is Nothing Then
                            FeatureChain = GetSolidOfFace(fci.Item(Index).Object, myDocument)
                        End If
                        If Not FeatureChain Is Nothing Then
                            ' A feature already in the set by key gets no second WC entry, which
                            ' keeps WC and the set the same length.
                            If StoreUniqueGraphicObject(ss, FeatureObject) Then
                                If WC Is Nothing Then
                                    ' The first allocation is WC(1), two slots with slot 0 left
                                    ' empty, so WC(i) lines up with the 1-based ss.Item(i). The
                                    ' second feature then goes to WC(2) via ReDim Preserve WC(2).
                                    ReDim WC(1)
                                Else
                                    ReDim Preserve WC(WC.Count)
                                End If
                                ' The work coordinate comes from the free-form feature, while the
                                ' index belongs to the resolved object (solid or chain), not to
                                ' the feature.
                                WC(UBound(WC)).WorkCoodinate = fci.WorkCoordinate
                                WC(UBound(WC)).GraphicCollectionIndex = FeatureChain.GraphicsCollectionIndex
                            End If
                        End If
                        ' Only the first part, check or stock element of a feature is tried; if it
                        ' does not resolve, later elements of that feature are not tried.
                        Exit For ' don't need to traverse rest of FC

                    End If
                Next Index
            End If
        Next i

        ' Fallback when no grouped free-form feature qualified; ss is still empty here.
        If ss.Count <= 0 Then
            ' OperationType decides the match, and the first grouped operation of the given type
            ' wins.
            AnOperation = GetOperationFromGroup(myDocument, EspritConstants.espTechnologyType.Tech3XRough)
            If AnOperation Is Nothing Then
                AnOperation = GetOperationFromGroup(myDocument, EspritConstants.espTechnologyType.TechLathe3XRough)
            End If
            If AnOperation Is Nothing Then
                GetGeometryForOperation = ss
                Exit Function
            End If
            Feature = AnOperation.Feature
            ' The operation's feature is reached through its GraphicsCollection index.
            FeatureObject = myDocument.GraphicsCollection.Item(Feature.GraphicsCollectionIndex)
            ' A feature set is searched one level deep for free-form features, while a single
            ' free-form feature is handled in the branch below.
            If FeatureObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
                fs = FeatureObject
                For i = 1 To fs.Count
                    FeatureObject = fs.Item(i)
                    If FeatureObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                        fci = FeatureObject
                        For Index = 1 To fci.Count
                            e = fci.Item(Index).Type
                            If e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                             Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                            Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then

                                FeatureChain = TryCast(fci.Item(Index).Object, Esprit.GraphicObject)
                                If FeatureChain Is Nothing Then
                                    FeatureChain = GetSolidOfFace(fci.Item(Index).Object, myDocument)
                                End If
                                If Not FeatureChain Is Nothing Then
                                    ' Here features are added without the key check used for the
                                    ' Group, but each feature still gets one WC entry, so WC stays
                                    ' aligned with ss.
                                    ss.Add(FeatureObject)
                                    If WC Is Nothing Then
                                        ReDim WC(1)
                                    Else
                                        ReDim Preserve WC(WC.Count)
                                    End If
                                    WC(UBound(WC)).WorkCoodinate = fci.WorkCoordinate
                                    WC(UBound(WC)).GraphicCollectionIndex = FeatureChain.GraphicsCollectionIndex
                                End If
                                Exit For ' don't need to traverse rest of FC
                            End If
                        Next Index

                    End If
                Next
            ElseIf FeatureObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                ' Same per-element test for an operation whose feature is a single free-form
                ' feature.
                fci = FeatureObject
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                     Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                    Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then

                        FeatureChain = TryCast(fci.Item(Index).Object, Esprit.GraphicObject)
                        If FeatureChain Is Nothing Then
                            FeatureChain = GetSolidOfFace(fci.Item(Index).Object, myDocument)
                        End If
                        If Not FeatureChain Is Nothing Then
                            ss.Add(FeatureObject)
                            If WC Is Nothing Then
                                ReDim WC(1)
                            Else
                                ReDim Preserve WC(WC.Count)
                            End If
                            WC(UBound(WC)).WorkCoodinate = fci.WorkCoordinate
                            WC(UBound(WC)).GraphicCollectionIndex = FeatureChain.GraphicsCollectionIndex
                        End If
                        Exit For ' don't need to traverse rest of FC
                    End If
                Next Index

            End If
        End If


        GetGeometryForOperation = ss

    End Function

    ''' <summary>
    ''' Adds gObject unless an item with the same Key is already in SS, and returns True only when
    ''' it added it. A Nothing set returns False.
    ''' </summary>
    Public Function StoreUniqueGraphicObject(ByRef SS As Esprit.SelectionSet, ByRef gObject As Esprit.GraphicObject) As Boolean

        ' Stores the graphic object if its key value is not already in the selection set


        StoreUniqueGraphicObject = False

        If SS Is Nothing Then Exit Function

        ' An empty set cannot hold a duplicate, so the object is added without the scan.
        If SS.Count = 0 Then
            SS.Add(gObject)
            StoreUniqueGraphicObject = True
            Exit Function
        End If

        Dim i As Integer
        For i = 1 To SS.Count
            Dim graphicobject As Esprit.GraphicObject = TryCast(SS.Item(i), Esprit.GraphicObject)
            If graphicobject IsNot Nothing Then
                ' Items that are not GraphicObjects are skipped by the TryCast above and never
                ' count as duplicates.
                If graphicobject.Key = gObject.Key Then
                    Exit Function
                End If
            End If
        Next

        SS.Add(gObject)
        StoreUniqueGraphicObject = True

    End Function

    ''' <summary>
    ''' Sorts the solids referenced by SS's free-form features into part, check and stock sets, and
    ''' builds a WorkCoordinateIndex array for each. WC must follow the 1-based layout
    ''' GetGeometryForOperation builds, because WC(i) is read for SS.Item(i).
    ''' </summary>
    Public Sub SplitIntoPartCheckStock(ByRef SS As Esprit.SelectionSet, WC() As WorkCoordinateIndex,
                                              ByRef myDocument As Esprit.Document,
                                              ByRef ssPart As Esprit.SelectionSet, ByRef wcPart() As WorkCoordinateIndex,
                                               ByRef ssStock As Esprit.SelectionSet, ByRef wcStock() As WorkCoordinateIndex,
                                               ByRef ssCheck As Esprit.SelectionSet, ByRef wcCheck() As WorkCoordinateIndex)



        Dim i As Integer
        Dim fc As Esprit.GraphicObject
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType
        Dim fcei As EspritFeatures.ComFreeFormFeatureElement

        ' Output sets and arrays are cleared first, so results never mix with an earlier call.
        wcPart = Nothing
        wcStock = Nothing
        wcCheck = Nothing
        ssPart.RemoveAll()
        ssCheck.RemoveAll()
        ssStock.RemoveAll()

        For i = 1 To SS.Count
            fc = SS.Item(i)
            If fc.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = fc
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    fcei = fci.Item(Index)


                    fc = Nothing
                    ' If the element's object is a solid it is used directly; otherwise the solid
                    ' owning it as a face is used.
                    Dim solid As Esprit.Solid = IsSolidModel(fcei.Object)
                    If Not (solid Is Nothing) Then
                        fc = fcei.Object
                    Else
                        fc = GetSolidOfFace(fcei.Object, myDocument)

                    End If

                    ' Elements that neither are nor belong to a solid are skipped.
                    If fc Is Nothing Then Continue For

                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart Then

                        ' A solid used by several elements or features is stored once, and only
                        ' its first occurrence adds a work coordinate entry.
                        If StoreUniqueGraphicObject(ssPart, fc) Then
                            If wcPart Is Nothing Then
                                ReDim wcPart(0)
                            Else
                                ReDim Preserve wcPart(wcPart.Count)
                            End If
                            ' The output arrays start at index 0, unlike WC; SaveSTLtoFile reads
                            ' wcPart(0) as the first part's frame.
                            wcPart(UBound(wcPart)).WorkCoodinate = WC(i).WorkCoodinate
                            wcPart(UBound(wcPart)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                        End If
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck Then
                        If StoreUniqueGraphicObject(ssCheck, fc) Then
                            If wcCheck Is Nothing Then
                                ReDim wcCheck(0)
                            Else
                                ReDim Preserve wcCheck(wcCheck.Count)
                            End If
                            wcCheck(UBound(wcCheck)).WorkCoodinate = WC(i).WorkCoodinate
                            wcCheck(UBound(wcCheck)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                        End If
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                        If StoreUniqueGraphicObject(ssStock, fc) Then
                            If wcStock Is Nothing Then
                                ReDim wcStock(0)
                            Else
                                ReDim Preserve wcStock(wcStock.Count)
                            End If
                            wcStock(UBound(wcStock)).WorkCoodinate = WC(i).WorkCoodinate
                            wcStock(UBound(wcStock)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                        End If
                    End If
                Next Index

            End If
        Next i

    End Sub

    ''' <summary>
    ''' Collects the solid faces referenced by part, check or stock elements of the free-form
    ''' features in SS. Elements whose object is not a face, such as whole solids, are skipped, and
    ''' duplicates are kept. The result is Nothing when no face is found.
    ''' </summary>
    Public Function GetFacesForOperation(ByRef SS As Esprit.SelectionSet, ByRef myDocument As Esprit.Document) As EspritSolids.SolidFace()

        Dim face As EspritSolids.SolidFace
        Dim Faces() As EspritSolids.SolidFace

        Dim i As Integer
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType

        GetFacesForOperation = Nothing

        If SS Is Nothing Then Exit Function
        If SS.Count = 0 Then Exit Function

        Faces = Nothing
        For i = 1 To SS.Count
            ' Items that are not free-form features are skipped.
            fci = TryCast(SS.Item(i), Esprit.FreeFormFeature)
            If fci Is Nothing Then Continue For
            For Index = 1 To fci.Count
                e = fci.Item(Index).Type
                If e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                    ' TryCast gives Nothing for any object that is not a SolidFace, which filters
                    ' out everything else.
                    face = TryCast(fci.Item(Index).Object, EspritSolids.SolidFace)
                    If Not face Is Nothing Then
                        If Faces Is Nothing Then
                            ReDim Faces(0)
                        Else
                            ReDim Preserve Faces(Faces.Count)
                        End If
                        Faces(UBound(Faces)) = face
                    End If
                End If
            Next Index
        Next i

        GetFacesForOperation = Faces

    End Function

    ''' <summary>
    ''' Returns the edges found only once across all loops of the given faces, i.e. the outer
    ''' boundary of the face patch. Example: two four-sided faces sharing one edge give 8 entries;
    ''' the shared pair is dropped, leaving 6.
    ''' </summary>
    Public Function GetFaceEdges(ByRef Faces() As EspritSolids.SolidFace) As EspritSolids.SolidEdge()

        Dim i As Integer
        Dim j As Integer
        Dim LoopEdges As EspritSolids.SolidEdges
        Dim AllEdges() As EspritSolids.SolidEdge
        Dim Identity As Integer
        Dim k As Integer
        Dim NumDeleted As Integer
        Dim Index As Integer
        Dim Edges() As EspritSolids.SolidEdge = Nothing

        GetFaceEdges = Nothing

        If Faces Is Nothing Then Exit Function

        ' Collect all edges

        AllEdges = Nothing
        Dim SolidLoops As EspritSolids.SolidLoops
        Dim Loop_2 As Integer
        ' Every edge of every loop of every face is gathered, so an edge shared by two faces
        ' appears once per face.
        For i = 0 To UBound(Faces)
            SolidLoops = Faces(i).SolidLoops
            For Loop_2 = 1 To SolidLoops.Count
                LoopEdges = SolidLoops.Item(Loop_2).SolidEdges
                For j = 1 To LoopEdges.Count
                    If AllEdges Is Nothing Then
                        ReDim AllEdges(0)
                    Else
                        ReDim Preserve AllEdges(AllEdges.Count)
                    End If
                    AllEdges(UBound(AllEdges)) = LoopEdges.Item(j)
                Next j
            Next

        Next i

        ' Gothru all edges only once

        NumDeleted = 0
        Index = 0

        ' Identity is kept from element i while later copies are cleared, so an identity found two
        ' or more times is removed completely, not just in pairs.
        For i = 0 To UBound(AllEdges) - 1
            If AllEdges(i) Is Nothing Then Continue For
            Identity = AllEdges(i).Identity
            For k = i + 1 To UBound(AllEdges)
                If AllEdges(k) Is Nothing Then Continue For
                ' Both entries are set to Nothing instead of being removed, so indices stay put
                ' during the double loop.
                If Identity = AllEdges(k).Identity Then
                    AllEdges(i) = Nothing
                    AllEdges(k) = Nothing
                End If
            Next
        Next
        ' count all remaining edges
        k = 0
        ' Counting first lets the result array be allocated once at its final size.
        For i = 0 To UBound(AllEdges)
            If Not AllEdges(i) Is Nothing Then
                k = k + 1
            End If
        Next

        ' No unique edge leaves Edges as Nothing.
        If k > 0 Then
            ReDim Edges(k - 1)
            k = 0
            For i = 0 To UBound(AllEdges)
                If Not AllEdges(i) Is Nothing Then
                    Edges(k) = AllEdges(i)
                    k = k + 1
                End If
            Next
        End If

        GetFaceEdges = Edges

    End Function

    ''' <summary>
    ''' Takes fins 1, 3, 5 and so on from each edge, so an edge with two fins gives one. Returns
    ''' Nothing when Edges is Nothing.
    ''' </summary>
    Public Function GetEdgeFins(ByRef Edges() As EspritSolids.SolidEdge) As EspritSolids.SolidFin()

        Dim i As Integer
        Dim Fins As EspritSolids.SolidFins
        Dim AllFins() As EspritSolids.SolidFin
        Dim j As Integer

        GetEdgeFins = Nothing

        If Edges Is Nothing Then Exit Function

        ' Collect all fins from edges

        AllFins = Nothing
        For i = 0 To UBound(Edges)
            Fins = Edges(i).SolidFins
            ' Step 2 skips every second fin, e.g. an edge with 4 fins gives fins 1 and 3.
            For j = 1 To Fins.Count Step 2
                If AllFins Is Nothing Then
                    ReDim AllFins(0)
                Else
                    ReDim Preserve AllFins(AllFins.Count)
                End If
                AllFins(UBound(AllFins)) = Fins.Item(j)
            Next
        Next

        GetEdgeFins = AllFins

    End Function


    ''' <summary>
    ''' For each fin, tessellates its curve between its lower and upper interval with
    ''' FinTessellation, converts the result to document points, and builds a red feature chain of
    ''' straight segments under a GUID name. Returns the names of the chains made, or Nothing when
    ''' none were made.
    ''' </summary>
    Public Function CreateAdditionalBoundaryChains(ByRef Fins() As EspritSolids.SolidFin,
                                                        ByRef myDocument As Esprit.Document) As String()

        If Fins Is Nothing Then Exit Function
        If Fins.Count() = 0 Then Exit Function

        Dim IsDebuggingMode As Boolean = False
        Dim NewChain As Esprit.FeatureChain = Nothing
        Dim sIterator As Integer
        Dim FinData() As FinTessellation.FinPoint = Nothing
        Dim pts() As Esprit.Point = Nothing
        Dim NewSegment As Esprit.Segment
        Dim ChainNames() As String = Nothing
        Dim oldLayer As Esprit.Layer = Nothing
        Dim debugLayer As Esprit.Layer = Nothing

        For i As Integer = 0 To UBound(Fins)

            FinData = Nothing

            ' A failed tessellation on any fin returns Nothing at once, while the chains already
            ' built for earlier fins stay in the document.
            If Not FinTessellation.TessellateFin(myDocument,
                                                 Fins(i),
                                           Fins(i).LowerInterval,
                                           Fins(i).UpperInterval,
                                           Utilities_Math.vmlTolerance_Chord,
                                           0.05, 1, FinData) Then
                Exit Function
            End If

            ' ConvertFinPoints turns the tessellation data into document points; Nothing or a
            ' single point is skipped.
            pts = FinTessellation.ConvertFinPoints(myDocument, FinData)
            If pts Is Nothing Then Continue For
            ' At least two points are needed to form one segment.
            If pts.Count() < 2 Then Continue For

            ' The chain starts at the first point and receives segments in order, so n points give
            ' n - 1 segments, e.g. 5 points give 4.
            NewChain = myDocument.FeatureChains.Add(pts(0))
            NewChain.Name = Guid.NewGuid.ToString
            NewChain.Color = RGB(255, 0, 0)

            If ChainNames Is Nothing Then
                ReDim ChainNames(0)
            Else
                ReDim Preserve ChainNames(ChainNames.Count())
            End If
            ChainNames(UBound(ChainNames)) = NewChain.Name

            ' Each segment joins pts(k) to pts(k + 1) for k from 0 to n - 2.
            For sIterator = 0 To UBound(pts) - 1

                NewSegment = myDocument.Segments.Add(pts(sIterator), pts(sIterator + 1))
                NewSegment.Color = RGB(255, 0, 0)
                NewChain.Add(NewSegment)

                ' With IsDebuggingMode set to True a point is also added at each vertex, the last
                ' vertex included.
                If IsDebuggingMode Then
                    myDocument.Points.Add(pts(sIterator).X, pts(sIterator).Y, pts(sIterator).Z)
                    If sIterator = UBound(pts) - 1 Then
                        myDocument.Points.Add(pts(sIterator + 1).X, pts(sIterator + 1).Y, pts(sIterator + 1).Z)
                    End If
                End If

            Next

        Next

        Return ChainNames

    End Function

    ''' <summary>
    ''' Sorts SS's solids into part, check and stock sets with work coordinates, but uses only
    ''' elements whose object is itself a solid, with no face lookup and no duplicate check. WC must
    ''' follow the same 1-based layout as for the overload above.
    ''' </summary>
    Public Sub SplitIntoPartCheckStock_original(ByRef SS As Esprit.SelectionSet, WC() As WorkCoordinateIndex,
                                              ByRef ssPart As Esprit.SelectionSet, ByRef wcPart() As WorkCoordinateIndex,
                                               ByRef ssStock As Esprit.SelectionSet, ByRef wcStock() As WorkCoordinateIndex,
                                               ByRef ssCheck As Esprit.SelectionSet, ByRef wcCheck() As WorkCoordinateIndex)

        Dim i As Integer
        Dim fc As Esprit.GraphicObject
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType
        Dim fcei As EspritFeatures.ComFreeFormFeatureElement

        wcPart = Nothing
        wcStock = Nothing
        wcCheck = Nothing
        ssPart.RemoveAll()
        ssCheck.RemoveAll()
        ssStock.RemoveAll()

        For i = 1 To SS.Count
            fc = SS.Item(i)
            If fc.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = fc
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    fcei = fci.Item(Index)

                    Dim solid As Esprit.Solid = IsSolidModel(fcei.Object)
                    ' Elements whose object is not a solid are skipped.
                    If solid Is Nothing Then Continue For

                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart Then
                        fc = fcei.Object
                        ssPart.Add(fc)
                        If wcPart Is Nothing Then
                            ReDim wcPart(0)
                        Else
                            ReDim Preserve wcPart(wcPart.Count)
                        End If
                        wcPart(UBound(wcPart)).WorkCoodinate = WC(i).WorkCoodinate
                        wcPart(UBound(wcPart)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck Then
                        fc = fcei.Object
                        ssCheck.Add(fc)
                        If wcCheck Is Nothing Then
                            ReDim wcCheck(0)
                        Else
                            ReDim Preserve wcCheck(wcCheck.Count)
                        End If
                        wcCheck(UBound(wcCheck)).WorkCoodinate = WC(i).WorkCoodinate
                        wcCheck(UBound(wcCheck)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                        fc = fcei.Object
                        ssStock.Add(fc)
                        If wcStock Is Nothing Then
                            ReDim wcStock(0)
                        Else
                            ReDim Preserve wcStock(wcStock.Count)
                        End If
                        wcStock(UBound(wcStock)).WorkCoodinate = WC(i).WorkCoodinate
                        wcStock(UBound(wcStock)).GraphicCollectionIndex = WC(i).GraphicCollectionIndex
                    End If
                Next Index

            End If
        Next i

    End Sub

    ''' <summary>
    ''' Sorts SS's solids into part, check and stock sets without work coordinate arrays. PartPlane
    ''' returns the work coordinate of the first free-form feature that holds a part solid, or
    ''' Nothing when there is none.
    ''' </summary>
    Public Sub SplitIntoPartCheckStock(ByRef SS As Esprit.SelectionSet, ByRef PartPlane As Esprit.WorkCoordinate,
                                       ByRef ssPart As Esprit.SelectionSet, ByRef ssStock As Esprit.SelectionSet,
                                       ByRef ssCheck As Esprit.SelectionSet)

        Dim i As Integer
        Dim fc As Esprit.GraphicObject
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType
        Dim fcei As EspritFeatures.ComFreeFormFeatureElement

        PartPlane = Nothing
        ssPart.RemoveAll()
        ssCheck.RemoveAll()
        ssStock.RemoveAll()

        For i = 1 To SS.Count
            fc = SS.Item(i)
            If fc.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = fc
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    fcei = fci.Item(Index)

                    Dim solid As Esprit.Solid = IsSolidModel(fcei.Object)
                    If solid Is Nothing Then Continue For

                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart Then
                        ' Only the first part sets PartPlane, so later parts on other planes do
                        ' not change it.
                        If PartPlane Is Nothing Then
                            PartPlane = fci.WorkCoordinate
                        End If
                        fc = fcei.Object
                        ssPart.Add(fc)
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck Then
                        fc = fcei.Object
                        ssCheck.Add(fc)
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                        fc = fcei.Object
                        ssStock.Add(fc)
                    End If
                Next Index

            End If
        Next i

    End Sub

    ''' <summary>
    ''' Collects grouped free-form features that have part, check or stock elements, adding a
    ''' feature once per matching element. When none are found it falls back to the first grouped
    ''' mill pocket operation's feature set.
    ''' </summary>
    Public Function GetGeometryForOperation_original(ByRef myDocument As Esprit.Document,
                                              ByVal Name As String, ByRef AnOperation As Esprit.Operation) As Esprit.SelectionSet

        Dim ss As Esprit.SelectionSet
        Dim i As Integer
        Dim Index As Integer
        Dim gObject As Esprit.GraphicObject
        Dim fs As Esprit.FeatureSet
        Dim fci As Esprit.FreeFormFeature
        Dim e As EspritConstants.espFreeFormElementType
        Dim Feature As Esprit.IFeature

        ss = AddSelectionSet(myDocument, Name)

        For i = 1 To myDocument.Group.Count
            gObject = myDocument.Group.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = gObject
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                    Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                    Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                        ' There is no Exit For, so a feature with both a part and a stock element
                        ' is added twice.
                        ss.Add(gObject)
                    End If
                Next Index
            End If
        Next i

        If ss.Count = 0 Then
            ' The operation is returned through AnOperation even when its feature is not a feature
            ' set.
            AnOperation = GetOperationFromGroup(myDocument, EspritConstants.espTechnologyType.TechMillPocket)
            If AnOperation IsNot Nothing Then
                Feature = AnOperation.Feature
                gObject = myDocument.GraphicsCollection.Item(Feature.GraphicsCollectionIndex)
                If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
                    fs = gObject
                    For i = 1 To fs.Count
                        gObject = fs.Item(i)
                        If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                            fci = gObject
                            For Index = 1 To fci.Count
                                e = fci.Item(Index).Type
                                If e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck _
                                Or e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart _
                                Or e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                                    ss.Add(gObject)
                                End If
                            Next Index
                        End If
                    Next i
                End If
            End If
        End If

        GetGeometryForOperation_original = ss

    End Function

    ''' <summary>
    ''' Sorts element objects of the three kinds into part, check and stock sets without any solid
    ''' test, so faces and other objects go in as they are.
    ''' </summary>
    Public Sub SplitIntoPartCheckStock_original(ByRef SS As Esprit.SelectionSet, ByRef ssPart As Esprit.SelectionSet,
                                                ByRef ssStock As Esprit.SelectionSet, ByRef ssCheck As Esprit.SelectionSet)

        Dim i As Integer
        Dim fc As Esprit.GraphicObject
        Dim fci As Esprit.FreeFormFeature
        Dim Index As Integer
        Dim e As EspritConstants.espFreeFormElementType
        Dim fcei As EspritFeatures.ComFreeFormFeatureElement

        ssPart.RemoveAll()
        ssCheck.RemoveAll()
        ssStock.RemoveAll()

        For i = 1 To SS.Count
            fc = SS.Item(i)
            If fc.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
                fci = fc
                For Index = 1 To fci.Count
                    e = fci.Item(Index).Type
                    fcei = fci.Item(Index)
                    If e = EspritConstants.espFreeFormElementType.espFreeFormFinishPart Then
                        fc = fcei.Object
                        ssPart.Add(fc)
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormFinishCheck Then
                        fc = fcei.Object
                        ssCheck.Add(fc)
                    ElseIf e = EspritConstants.espFreeFormElementType.espFreeFormStock Then
                        fc = fcei.Object
                        ssStock.Add(fc)
                    End If
                Next Index
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Flattens a feature chain or a nested feature set into Chains. ParentFeatureSet is set to the
    ''' first set met that holds chains or sets, and firstFeatureType records the type of the first
    ''' object seen while it is still Undefined.
    ''' </summary>
    Public Sub GetFeatureChains(ByVal thing As Esprit.GraphicObject, ByRef Chains As Esprit.SelectionSet,
                                ByRef ParentFeatureSet As Esprit.FeatureSet,
                                ByRef firstFeatureType As EspritConstants.espGraphicObjectType)

        ' A chain passed in directly is always added, whatever its material removal.
        If thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
            Chains.Add(thing)
            If firstFeatureType = EspritConstants.espGraphicObjectType.Undefined Then
                firstFeatureType = EspritConstants.espGraphicObjectType.espFeatureChain
            End If
        ElseIf thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
            If firstFeatureType = EspritConstants.espGraphicObjectType.Undefined Then
                firstFeatureType = EspritConstants.espGraphicObjectType.espFeatureSet
            End If
            Dim Chain As Esprit.FeatureChain
            Dim FeatureSet As Esprit.FeatureSet = thing
            Dim i As Integer
            Dim gObject As Esprit.GraphicObject

            ' Example: a set {inside A, outside B, inside C} read into an empty Chains skips A,
            ' because the set is empty and A is inside, then adds B and C, because Chains is no
            ' longer empty.
            For i = 1 To FeatureSet.Count
                If FeatureSet.Item(i).GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                    ' Only the first set met is kept, so for nested sets ParentFeatureSet is the
                    ' outermost one, as long as the caller reset it to Nothing.
                    If ParentFeatureSet Is Nothing Then
                        ParentFeatureSet = FeatureSet
                    End If
                    Chain = FeatureSet.Item(i)
                    ' An inside chain is accepted only once Chains already holds something, so an
                    ' inside chain can never be the first entry.
                    If Chains.Count > 0 Or Not Chain.MaterialRemoval = EspritConstants.espMaterialRemoval.espMaterialRemovalInside Then
                        Chains.Add(Chain)
                    End If
                ElseIf FeatureSet.Item(i).GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureSet Then
                    If ParentFeatureSet Is Nothing Then
                        ParentFeatureSet = FeatureSet
                    End If
                    gObject = FeatureSet.Item(i)
                    ' Nested sets are read by recursion with the same outputs, so their chains are
                    ' appended in depth-first order.
                    GetFeatureChains(gObject, Chains, ParentFeatureSet, firstFeatureType)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Moves copies of the input feature chains onto a hidden layer and aligns each from its own
    ''' work plane to the first chain's plane, returning them in a new selection set. The caller
    ''' owns the returned set, NewLayer and aPlane (made here when passed as Nothing) and must
    ''' remove them; the temporary plane and set are removed here.
    ''' </summary>
    Public Function TransformFeatureChains(ByRef myDocument As Esprit.Document, ByRef inChains As Esprit.SelectionSet,
                                           ByRef NewLayer As Esprit.Layer, ByRef aPlane As Esprit.Plane,
                                           ByRef useCutSide As Boolean) As Esprit.SelectionSet

        Dim Chain As Esprit.FeatureChain
        Dim TempPlane As Esprit.Plane
        Dim First As Boolean
        Dim gObject As Esprit.GraphicObject
        Dim i As Integer, j As Integer
        Dim tempSS As Esprit.SelectionSet
        Dim Moved As Integer
        Dim CutSides() As EspritConstants.espOffsetSide
        Dim Total As Integer
        Dim NewChains As Esprit.SelectionSet = Nothing

        ' A Nothing input returns before anything is created.
        If inChains Is Nothing Then Return NewChains

        First = True
        ' TempPlane and tempSS are temporary and are removed before the normal return.
        TempPlane = myDocument.Planes.Add(Guid.NewGuid.ToString)
        tempSS = AddSelectionSet(myDocument, Guid.NewGuid.ToString)
        ' NewChains was just set to Nothing, so a new set is created on every call that reaches
        ' this line.
        If NewChains Is Nothing Then
            NewChains = myDocument.SelectionSets.Add(Guid.NewGuid.ToString)
        End If
        If NewLayer Is Nothing Then
            NewLayer = myDocument.Layers.Add(Guid.NewGuid.ToString)
        End If
        ' NewLayer is hidden, so the aligned chains do not show in the view.
        NewLayer.Visible = False
        If aPlane Is Nothing Then
            aPlane = myDocument.Planes.Add(Guid.NewGuid.ToString)
        End If

        Total = 0
        For i = 1 To inChains.Count
            gObject = inChains.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                Chain = gObject
                If First Then
                    ' The first chain's work plane is written into aPlane, overwriting any plane
                    ' the caller passed, and becomes the target of every alignment below.
                    ConvertESPToPlane(Chain.WorkCoordinate.Plane, aPlane)
                    aPlane.IsView = False
                    First = False
                End If
                ConvertESPToPlane(Chain.WorkCoordinate.Plane, TempPlane)
                ' Every chain must lie in a plane parallel to the first chain's. On the first one
                ' that does not, the temporary plane, both selection sets and NewLayer are removed
                ' and the function returns Nothing at once.
                If Not ParallelWorkPlane(aPlane, Chain) Then
                    myDocument.SelectionSets.Remove(NewChains.Name)
                    myDocument.SelectionSets.Remove(tempSS.Name)
                    myDocument.Planes.Remove(TempPlane.Name)
                    myDocument.Layers.Remove(NewLayer.Name)
                    Return Nothing
                End If
                ' Only feature chains enter tempSS; other objects in the input are ignored.
                tempSS.Add(gObject)
            End If
        Next

        ' Upper bound tempSS.Count lets CutSides be indexed 1 to Count like the set.
        ReDim CutSides(tempSS.Count)
        ' When useCutSide is True, the first chain's side is forced to left and the others to
        ' right just around the layer change, then the saved sides are written back to the objects
        ' in tempSS.
        If useCutSide Then
            For i = 1 To tempSS.Count
                gObject = tempSS.Item(i)
                If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                    Chain = gObject
                    CutSides(i) = Chain.CutSide
                    If i = 1 Then
                        Chain.CutSide = EspritConstants.espOffsetSide.espOffsetLeft
                    Else
                        Chain.CutSide = EspritConstants.espOffsetSide.espOffsetRight
                    End If
                End If
            Next
        End If

        ' Puts the chains on NewLayer; the loop below finds what it works on by that layer.
        tempSS.ChangeLayer(NewLayer, True)

        If useCutSide Then
            For i = 1 To tempSS.Count
                gObject = tempSS.Item(i)
                If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                    Chain = gObject
                    Chain.CutSide = CutSides(i)
                End If
            Next
        End If

        ' Total is the number of chains expected on NewLayer, which ends the scan below.
        Total = tempSS.Count
        Moved = 0
        ' Scans the whole collection backward and handles objects on NewLayer, stopping after
        ' Total of them; each such object is cast to a feature chain.
        For j = myDocument.GraphicsCollection.Count To 1 Step -1
            gObject = myDocument.GraphicsCollection.Item(j)
            If gObject.Layer.Name = NewLayer.Name Then
                Chain = gObject
                ' tempSS is reused as a one-object set, so AlignPlane moves one chain at a time
                ' from its own plane.
                tempSS.Clear()
                tempSS.Add(gObject)
                ConvertESPToPlane(Chain.WorkCoordinate.Plane, TempPlane)
                TempPlane.IsView = False
                ' espAlignPlaneMove moves the chain from the active plane setup onto aPlane.
                tempSS.AlignPlane(aPlane, EspritConstants.espAlignPlaneMode.espAlignPlaneMove)
                myDocument.Refresh()
                NewChains.Add(tempSS.Item(1))
                Moved = Moved + 1
                ' Stopping after Total objects keeps any older objects already on a reused
                ' NewLayer from being picked up.
                If Moved = Total Then Exit For
            End If
        Next

        ' Only the temporary set and plane go here; NewLayer and aPlane stay for the caller, e.g.
        ' for cleanUp.
        RemoveSelectionSet(myDocument, tempSS.Name)
        myDocument.Planes.Remove(TempPlane.Name)

        Return NewChains

    End Function

    ''' <summary>
    ''' Reads MinZ, MaxZ, Depth and the draft angle from the first chain collected from the Group;
    ''' all four stay 0 when nothing is found or the first entry is not a chain. ParentFeatureSet is
    ''' returned from GetFeatureChainsFromGroup.
    ''' </summary>
    Public Sub GetInfoFromGroupFeature(ByRef myDocument As Esprit.Document, ByRef Depth As Double, ByRef Draft As Double,
                                       ByRef MinZ As Double, ByRef MaxZ As Double, ByRef ParentFeatureSet As Esprit.FeatureSet)

        Depth = 0.0#
        Draft = 0.0#
        MinZ = 0.0#
        MaxZ = 0.0#

        Dim Chain As Esprit.FeatureChain
        Dim firstFeatureType As EspritConstants.espGraphicObjectType = EspritConstants.espGraphicObjectType.Undefined
        Dim gObject As Esprit.GraphicObject
        ' The set is created under a GUID name and removed on every path that follows.
        Dim Chains As Esprit.SelectionSet = GetFeatureChainsFromGroup(myDocument, Guid.NewGuid.ToString, ParentFeatureSet, firstFeatureType)

        If Chains Is Nothing Then Exit Sub
        If Chains.Count = 0 Then
            RemoveSelectionSet(myDocument, Chains.Name)
            Exit Sub
        End If

        ' Only the first collected chain is read; after GetFeatureChains' inside-chain rule it
        ' cannot be an inside chain taken from a set.
        gObject = Chains.Item(1)
        If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
            Chain = Chains.Item(1)
            MinZ = Chain.MinZ
            MaxZ = Chain.MaxZ
            Depth = Chain.Depth
            ' The draft is stored in radians on the chain and converted by RadianToAngle.
            Draft = RadianToAngle(Chain.DraftAngle)
        End If

        RemoveSelectionSet(myDocument, Chains.Name)

    End Sub

    ''' <summary>
    ''' Same readout as GetInfoFromGroupFeature, but from the operation's own feature, islands
    ''' included.
    ''' </summary>
    Public Sub GetInfoFromOperationFeature(ByRef Operation As Esprit.Operation, ByRef Depth As Double, ByRef Draft As Double,
                                           ByRef MinZ As Double, ByRef MaxZ As Double, ByRef ParentFeatureSet As Esprit.FeatureSet)

        Depth = 0.0#
        Draft = 0.0#
        MinZ = 0.0#
        MaxZ = 0.0#

        Dim firstFeatureType As EspritConstants.espGraphicObjectType
        Dim Chains As Esprit.SelectionSet = Operation.Document.SelectionSets.Add(Guid.NewGuid.ToString)
        firstFeatureType = EspritConstants.espGraphicObjectType.Undefined
        Dim Chain As Esprit.FeatureChain

        ' True keeps island chains, so the first chain read is the one GetFeatureChains put first.
        GetChainsFromOperation(Operation, True, Operation.Document, Chains, ParentFeatureSet, firstFeatureType)
        If Chains Is Nothing Then Exit Sub

        If Chains.Count > 0 Then
            Chain = Chains.Item(1)
            MinZ = Chain.MinZ
            MaxZ = Chain.MaxZ
            Depth = Chain.Depth
            Draft = RadianToAngle(Chain.DraftAngle)
        End If

        RemoveSelectionSet(Operation.Document, Chains.Name)

    End Sub

    ''' <summary>
    ''' Creates a selection set named ChainName holding every chain flattened from the Group; the
    ''' caller must remove it. firstFeatureType is not reset here, so callers pass it in as
    ''' Undefined.
    ''' </summary>
    Public Function GetFeatureChainsFromGroup(ByRef myDocument As Esprit.Document, ByVal ChainName As String,
                                              ByRef ParentFeatureSet As Esprit.FeatureSet,
                                              ByRef firstFeatureType As EspritConstants.espGraphicObjectType) As Esprit.SelectionSet

        ' Stores the document for the GetSTLModel routines, which read dummy_Document instead of
        ' taking a parameter.
        dummy_Document = myDocument
        Dim Chains As Esprit.SelectionSet = myDocument.SelectionSets.Add(ChainName)
        ParentFeatureSet = Nothing

        Dim i As Integer
        For i = 1 To myDocument.Group.Count
            GetFeatureChains(myDocument.Group.Item(i), Chains, ParentFeatureSet, firstFeatureType)
        Next

        GetFeatureChainsFromGroup = Chains

    End Function

    ''' <summary>
    ''' Returns the first grouped object whose OperationType equals OpType, or Nothing.
    ''' </summary>
    Public Function GetOperationFromGroup(ByRef myDocument As Esprit.Document, ByVal OpType As EspritConstants.espTechnologyType) As Esprit.Operation

        GetOperationFromGroup = Nothing
        If myDocument Is Nothing Then Exit Function

        Dim gObject As Esprit.GraphicObject
        Dim i As Integer
        For i = 1 To myDocument.Group.Count
            gObject = TryCast(myDocument.Group.Item(i), Esprit.GraphicObject)
            If gObject IsNot Nothing Then
                If OperationType(gObject) = OpType Then
                    GetOperationFromGroup = gObject
                    Exit For
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Has no Exit For, so it returns the last grouped operation, or Nothing when there is none.
    ''' </summary>
    Public Function GetOperationFromGroup(ByRef myDocument As Esprit.Document) As Esprit.Operation

        GetOperationFromGroup = Nothing
        If myDocument Is Nothing Then Exit Function

        Dim gObject As Esprit.GraphicObject
        Dim i As Integer
        For i = 1 To myDocument.Group.Count
            gObject = myDocument.Group.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperation Then
                GetOperationFromGroup = gObject
            End If
        Next

    End Function

    ''' <summary>
    ''' Flattens the operation's feature into Chains, which the caller creates. With IncludeIslands
    ''' False, chains named in the operation's island list are removed afterwards.
    ''' </summary>
    Public Sub GetChainsFromOperation(ByRef AnOperation As Esprit.Operation, ByVal IncludeIslands As Boolean,
                                      ByRef myDocument As Esprit.Document, ByRef Chains As Esprit.SelectionSet,
                                      ByRef ParentFeatureSet As Esprit.FeatureSet,
                                      ByRef firstFeatureType As EspritConstants.espGraphicObjectType)

        Dim gObject As Esprit.GraphicObject
        Dim Feature As Esprit.IFeature
        Dim Islands() As String = Nothing

        Feature = AnOperation.Feature
        ParentFeatureSet = Nothing
        ' The feature is reached through its GraphicsCollection index so GetFeatureChains receives
        ' a GraphicObject.
        gObject = myDocument.GraphicsCollection.Item(Feature.GraphicsCollectionIndex)
        GetFeatureChains(gObject, Chains, ParentFeatureSet, firstFeatureType)

        ' Islands are matched by chain name, as stored in the operation's island parameter.
        If Not IncludeIslands Then
            GetIslandsFromOperation(AnOperation, Islands)
            RemoveFeatures(Islands, Chains)
        End If

    End Sub

    ''' <summary>
    ''' Returns the 1-based index in Geometry of the chain with the largest Area, or -666 when there
    ''' is no chain. On ties the first stays, because the test is strictly greater.
    ''' </summary>
    Public Function FindLargestFeature(ByRef Geometry As Esprit.SelectionSet) As Integer

        Dim Chain As Esprit.FeatureChain

        FindLargestFeature = -666
        If Geometry Is Nothing Then Exit Function

        Dim gObject As Esprit.GraphicObject
        Dim i As Integer, Index As Integer
        Dim MaxArea As Double = -666.0#
        Index = -666
        Chain = Nothing

        For i = 1 To Geometry.Count
            gObject = Geometry.Item(i)
            If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espFeatureChain Then
                Chain = gObject
                If Chain.Area > MaxArea Then
                    MaxArea = Chain.Area
                    Index = i
                End If
            End If
        Next

        FindLargestFeature = Index

    End Function

    ''' <summary>
    ''' Makes the operation's feature set hold exactly the chains in Geometry, matched by name:
    ''' missing ones are added, then extra ones removed. Nothing happens when Geometry is empty or
    ''' the feature is not a feature set.
    ''' </summary>
    Public Sub UpdateOperationGeometry(ByRef myDocument As Esprit.Document, ByRef AnOperation As Esprit.Operation,
                                       ByRef Geometry As Esprit.SelectionSet)

        If Geometry Is Nothing Then Exit Sub
        If Geometry.Count = 0 Then Exit Sub

        Dim Chain As Esprit.FeatureChain
        Dim fs As Esprit.FeatureSet
        Dim Found As Boolean
        Dim gObject As Esprit.GraphicObject
        Dim Feature As Esprit.IFeature = AnOperation.Feature
        gObject = myDocument.GraphicsCollection.Item(Feature.GraphicsCollectionIndex)
        Dim i As Integer
        Dim NewChain As Esprit.FeatureChain

        ' Only a feature set can be edited this way; an operation on a single chain is left alone.
        If gObject.GraphicObjectType <> EspritConstants.espGraphicObjectType.espFeatureSet Then Exit Sub
        fs = gObject

        ' add the chains that are not yet in the feature set
        For Each NewChain In Geometry
            ' For Each over Geometry casts each item to a FeatureChain, so Geometry must hold only
            ' chains.
            Found = False
            For i = 1 To fs.Count
                Chain = fs.Item(i)
                If NewChain.Name = Chain.Name Then
                    Found = True
                    Exit For
                End If
            Next
            If Not Found Then
                fs.Add(NewChain)
            End If
        Next

        ' remove the chains that are no longer in the geometry
        For i = fs.Count To 1 Step -1
            Found = False
            Chain = fs.Item(i)
            For Each NewChain In Geometry
                If NewChain.Name = Chain.Name Then
                    Found = True
                    Exit For
                End If
            Next
            If Not Found Then
                fs.Remove(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' For each name, removes the first chain in Features with that name. Exit For stops the inner
    ''' loop right after Remove, so no index is used after the set shifts; a duplicate name in
    ''' Features loses only its first copy.
    ''' </summary>
    Public Sub RemoveFeatures(ByRef Names() As String, ByRef Features As Esprit.SelectionSet)

        If Names Is Nothing Then Exit Sub

        Dim Chain As Esprit.FeatureChain
        Dim i As Integer, j As Integer

        For i = 0 To Names.Count - 1
            For j = 1 To Features.Count
                Chain = Features.Item(j)
                If Names(i) = Chain.Name Then
                    Features.Remove(j)
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' The island list is the operation parameter "vml_lbxIslandFeatures_Key", read as a '#'-framed
    ''' list through ParseList; Islands is left unchanged when GetItemIndex gives an index of 0 or
    ''' less.
    ''' </summary>
    Public Sub GetIslandsFromOperation(ByRef AnOperation As Esprit.Operation, ByRef Islands() As String)

        Dim Index As Integer
        Dim Tech As EspritTechnology.Technology = AnOperation.Technology

        Index = GetItemIndex("vml_lbxIslandFeatures_Key", Tech)
        If Index > 0 Then
            ParseList(CStr(Tech.Item(Index).Value), "#", Islands)
        End If

    End Sub
#End Region

#Region "Group and Ungroup Graphics Collection"

    ''' <summary>
    ''' Returns the 1-based GraphicsCollection positions of all grouped objects of a defined type,
    ''' so ReGroupCollection can restore the grouping after UnGroupCollection. Positions, not
    ''' references, are stored.
    ''' </summary>
    Public Function FindGroupCollection(ByRef myDocument As Esprit.Document) As Integer()

        Dim Collection() As Integer = Nothing

        Dim i As Integer
        Dim xObject As Esprit.GraphicObject

        FindGroupCollection = Nothing

        For i = 1 To myDocument.GraphicsCollection.Count
            xObject = myDocument.GraphicsCollection.Item(i)
            ' Objects of Undefined type are skipped here and in UnGroupCollection.
            If xObject.GraphicObjectType <> EspritConstants.espGraphicObjectType.Undefined Then
                If xObject.Grouped Then
                    ' we are looking only for graphic objects in a group
                    If Collection Is Nothing Then
                        ReDim Collection(0)
                    Else
                        ReDim Preserve Collection(Collection.Count)
                    End If
                    ' Count - 1 is the slot just added, the same as UBound.
                    Collection(Collection.Count - 1) = i
                End If
            End If
        Next

        FindGroupCollection = Collection

    End Function
    ''' <summary>
    ''' Clears the Grouped flag on every object of a defined type.
    ''' </summary>
    Public Sub UnGroupCollection(ByRef myDocument As Esprit.Document)

        Dim xObject As Esprit.GraphicObject

        For Each xObject In myDocument.GraphicsCollection
            If xObject.GraphicObjectType <> EspritConstants.espGraphicObjectType.Undefined Then
                xObject.Grouped = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Ungroups everything, then sets Grouped to Value on each saved position. A Nothing Index
    ''' returns before ungrouping, so the current grouping is kept.
    ''' </summary>
    Public Sub ReGroupCollection(ByRef myDocument As Esprit.Document, ByRef Index() As Integer, Optional ByVal Value As Boolean = True)

        If Index Is Nothing Then Exit Sub

        UnGroupCollection(myDocument)

        Dim i As Integer
        Dim gObject As Esprit.GraphicObject

        For i = 0 To Index.Count - 1
            gObject = myDocument.GraphicsCollection(Index(i))
            gObject.Grouped = Value
        Next

    End Sub

    ''' <summary>
    ''' Snapshots the Group's objects of defined type as references; Nothing for a Nothing document
    ''' or an empty group. ReGroupItems puts them back.
    ''' </summary>
    Public Function GetGroupItems(ByRef myDocument As Esprit.Document) As Esprit.GraphicObject()

        Dim xObject As Esprit.GraphicObject

        If myDocument Is Nothing Then Exit Function

        Dim Grp() As Esprit.GraphicObject = Nothing

        For i As Integer = 1 To myDocument.Group.Count
            xObject = myDocument.Group.Item(i)
            If xObject.GraphicObjectType <> EspritConstants.espGraphicObjectType.Undefined Then
                If Grp Is Nothing Then
                    ReDim Grp(0)
                Else
                    ReDim Preserve Grp(Grp.Count)
                End If

                Grp(UBound(Grp)) = xObject
            End If
        Next

        GetGroupItems = Grp

    End Function

    ''' <summary>
    ''' Clears the Group and adds the saved objects back in order. A Nothing snapshot leaves the
    ''' Group as it is.
    ''' </summary>
    Public Sub ReGroupItems(ByRef myDocument As Esprit.Document, ByRef Stuff() As Esprit.GraphicObject)

        If Stuff Is Nothing Then Exit Sub

        myDocument.Group.Clear()

        For i As Integer = 0 To UBound(Stuff)
            myDocument.Group.Add(Stuff(i))
        Next

    End Sub

#End Region

#Region "Smash Routines"

    ''' <summary>
    ''' Sorts SS into part, check and stock solids, then writes each group to STL files in the
    ''' application's temp folder, all aligned to the first part's work coordinate. False, with
    ''' every file list Nothing, when SS is Nothing or has no part solid; otherwise True, whatever
    ''' the inner calls return.
    ''' </summary>
    Public Function SaveSTLtoFile(ByRef myDocument As Esprit.Document, ByRef SS As Esprit.SelectionSet, WC() As WorkCoordinateIndex, ByVal Tolerance As Double, ByRef partFile() As String, ByRef wcPart() As WorkCoordinateIndex,
                                        ByRef stockFile() As String, ByRef wcStock() As WorkCoordinateIndex,
                                        ByRef checkFile() As String, ByRef wcCheck() As WorkCoordinateIndex) As Boolean

        SaveSTLtoFile = True

        If SS Is Nothing Then
            SaveSTLtoFile = False
            partFile = Nothing
            stockFile = Nothing
            checkFile = Nothing
            Exit Function
        End If

        ' Three temporary sets under GUID names, removed at the end on both branches.
        Dim ssPart As Esprit.SelectionSet = AddSelectionSet(myDocument, Guid.NewGuid.ToString)
        Dim ssCheck As Esprit.SelectionSet = AddSelectionSet(myDocument, Guid.NewGuid.ToString)
        Dim ssStock As Esprit.SelectionSet = AddSelectionSet(myDocument, Guid.NewGuid.ToString)

        wcPart = Nothing : wcCheck = Nothing : wcStock = Nothing
        ' WC must follow GetGeometryForOperation's 1-based layout for this call.
        SplitIntoPartCheckStock(SS, WC, myDocument, ssPart, wcPart, ssStock, wcStock, ssCheck, wcCheck)

        ' Without a part solid there is no frame to align to, so nothing is written.
        If ssPart.Count = 0 Then
            SaveSTLtoFile = False
            partFile = Nothing : stockFile = Nothing : checkFile = Nothing
        Else
            ' Each call gets its own GUID prefix, so files from the three groups cannot collide;
            ' names take the form prefix0.stl, prefix1.stl and so on.
            SmashSTLtoFile_useSimulate(myDocument, ssPart, wcPart(0), Tolerance, partFile, myDocument.Application.TempDir & Guid.NewGuid.ToString)
            ' Stock and check solids are aligned with the part's frame wcPart(0), so all three
            ' file sets share one coordinate system.
            SmashSTLtoFile_useSimulate(myDocument, ssStock, wcPart(0), Tolerance, stockFile, myDocument.Application.TempDir & Guid.NewGuid.ToString)
            SmashSTLtoFile_useSimulate(myDocument, ssCheck, wcPart(0), Tolerance, checkFile, myDocument.Application.TempDir & Guid.NewGuid.ToString)
        End If

        RemoveSelectionSet(myDocument, ssPart.Name)
        RemoveSelectionSet(myDocument, ssStock.Name)
        RemoveSelectionSet(myDocument, ssCheck.Name)


    End Function

    ''' <summary>
    ''' Writes each solid in SS to its own STL file through the simulation. The Group and grouping
    ''' are saved, the solids are moved to a hidden layer, every operation's rebuild flags are
    ''' frozen, and each solid is aligned to WC's plane, saved, then deleted; afterwards flags,
    ''' layer, grouping and Group are restored and the temporary objects removed.
    ''' </summary>
    Public Function SmashSTLtoFile_useSimulate(ByRef myDocument As Esprit.Document, ByRef SS As Esprit.SelectionSet, ByRef WC As WorkCoordinateIndex, ByVal Tolerance As Double, ByRef Files() As String,
                                     ByVal FilePrefix As String) As Boolean

        ' Saves every solid of the selection set as an stl file
        ' through the simulation

        Dim i As Integer
        Dim SavedLayer As Esprit.Layer
        Dim PartLayer As Esprit.Layer
        Dim newSS As Esprit.SelectionSet
        Dim newSS1 As Esprit.SelectionSet
        Dim xObject As Esprit.GraphicObject
        Dim Index() As Integer
        Dim Operation As Esprit.Operation
        Dim GroupItems() As Esprit.GraphicObject
        Dim s As Esprit.Solid
        Dim FileName As String
        Dim SolidName As String
        Dim myVLS As Esprit.Plane
        Dim myOCS As Esprit.Plane
        Dim Changed() As Boolean
        Dim PartNeedsRebuild() As Boolean, PartNeedsPartialRebuild() As Boolean
        Dim PartRebuildable() As Boolean
        Dim ExtensionPhase As String
        Dim ssim As Esprit.SimulationSolid
        Dim Count As Integer

        ' Files starts as Nothing, so an empty SS returns True with no files.
        Files = Nothing

        SmashSTLtoFile_useSimulate = True

        If SS Is Nothing Then Exit Function
        If SS.Count = 0 Then Exit Function

        ' Ungroup every solid

        GroupItems = GetGroupItems(myDocument)
        ' The Group is cleared only after GetGroupItems has saved it; ReGroupItems restores it at
        ' the end.
        myDocument.Group.Clear()
        If Not myDocument.ActiveSelectionSet Is Nothing Then
            myDocument.ActiveSelectionSet = Nothing
        End If

        ExtensionPhase = ".stl"

        ' PartLayer holds the solids being exported and is removed at the end with everything
        ' still on it.
        PartLayer = AddLayer(myDocument, Guid.NewGuid.ToString)
        newSS = AddSelectionSet(myDocument, Guid.NewGuid.ToString)
        newSS1 = AddSelectionSet(myDocument, Guid.NewGuid.ToString)

        SavedLayer = myDocument.ActiveLayer
        ' Grouped positions are saved before the solids are moved, for ReGroupCollection at the
        ' end.
        Index = FindGroupCollection(myDocument)

        myDocument.ActiveLayer = PartLayer
        For i = 1 To SS.Count
            newSS1.Add(SS.Item(i))
        Next
        ' Only the solids on PartLayer after this call are exported by the loop below.
        newSS1.ChangeLayer(PartLayer, True)
        PartLayer.Visible = False

        myVLS = myDocument.ActivePlane
        myOCS = myDocument.Planes.Add(Guid.NewGuid.ToString)
        Count = myDocument.GraphicsCollection.Count

        ' Arrays of size Count + 1 let operation i (1-based) use slot i directly.
        ReDim Changed(myDocument.Operations.Count)
        ReDim PartNeedsRebuild(myDocument.Operations.Count)
        ReDim PartNeedsPartialRebuild(myDocument.Operations.Count)
        ReDim PartRebuildable(myDocument.Operations.Count)

        ' make sure that the original parts don't change since they aren't really modifiable
        ' most of the time.
        For i = 1 To myDocument.Operations.Count
            ' SuppressRebuildOnModify is set first in this loop and restored last in the one after
            ' export, so it is on during every other flag write.
            Operation = myDocument.Operations.Item(i)
            Changed(i) = Operation.SuppressRebuildOnModify
            PartNeedsPartialRebuild(i) = Operation.NeedsPartialRebuild
            PartNeedsRebuild(i) = Operation.NeedsRebuild
            PartRebuildable(i) = Operation.Rebuildable
            Operation.SuppressRebuildOnModify = True
            Operation.Rebuildable = False
            Operation.NeedsPartialRebuild = False
            Operation.NeedsRebuild = False
        Next

        ' Everything is ungrouped before export; the saved positions put the grouping back
        ' afterwards.
        UnGroupCollection(myDocument)

        Dim GOCount As Integer
        Dim TempLayer As Esprit.Layer
        Dim GroupItem As Integer
        GOCount = myDocument.GraphicsCollection.Count

        ' TempLayer is created hidden and removed at the end.
        TempLayer = AddLayer(myDocument, Guid.NewGuid.ToString)
        TempLayer.Visible = False

        ' The target frame is WC's work plane, shared by every solid in this call.
        ConvertESPToPlane(WC.WorkCoodinate.Plane, myOCS)
        myOCS.IsView = False

        GroupItem = 0
        ' The scan runs backward from a count taken before the loop, because each exported solid
        ' is removed at its index and that only shifts items already visited.
        For i = GOCount To 1 Step -1
            xObject = myDocument.GraphicsCollection.Item(i)
            If xObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidModel Then
                If xObject.Layer.Name = PartLayer.Name Then
                    newSS.Clear()
                    newSS.Add(xObject)
                    xObject.Grouped = False
                    ' The solid is moved onto myOCS before being handed to the simulation, so the
                    ' file is written in that frame.
                    newSS.AlignPlane(myOCS, EspritConstants.espAlignPlaneMode.espAlignPlaneMove)
                    myDocument.Refresh()

                    s = CType(xObject, Esprit.Solid)

                    ' check tolerance
                    SolidName = Guid.NewGuid.ToString
                    ' Each solid gets a simulation entry under a GUID name, which
                    ' RemoveSimulationSolid later removes.
                    ssim = myDocument.Simulation.AddSolidModel(SolidName, EspritConstants.espSimSolidType.esp3DSolidModel, s)
                    ' The tolerance has a floor of 0.00005. Tolerance is ByVal, so the raised
                    ' value holds for later solids in this call but not for the caller.
                    If Tolerance < 0.00005 Then
                        Tolerance = 0.00005
                    End If
                    ssim.Tolerance = Tolerance
                    myDocument.Simulation.Stop()
                    myDocument.Simulation.Pause()

                    ' DoEvents lets pending window messages run before the file is written.
                    Windows.Forms.Application.DoEvents()
                    If Files Is Nothing Then
                        ReDim Files(0)
                    Else
                        ReDim Preserve Files(Files.Count)
                    End If
                    ' GroupItem counts exported solids from 0 in backward collection order, so the
                    ' solid last in the collection is written to prefix0.stl.
                    FileName = FilePrefix & Convert.ToString(GroupItem) & ExtensionPhase
                    Files(UBound(Files)) = FileName
                    ssim.SaveToStlFile(FileName, True)
                    RemoveSimulationSolid(myDocument, SolidName)
                    myDocument.Simulation.Stop()

                    ' Removing the exported solid at i is what makes the backward scan necessary.
                    myDocument.GraphicsCollection.Remove(i)

                    GroupItem = GroupItem + 1
                End If
            End If
        Next

        ' Restores the four flags saved before export, SuppressRebuildOnModify last.
        For i = 1 To myDocument.Operations.Count
            Operation = myDocument.Operations.Item(i)
            Operation.NeedsPartialRebuild = PartNeedsPartialRebuild(i)
            Operation.NeedsRebuild = PartNeedsRebuild(i)
            Operation.Rebuildable = PartRebuildable(i)
            Operation.SuppressRebuildOnModify = Changed(i)
        Next

        newSS1.RemoveAll()
        newSS.RemoveAll()
        ' PartLayer was made the active layer above, so the saved layer is made active again
        ' before PartLayer is removed.
        myDocument.ActiveLayer = SavedLayer

        myDocument.Layers.Remove(PartLayer.Name)
        myDocument.Layers.Remove(TempLayer.Name)

        ' Grouping is restored from the positions saved before export; the solids removed during
        ' export were on PartLayer.
        ReGroupCollection(myDocument, Index, True)

        RemoveSelectionSet(myDocument, newSS.Name)
        RemoveSelectionSet(myDocument, newSS1.Name)


        myDocument.Planes.Remove(myOCS.Name)

        ' The Group contents saved at the start are put back last, after every temporary object
        ' has been removed.
        ReGroupItems(myDocument, GroupItems)


    End Function

    ''' <summary>
    ''' Smashes the solids in SS into facets (tolerance Tolerance, 2 degree angle), then, for each
    ''' facet on the part layer, aligns it to WC's plane and saves a copy of the document under
    ''' prefix + index + ".stl" while that facet is the only grouped object. Layers and sets here
    ''' use fixed names instead of GUIDs.
    ''' </summary>
    Public Function SmashSTLtoFile(ByRef myDocument As Esprit.Document, ByRef SS As Esprit.SelectionSet, ByRef WC As WorkCoordinateIndex, ByVal Tolerance As Double, ByRef Files() As String,
                                     ByVal FilePrefix As String) As Boolean

        ' Smashes the solid into its facets, then saves it as an stl file
        ' for every facet collection.

        Dim i As Integer
        Dim SavedLayer As Esprit.Layer
        Dim newSS As Esprit.SelectionSet
        Dim xObject As Esprit.GraphicObject
        Dim Index() As Integer
        Dim GroupItems() As Esprit.GraphicObject
        Dim FileName As String
        Dim Count As Integer
        Dim Angle As Double
        Dim myVLS As Esprit.Plane
        Dim myOCS As Esprit.Plane
        Dim ssPart As Esprit.SelectionSet
        Dim ExtensionPhase As String
        Dim PartLayer As Esprit.Layer
        Dim newSS1 As Esprit.SelectionSet

        Files = Nothing

        SmashSTLtoFile = True

        If SS Is Nothing Then Exit Function
        If SS.Count = 0 Then Exit Function

        ' Ungroup every solid

        GroupItems = GetGroupItems(myDocument)
        myDocument.Group.Clear()
        If Not myDocument.ActiveSelectionSet Is Nothing Then
            myDocument.ActiveSelectionSet = Nothing
        End If

        ExtensionPhase = ".stl"

        ' PartLayer is the layer the facet scan below filters on, and it is removed at the end.
        PartLayer = AddLayer(myDocument, "Smash Layer_666")
        newSS = AddSelectionSet(myDocument, "newSS_666")
        ssPart = AddSelectionSet(myDocument, "ssPart_666")
        Dim ssCheck As Esprit.SelectionSet = AddSelectionSet(myDocument, "ssCheck_666")
        Dim ssStock As Esprit.SelectionSet = AddSelectionSet(myDocument, "ssStock_666")
        newSS1 = AddSelectionSet(myDocument, "ssTemp_666")

        SavedLayer = myDocument.ActiveLayer
        Index = FindGroupCollection(myDocument)

        ' 2 degrees in radians: 2 * pi / 180 is about 0.0349.
        Angle = 2 * vmlPI / 180

        myDocument.ActiveLayer = PartLayer
        For i = 1 To SS.Count
            newSS1.Add(SS.Item(i))
        Next
        newSS1.ChangeLayer(PartLayer, True)
        PartLayer.Visible = False

        ' newSS gathers the solids on PartLayer so they can be smashed together.
        For Each xObject In myDocument.GraphicsCollection
            If xObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidModel Then
                If xObject.Layer.Name = PartLayer.Name Then
                    newSS.Add(xObject)
                End If
            End If
        Next

        myVLS = myDocument.ActivePlane
        myOCS = myDocument.Planes.Add(Guid.NewGuid.ToString)
        Count = myDocument.GraphicsCollection.Count

        ' The facets made by Smash are found by type and layer in the loop below.
        newSS.Smash(False, False, True, EspritConstants.espWireFrameElementType.espWireEmpty, Tolerance, Angle)


        UnGroupCollection(myDocument)

        Dim FileIndex As Integer

        FileIndex = 0
        Dim Cutaway As Boolean
        Cutaway = False

        ConvertESPToPlane(WC.WorkCoodinate.Plane, myOCS)
        myOCS.IsView = False

        ' A forward scan is enough here because nothing is removed during the loop.
        For i = 1 To myDocument.GraphicsCollection.Count
            xObject = myDocument.GraphicsCollection.Item(i)
            If xObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidFacet Then
                If xObject.Layer.Name = PartLayer.Name Then
                    newSS.Clear()
                    newSS.Add(xObject)
                    xObject.Grouped = False
                    newSS.AlignPlane(myOCS, EspritConstants.espAlignPlaneMode.espAlignPlaneMove)
                    myDocument.Refresh()

                    If Files Is Nothing Then
                        ReDim Files(0)
                    Else
                        ReDim Preserve Files(Files.Count)
                    End If

                    ' Everything else was ungrouped by UnGroupCollection, so this facet is the
                    ' only grouped object while SaveCopyAs writes the file; it is ungrouped again
                    ' right after.
                    xObject.Grouped = True
                    FileName = FilePrefix & Convert.ToString(FileIndex) & ExtensionPhase

                    Files(Files.Count - 1) = FileName
                    ' FileName ends in ".stl"; FileIndex counts saved facets from 0, so files run
                    ' prefix0.stl, prefix1.stl and so on.
                    myDocument.SaveCopyAs(FileName)
                    xObject.Grouped = False

                    FileIndex = FileIndex + 1
                End If
            End If
        Next

        newSS1.RemoveAll()
        newSS.RemoveAll()
        myDocument.ActiveLayer = SavedLayer
        myDocument.Layers.Remove(PartLayer.Name)

        ReGroupCollection(myDocument, Index, True)

        RemoveSelectionSet(myDocument, newSS.Name)
        RemoveSelectionSet(myDocument, ssPart.Name)
        RemoveSelectionSet(myDocument, ssCheck.Name)
        RemoveSelectionSet(myDocument, ssStock.Name)
        RemoveSelectionSet(myDocument, newSS1.Name)


        myDocument.Planes.Remove(myOCS.Name)

        ' Restores the Group snapshot taken before the smash.
        ReGroupItems(myDocument, GroupItems)

    End Function
#End Region


    ''' <summary>
    ''' Builds a square feature chain with side 3 times the tool diameter, corner at (-1, -1, 0),
    ''' and adds a mill pocket operation on it using ToolName and OpName. Returns Nothing when the
    ''' tool's parameters cannot be read. The square chain stays in the document.
    ''' </summary>
    Public Function CreateDummyPocket2Operation_TEST(ByRef Document As Esprit.Document, ByVal ToolName As String, ByVal OpName As String) As Esprit.Operation
        Dim fc As Esprit.FeatureChain
        Dim cornerradius As Double
        Dim Op As Esprit.Operation
        Dim diameter As Double
        Dim direction As EspritConstants.espSpindleDirection
        Dim iC As Integer
        Dim distance As Double
        Dim flutes As Integer
        Dim start As Esprit.Point
        Dim vmlTech2DRough As EspritTechnology.Technology
        Dim vmlSegment() As Esprit.Segment
        Dim Tu As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        vmlTech2DRough = Nothing

        vmlTech2DRough = Tu.CreateTechnology(EspritConstants.espTechnologyType.TechMillPocket, Document.SystemUnit)

        vmlTech2DRough.ToolID = ToolName
        vmlTech2DRough.OperationName = OpName

        ' need the tool diameter
        If MillToolParameters(Document, ToolName, diameter, cornerradius, flutes, direction) = False Then
            MsgBox("...CANNOT get tool parameters????? ", , " RenroRa")
            CreateDummyPocket2Operation_TEST = Nothing
            Exit Function
        End If

        ' Example: a 10 mm tool gives side 30, so the square runs from (-1, -1) to (29, 29).
        distance = 3 * diameter
        ReDim vmlSegment(3)
        start = Document.GetPoint(-1, -1, 0)
        ' add 4 segments
        iC = Document.Segments.Count
        vmlSegment(0) = Document.Segments.Add(start, Document.GetPoint(start.X, start.Y + distance, 0))
        vmlSegment(1) = Document.Segments.Add(Document.GetPoint(start.X, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y + distance, 0))
        vmlSegment(2) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y, 0))
        vmlSegment(3) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y, 0), start)

        ' add the 4 segments to a new featurechain
        fc = Document.FeatureChains.Add(start)
        fc.Color = 0

        Dim i As Integer = 0
        Do
            fc.Add(vmlSegment(i))
            i = i + 1
        Loop While i <= 3

        fc.Type = EspritConstants.espFeatureType.espFeatureLateral

        fc.Name = "666_Renrora_Boundary_666"

        ' now create tehe operation for the FC and technology in the documnet


        Op = Document.Operations.Add(vmlTech2DRough, fc)

        CreateDummyPocket2Operation_TEST = Op

    End Function

    ''' <summary>
    ''' Creates a mill pocket operation for the chains in Geometry. A square chain at (1, 1, 0) with
    ''' side 3 times the tool diameter is built only so the operation can be created on a feature
    ''' set; the Geometry chains are then added, and the square, its chain and its segments are
    ''' deleted.
    ''' </summary>
    Public Function CreateDummyPocket2Operation(ByRef Geometry As Esprit.SelectionSet,
                                                ByRef Document As Esprit.Document, ByVal ToolName As String, ByVal OpName As String) As Esprit.Operation
        Dim fc As Esprit.FeatureChain
        Dim vmlFeatureSet As Esprit.FeatureSet
        Dim cornerradius As Double
        Dim Op As Esprit.Operation
        Dim diameter As Double
        Dim direction As EspritConstants.espSpindleDirection
        Dim iC As Integer
        Dim distance As Double
        Dim flutes As Integer
        Dim i As Integer
        Dim start As Esprit.Point
        Dim vmlTech2DRough As EspritTechnology.Technology
        Dim TotalSegments As Integer
        Dim vmlSegment() As Esprit.Segment
        Dim seg As Esprit.Segment
        Dim Tu As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        vmlTech2DRough = Nothing

        vmlTech2DRough = Tu.CreateTechnology(EspritConstants.espTechnologyType.TechMillPocket, Document.SystemUnit)

        vmlTech2DRough.ToolID = ToolName
        vmlTech2DRough.OperationName = OpName

        ' need the tool diameter
        If MillToolParameters(Document, ToolName, diameter, cornerradius, flutes, direction) = False Then

            MsgBox("...CANNOT get tool parameters????? ", , " RenroRa")
            CreateDummyPocket2Operation = Nothing
            Exit Function

        End If

        ' Example: a 6 mm tool gives side 18, so the corners are (1, 1), (1, 19), (19, 19) and
        ' (19, 1).
        distance = 3 * diameter

        ReDim vmlSegment(3)
        start = Document.GetPoint(1, 1, 0)

        ' add 4 segments
        iC = Document.Segments.Count
        vmlSegment(0) = Document.Segments.Add(start, Document.GetPoint(start.X, start.Y + distance, 0))
        vmlSegment(1) = Document.Segments.Add(Document.GetPoint(start.X, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y + distance, 0))
        vmlSegment(2) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y, 0))
        vmlSegment(3) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y, 0), start)

        ' add the 4 segments to a new featurechain
        fc = Document.FeatureChains.Add(start)
        fc.Color = 0

        Dim iboa As Integer = 0
        Do
            fc.Add(vmlSegment(iboa))
            iboa = iboa + 1
        Loop While iboa <= 3

        fc.Type = EspritConstants.espFeatureType.espFeatureLateral

        fc.Name = "666_Renrora_Boundary_666"

        ' now create tehe operation for the FC and technology in the documnet
        vmlFeatureSet = Document.FeatureSets.Add()
        ' The square is the feature set's first member when the operation is created, and the
        ' later Remove(1) depends on that.
        vmlFeatureSet.Add(fc)
        ' The operation is created on the feature set, so members added or removed afterwards
        ' become its geometry.
        Op = Document.Operations.Add(vmlTech2DRough, vmlFeatureSet)

        ' Each Geometry item is cast to a FeatureChain.
        For i = 1 To Geometry.Count
            fc = Geometry.Item(i)
            vmlFeatureSet.Add(fc)
        Next

        ' removing the original fc created to set the value of the operation
        vmlFeatureSet.Remove(1)

        ' cleanup and erase the fc which was temp used for creating the operation
        For i = 1 To Document.FeatureChains.Count
            ' The placeholder chain is found by its fixed name and the first match is removed.
            fc = Document.FeatureChains.Item(i)
            If fc.Name = "666_Renrora_Boundary_666" Then
                Document.FeatureChains.Remove(i)
                Exit For
            End If
        Next

        TotalSegments = Document.Segments.Count
        ' Every segment added after the count iC taken before the square was built is removed,
        ' from the end backward so indices still to be visited do not shift.
        For i = TotalSegments To iC + 1 Step -1
            seg = Document.Segments.Item(i)
            Document.Segments.Remove(i)
        Next
        CreateDummyPocket2Operation = Op

    End Function

    ''' <summary>
    ''' Same placeholder procedure as CreateDummyPocket2Operation, but the Geometry items are added
    ''' as free-form features.
    ''' </summary>
    Public Function CreateDummyPocket3Operation_per2AxisPocket(ByRef Geometry As Esprit.SelectionSet,
                                                ByRef Document As Esprit.Document, ByVal ToolName As String, ByVal OpName As String) As Esprit.Operation
        Dim fcei As Esprit.FreeFormFeature
        Dim fc As Esprit.FeatureChain
        Dim cornerradius As Double
        Dim Op As Esprit.Operation
        Dim diameter As Double
        Dim direction As EspritConstants.espSpindleDirection
        Dim iC As Integer
        Dim distance As Double
        Dim flutes As Integer
        Dim i As Integer
        Dim start As Esprit.Point
        Dim vmlTech2DRough As EspritTechnology.Technology
        Dim TotalSegments As Integer
        Dim vmlSegment() As Esprit.Segment
        Dim seg As Esprit.Segment
        Dim Tu As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        Dim neededFeature As Esprit.FeatureSet
        vmlTech2DRough = Nothing
        vmlTech2DRough = Tu.CreateTechnology(EspritConstants.espTechnologyType.TechMillPocket, Document.SystemUnit)

        vmlTech2DRough.ToolID = ToolName
        vmlTech2DRough.OperationName = OpName

        ' need the tool diameter
        If MillToolParameters(Document, ToolName, diameter, cornerradius, flutes, direction) = False Then

            MsgBox("...CANNOT get tool parameters????? ", , " RenroRa")
            CreateDummyPocket3Operation_per2AxisPocket = Nothing
            Exit Function

        End If

        distance = 3 * diameter

        ReDim vmlSegment(3)
        start = Document.GetPoint(1, 1, 0)

        ' add 4 segments
        iC = Document.Segments.Count
        vmlSegment(0) = Document.Segments.Add(start, Document.GetPoint(start.X, start.Y + distance, 0))
        vmlSegment(1) = Document.Segments.Add(Document.GetPoint(start.X, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y + distance, 0))
        vmlSegment(2) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y, 0))
        vmlSegment(3) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y, 0), start)

        ' add the 4 segments to a new featurechain
        fc = Document.FeatureChains.Add(start)
        fc.Color = 0

        Dim ic3 As Integer = 0
        Do
            fc.Add(vmlSegment(ic3))
            ic3 = ic3 + 1
        Loop While ic3 <= 3

        fc.Type = EspritConstants.espFeatureType.espFeatureLateral

        fc.Name = "666_Renrora_Boundary_666"

        ' now create tehe operation for the FC and technology in the documnet


        neededFeature = Document.FeatureSets.Add()
        neededFeature.Add(fc)
        Op = Document.Operations.Add(vmlTech2DRough, neededFeature)


        ' Each Geometry item is cast to a FreeFormFeature before being added to the feature set.
        For i = 1 To Geometry.Count
            fcei = Geometry.Item(i)
            neededFeature.Add(fcei)
        Next

        ' removing the original fc created to set the value of the operation
        neededFeature.Remove(1)

        ' cleanup and erase the fc which was temp used for creating the operation
        For i = 1 To Document.FeatureChains.Count
            fc = Document.FeatureChains.Item(i)
            If fc.Name = "666_Renrora_Boundary_666" Then
                Document.FeatureChains.Remove(i)
                Exit For
            End If
        Next

        TotalSegments = Document.Segments.Count
        For i = TotalSegments To iC + 1 Step -1
            seg = Document.Segments.Item(i)
            Document.Segments.Remove(i)
        Next
        CreateDummyPocket3Operation_per2AxisPocket = Op

    End Function

    ''' <summary>
    ''' Creates a 3X rough operation on a new feature set holding every solid facet in the
    ''' document's graphics collection, with fixed Z limits 0 to -50, depth step 10 and stepover 5.
    ''' GetTools must find at least one tool, because the first tool's ID is used.
    ''' </summary>
    Public Function CreateDummy3AxisRoughOperation(ByRef Geometry As Esprit.SelectionSet,
                                                ByRef Document As Esprit.Document, ByVal ToolName As String, ByVal OpName As String) As Esprit.Operation
        Dim vmlTech As EspritTechnology.Technology
        Dim Rough3D As EspritTechnology.TechMill3DRough
        Dim Op As Esprit.Operation
        Dim vmlFeatureSet As Esprit.FeatureSet
        Dim EndingFeature As Integer
        Dim StartingFeature As Integer
        Dim MyAngle As Double
        Dim xObject As Esprit.GraphicObject
        Dim tolerance As Double
        Dim i As Integer
        Dim Tu As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        Dim TestStringArray() As String = Nothing
        GetTools(Document, TestStringArray)

        vmlTech = Nothing
        vmlTech = Tu.CreateTechnology(EspritConstants.espTechnologyType.Tech3XRough, Document.SystemUnit)
        vmlTech.ToolID = ToolName
        vmlTech.OperationName = OpName


        ' Rough3D is the same technology viewed through its 3D rough type, so the settings below
        ' apply to the technology passed to Operations.Add.
        Rough3D = vmlTech
        Rough3D.TopZLimit = 0.0#
        Rough3D.BottomZLimit = -50.0#
        Rough3D.IncrementalDepth = 10.0#
        Rough3D.StepOver = 5.0#
        ' The first tool in the document's list replaces the ToolID set from ToolName above.
        Rough3D.ToolID = TestStringArray(0)

        If Document.SystemUnit = EspritConstants.espUnitType.espInch Then
            tolerance = 0.001
        Else
            tolerance = 0.025
        End If
        MyAngle = 2 * vmlPI / 180

        StartingFeature = Document.GraphicsCollection.Count

        EndingFeature = Document.GraphicsCollection.Count

        vmlFeatureSet = Document.FeatureSets.Add
        ' Every espSolidFacet in the collection goes into the feature set, wherever it came from.
        For i = 1 To EndingFeature
            xObject = Document.GraphicsCollection.Item(i)
            If xObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidFacet Then
                vmlFeatureSet.Add(xObject)
            End If
        Next

        Op = Document.Operations.Add(vmlTech, vmlFeatureSet)

        CreateDummy3AxisRoughOperation = Op

    End Function


    ''' <summary>
    ''' Builds a square surface-type chain at (1, 1, 0) with side 3 times the tool diameter and
    ''' creates a 3X rough operation on a feature set holding it. Returns Nothing when the tool's
    ''' parameters cannot be read; the chain stays in the document.
    ''' </summary>
    Public Function CreateDummy3AxisRoughOperation_0(ByRef Geometry As Esprit.SelectionSet,
                                                ByRef Document As Esprit.Document, ByVal ToolName As String, ByVal OpName As String) As Esprit.Operation
        Dim fc As Esprit.FeatureChain
        Dim cornerradius As Double
        Dim Op As Esprit.Operation
        Dim diameter As Double
        Dim direction As EspritConstants.espSpindleDirection
        Dim iC As Integer
        Dim distance As Double
        Dim flutes As Integer
        Dim start As Esprit.Point
        Dim vmlTech2D3XRough As EspritTechnology.Technology
        Dim vmlSegment() As Esprit.Segment
        Dim Tu As EspritTechnology.TechnologyUtility = Document.TechnologyUtility
        Dim vmlFeatureSet As Esprit.FeatureSet
        vmlTech2D3XRough = Nothing

        vmlTech2D3XRough = Tu.CreateTechnology(EspritConstants.espTechnologyType.Tech3XRough, Document.SystemUnit)


        vmlTech2D3XRough.ToolID = ToolName
        vmlTech2D3XRough.OperationName = OpName

        ' need the tool diameter
        If MillToolParameters(Document, ToolName, diameter, cornerradius, flutes, direction) = False Then
            MsgBox("...CANNOT get tool parameters????? ", , " RenroRa")
            CreateDummy3AxisRoughOperation_0 = Nothing
            Exit Function
        End If

        distance = 3 * diameter
        ReDim vmlSegment(3)
        start = Document.GetPoint(1, 1, 0)
        ' add 4 segments
        iC = Document.Segments.Count
        vmlSegment(0) = Document.Segments.Add(start, Document.GetPoint(start.X, start.Y + distance, 0))
        vmlSegment(1) = Document.Segments.Add(Document.GetPoint(start.X, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y + distance, 0))
        vmlSegment(2) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y + distance, 0), Document.GetPoint(start.X + distance, start.Y, 0))
        vmlSegment(3) = Document.Segments.Add(Document.GetPoint(start.X + distance, start.Y, 0), start)

        ' add the 4 segments to a new featurechain
        fc = Document.FeatureChains.Add(start)
        fc.Color = 0
        Dim iboa As Integer = 0
        Do
            fc.Add(vmlSegment(iboa))
            iboa = iboa + 1
        Loop While iboa <= 3

        ' Unlike the pocket helpers, the chain is marked as a surface feature.
        fc.Type = EspritConstants.espFeatureType.espFeatureSurface

        fc.Name = "666_Renrora_Boundary_666"

        ' now create tehe operation for the FC and technology in the documnet


        vmlFeatureSet = Document.FeatureSets.Add()
        vmlFeatureSet.Add(fc)
        Op = Document.Operations.Add(vmlTech2D3XRough, vmlFeatureSet)

        CreateDummy3AxisRoughOperation_0 = Op

    End Function


    ''' <summary>
    ''' Adds STL-ready objects for thing to AllSTL. A free-form feature adds the feature itself once
    ''' per element, looked up through its own GraphicsCollection index. A solid is smashed with
    ''' tolerance 0.001 and a 2 degree angle, and each facet appended by the smash is added.
    ''' dummy_Document must already be set.
    ''' </summary>
    Public Sub GetSTLModel_zzzzzzzzzz(ByVal thing As Esprit.GraphicObject, ByRef AllSTL As Esprit.SelectionSet)

        Dim Index As Integer
        Dim FeatureChain As Esprit.GraphicObject
        Dim i As Integer, Count As Integer
        Dim FeatureSet As Esprit.FreeFormFeature
        Dim FeatureChain1 As Esprit.GraphicObject
        Dim etype As EspritConstants.espGraphicObjectType
        Dim Index1 As Integer
        Dim type As EspritConstants.espFreeFormElementType
        Dim Index11 As Integer
        Dim savedTolerance As Double
        Dim theSolid As Esprit.Solid
        Dim newSS As Esprit.SelectionSet
        Dim ssTolerance As Double
        If thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
            FeatureSet = thing

            For i = 1 To FeatureSet.Count
                type = FeatureSet.Item(i).Type
                etype = FeatureSet.GraphicObjectType
                Index1 = FeatureSet.GraphicsCollectionIndex
                FeatureChain1 = dummy_Document.GraphicsCollection.Item(Index1)
                AllSTL.Add(FeatureChain1)
            Next
        ElseIf thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidModel Then
            theSolid = thing
            ' The temporary set is named "Temp" and is cleared before use.
            newSS = dummy_Document.SelectionSets.Add("Temp")
            newSS.RemoveAll()
            newSS.Add(thing)
            Index11 = newSS.Count
            If dummy_Document.SystemUnit = EspritConstants.espUnitType.espInch Then

                ssTolerance = 0.001
            Else
                ssTolerance = 0.001
            End If
            savedTolerance = 2 * vmlPI / 180
            Count = dummy_Document.GraphicsCollection.Count
            ' Smash is expected to append its facets at the end of the graphics collection, which
            ' is why the scan starts at Count + 1.
            newSS.Smash(False, False, True, EspritConstants.espWireFrameElementType.espWireEmpty, ssTolerance, savedTolerance)


            ' Only objects appended after Count are examined, so facets that were already in the
            ' document are not added.
            Index = dummy_Document.GraphicsCollection.Count
            For i = Count + 1 To Index
                FeatureChain = dummy_Document.GraphicsCollection.Item(i)
                If FeatureChain.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidFacet Then
                    AllSTL.Add(FeatureChain)
                End If

            Next i

        End If


    End Sub

    Public Function ConvertSolidToSTL_zzzzzzzzz(ByRef gObject As Esprit.GraphicObject) As Esprit.GraphicObject

        ConvertSolidToSTL_zzzzzzzzz = Nothing

        If gObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidModel Then
        End If

    End Function


    ''' <summary>
    ''' Adds a free-form feature once per element, or a solid's new facets after a 0.001 tolerance,
    ''' 2 degree smash, to AllSTL, reading dummy_Document as its document.
    ''' </summary>
    Public Sub GetSTLModel_original_zzzzzzzz(ByVal thing As Esprit.GraphicObject, ByRef AllSTL As Esprit.SelectionSet)

        Dim Index As Integer
        Dim FeatureChain As Esprit.GraphicObject
        Dim i As Integer, Count As Integer
        Dim FeatureSet As Esprit.FreeFormFeature
        Dim FeatureChain1 As Esprit.GraphicObject
        Dim etype As EspritConstants.espGraphicObjectType
        Dim Index1 As Integer
        Dim type As EspritConstants.espFreeFormElementType
        Dim Index11 As Integer
        Dim savedTolerance As Double
        Dim theSolid As Esprit.Solid
        Dim newSS As Esprit.SelectionSet
        Dim ssTolerance As Double
        If thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then
            FeatureSet = thing

            For i = 1 To FeatureSet.Count
                type = FeatureSet.Item(i).Type
                etype = FeatureSet.GraphicObjectType
                Index1 = FeatureSet.GraphicsCollectionIndex
                FeatureChain1 = dummy_Document.GraphicsCollection.Item(Index1)
                AllSTL.Add(FeatureChain1)
            Next
        ElseIf thing.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidModel Then
            theSolid = thing
            newSS = dummy_Document.SelectionSets.Add("Temp")
            newSS.RemoveAll()
            newSS.Add(thing)
            Index11 = newSS.Count
            If dummy_Document.SystemUnit = EspritConstants.espUnitType.espInch Then

                ssTolerance = 0.001
            Else
                ssTolerance = 0.001
            End If
            savedTolerance = 2 * vmlPI / 180
            Count = dummy_Document.GraphicsCollection.Count
            newSS.Smash(False, False, True, EspritConstants.espWireFrameElementType.espWireEmpty, ssTolerance, savedTolerance)


            Index = dummy_Document.GraphicsCollection.Count
            For i = Count + 1 To Index
                FeatureChain = dummy_Document.GraphicsCollection.Item(i)
                If FeatureChain.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolidFacet Then
                    AllSTL.Add(FeatureChain)
                End If

            Next i

        End If


    End Sub

End Module
