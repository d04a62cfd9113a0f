Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports System.Diagnostics.Debug
Imports System.Windows.Forms

Partial Public Class frm3AxisMillRough
    Inherits System.Windows.Forms.Form

    Private Sub cbxToolPathBoundary_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxToolPathBoundary.SelectedIndexChanged
        ' While m_FirstTime is set, the form is still loading its values, so none of the
        ' show/hide, resize or focus work below runs.
        If m_FirstTime = True Then Exit Sub

        '
        '================= Tool Path Boundary Feature ================
        '
        If cbxToolPathBoundary.SelectedItem = "Feature" Then
            lblBoundaryFeature.Visible = True
            txtBoundaryFeature.Visible = True
            btnBoundaryFeature.Visible = True
            ' The island group is shown only for "Feature". "None" and "Cavity Only" hide the same
            ' four controls, and any other text leaves visibility as it was.
            boxIslandFeatures.Visible = True
        ElseIf cbxToolPathBoundary.SelectedItem = "None" Then
            lblBoundaryFeature.Visible = False
            txtBoundaryFeature.Visible = False
            btnBoundaryFeature.Visible = False
            boxIslandFeatures.Visible = False
        ElseIf cbxToolPathBoundary.SelectedItem = "Cavity Only" Then
            lblBoundaryFeature.Visible = False
            txtBoundaryFeature.Visible = False
            btnBoundaryFeature.Visible = False
            boxIslandFeatures.Visible = False
        End If

        '
        '=================  Re-configure applicable tab pages:
        '
        ConfigureTabPages()

        '
        '================= Tool Path Boundary
        '
        boxToolPathBoundary_size.Text = boxToolPathBoundary_HSize()
        ' Setting BackColor also raises BackColorChanged, which Update_ToolPathBoundary handles,
        ' so the overlay text box is synced again.
        cbxToolPathBoundary.BackColor = Technology_User

        ' Focus moves on from tboxToolPathBoundary once the boundary choice has been applied.
        AdvanceFocus(tboxToolPathBoundary, m_FormControls)

        ' Change cursor back to normal.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Remove highlighting when user clicks on OK
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param> 
    ''' <remarks></remarks>
    Private Sub lbxIslandFeatures_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxBoundaryIslandFeatures.Leave
        ' Clearing the selection and aborting the island selection set when focus leaves the list
        ' removes the highlighting of the chains shown there.
        lbxBoundaryIslandFeatures.SelectedIndex = -1
        SelectionSet_IslandSelects_OnAbort()
    End Sub

    ''' <summary>
    ''' Handles SelectionSet_IslandSelects.OnAdd
    ''' </summary>
    ''' <param name="Objects"></param>
    ''' <remarks></remarks>
    Private Sub SelectionSet_IslandSelects_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object)

        Dim vsElement As Object
        Dim aChain As Esprit.FeatureChain
        Dim chain_name As String = Nothing

        For Each vsElement In Objects

            '
            '================ Verify selected object is a Feature Chain
            '
            aChain = getFeatureChain(vsElement)
            ' Objects that are not feature chains are skipped without a message.
            If aChain Is Nothing Then Continue For

            '
            '================ Pack Chain information to be saved
            '
            chain_name = PackFeatureName(aChain)

            '
            '================ Add chain name to ListBox
            '
            lbxBoundaryIslandFeatures.BackColor = Technology_User

            '
            '================ Verify Chain has not already been selected
            '
            If Not (lbxBoundaryIslandFeatures.Items.Contains(chain_name)) Then
                '
                '================ Save Chain name for highligting in Boundary Chain Selection Set
                '
                If (m_HighLightChainNames Is Nothing) Then
                    ' ReDim (0) makes a one-element array, ready for the first name and weight.
                    ReDim m_HighLightChainNames(0)    'Initialize Empty Array
                    ReDim m_HighLightChainWeight(0)    'Initialize Empty Array
                Else
                    ' ReDim Preserve to the current Count grows each array by one slot. With 2
                    ' names, ReDim Preserve (2) gives 3 slots, and index 2 takes the new entry.
                    ReDim Preserve m_HighLightChainNames(m_HighLightChainNames.Count)    'Dynamically increment Array size
                    ReDim Preserve m_HighLightChainWeight(m_HighLightChainWeight.Count)    'Dynamically increment Array size
                End If
                ' Names and line weights are written at the same last index, so
                ' m_HighLightChainNames(i) and m_HighLightChainWeight(i) always describe the same
                ' chain.
                m_HighLightChainNames(m_HighLightChainNames.Count - 1) = chain_name
                '
                '================ Save Chain's Line Weight for highligting in Boundary Chain Selection Set
                '
                m_HighLightChainWeight(m_HighLightChainWeight.Count - 1) = aChain.LineWeight

                ' The duplicate check above compares packed names, so two chains that pack to the
                ' same name count as one.
                lbxBoundaryIslandFeatures.Items.Add(chain_name)
                ' Force a view redraw.
                m_Document.Refresh()
            Else
                ' With vbOKOnly the box can only return vbOK, so the first duplicate ends the
                ' whole call and any later objects in this batch are not added.
                If (vbOK = MsgBox("  This feature has already been selected", vbOKOnly, " RenroRa")) Then
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Private Sub lbxPreviousOperations_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxPreviousOperations.Leave
        ' Leaving the operations list turns off picking of operations in the part view.
        Call DisableSelects()
    End Sub


    ''' <summary>
    ''' Handles SelectionSet_OperationSelects.OnAdd
    ''' </summary>
    ''' <param name="Objects"></param>
    ''' <remarks></remarks>
    Private Sub SelectionSet_OperationSelects_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object)

        Dim VsElement As Object
        Dim Operation As Esprit.Operation

        Dim OpID As Integer

        Dim aop_gname As String
        Dim aop_gname_3X As String

        For Each VsElement In Objects

            '
            '================ Verify selected object is an Operation
            '
            Operation = getOperationObject(VsElement)
            If Operation Is Nothing Then Continue For

            '
            '================ Pack Chain information to be saved
            '
            OpID = getOperationID(Operation)


            '
            '================ Verify Chain has not already been selected
            '
            lbxPreviousOperations.BackColor = Technology_User
            Dim hasAlreadyBeenSelected As Boolean = False
            ' Duplicates are matched by operation ID in the hidden ID list, not by the displayed
            ' name, so two operations with the same name can both be added.
            For i = 0 To lbxPreviousOperations_ID.Items.Count - 1
                If lbxPreviousOperations_ID.Items(i) = OpID Then

                    hasAlreadyBeenSelected = True
                    Exit For
                End If
            Next
            If (Not (hasAlreadyBeenSelected)) Then

                'Return operation geometry name
                aop_gname = GetGeometryNameForOperation(m_Document, Operation.Name)
                aop_gname_3X = GetGeometryNameForOperation_3X(m_Document)
                ' An operation whose geometry name differs from the one for this 3-axis setup is
                ' dropped with no message, and the loop ends without checking the remaining
                ' objects.
                If (aop_gname <> aop_gname_3X) Then
                    Exit For
                End If

                '
                '================ Save Chain name for highligting in Boundary Chain Selection Set
                '
                ' ref ESPRITRenroRaAddin Constants
                ' ref ESPRIT constants Enumerators 
                '  LINE_WEIGHTS wt = 9;  // Hair
                '  LINE_WEIGHTS wt = 1;  // Narrow
                '  LINE_WEIGHTS wt = 2;  // Thin
                '  LINE_WEIGHTS wt = 3;  // Thick
                '  LINE_WEIGHTS wt = 4;  // Wide
                '  LINE_WEIGHTS wt = 8;  // Highlight
                '
                PushStack(m_HighLightOperationIDs, OpID)
                ' ID and original line weight are pushed together so both stacks share an index.
                ' The saved weight is what the highlight code restores later.
                PushStack(m_HighLightOperationWeight, Operation.LineWeight)

                ' The name list and the ID list get their entries in the same order; every lookup
                ' by selected index relies on this.
                lbxPreviousOperations.Items.Add(Operation.Name)
                lbxPreviousOperations_ID.Items.Add(OpID)
                ' Force a view redraw.
                m_Document.Refresh()
            Else
                If (vbOK = MsgBox("  This operation has already been selected", vbOKOnly, " RenroRa")) Then
                    Exit Sub
                End If
            End If
            ' Each OnAdd call handles at most one operation: the loop stops after the first object
            ' that resolves to an Operation, whether it was added or reported as a duplicate.
            Exit For
        Next

    End Sub

    Private Sub lbxPreviousOperations_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxPreviousOperations.SelectedIndexChanged

        Dim selectedIndices = lbxPreviousOperations.SelectedIndices()
        Dim lbxPreviousOperations_IDs() As String = GetListBoxItems(lbxPreviousOperations_ID)
        ' Put every recorded operation back to its original weight first, so that only the rows
        ' now selected end up drawn wide.
        For i = 0 To UBound(m_HighLightOperationIDs)
            '
            '=SelectSet Highlight Weight to that before form loaded
            SetOperationIDWeight(m_Document, m_HighLightOperationIDs(i), m_HighLightOperationWeight(i))
        Next

        For i = 0 To selectedIndices.Count - 1
            ' The selected index of the name list is used directly on the ID list, which holds the
            ' same row. The IDs come back as strings, so CInt converts them.
            Dim OpID As Integer = CInt(lbxPreviousOperations_IDs(selectedIndices(i)))
            '
            '================ Highlight Operation Boundary to be Removed
            '
            ' ref ESPRITRenroRaAddin Constants
            ' ref ESPRIT constants Enumerators
            '  LINE_WEIGHTS wt = 9;  // Hair
            '  LINE_WEIGHTS wt = 1;  // Narrow
            '  LINE_WEIGHTS wt = 2;  // Thin
            '  LINE_WEIGHTS wt = 3;  // Thick
            '  LINE_WEIGHTS wt = 4;  // Wide
            '  LINE_WEIGHTS wt = 8;  // Highlight
            SetOperationIDWeight(m_Document, OpID, EspritConstants.espLineWeight.espLineWeightWide)


            ' Force a view redraw.
            m_Document.Refresh()
        Next

        ' Force a view redraw.
        m_Document.Refresh()
    End Sub


    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim j As Integer

        Dim selectedIndices = lbxPreviousOperations.SelectedIndices()
        Dim lbxPreviousOperations_IDs() As String = GetListBoxItems(lbxPreviousOperations_ID)
        ' Walk the selected indices from highest to lowest so each RemoveAt leaves the lower
        ' indices still to be removed in place. With rows 1 and 3 selected, row 3 goes first;
        ' going upward, the old row 3 would have shifted to 2.
        For i = selectedIndices.Count - 1 To 0 Step -1
            ' The ID array is a snapshot taken before any removal, so it is always indexed by the
            ' original row numbers that selectedIndices holds.
            Dim OpID As Integer = CInt(lbxPreviousOperations_IDs(selectedIndices(i)))

            ' Find the index of the OpID in the HighLightOperationIDs array.
            ' If it is present reset the line weight of the operation
            ' which we are changing to now in order to highlight the one we're removing.
            For j = 0 To UBound(m_HighLightOperationIDs)
                If (m_HighLightOperationIDs(j) = OpID) Then
                    ' Restore the original line weight of this operation.
                    SetOperationIDWeight(m_Document, OpID, m_HighLightOperationWeight(j))
                    ' Nothing left to do.
                    Exit For
                End If
            Next

            ' j is reused here as the list row, replacing the search index from the loop above.
            j = selectedIndices(i)
            ' Remove from both list boxes at the same index so lbxPreviousOperations and
            ' lbxPreviousOperations_ID stay parallel, row for row.
            lbxPreviousOperations.Items.RemoveAt(j)
            lbxPreviousOperations_ID.Items.RemoveAt(j)
        Next

        ' Force a view redraw.
        m_Document.Refresh()
    End Sub

    Private Sub lbxPreviousOperations_SelectedIndexChanged_original(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lbxPreviousOperations.SelectedIndex >= 0 Then
            Dim i As Integer
            Dim j As Integer
            Dim OpID As Integer

            i = lbxPreviousOperations.SelectedIndex

            If (i < 0) Then
                Return
            End If

            Dim lbxPreviousOperations_IDs() As String = GetListBoxItems(lbxPreviousOperations_ID)

            OpID = CInt(lbxPreviousOperations_IDs(i))
            ' Reset all previously selected operations that may have a "wide" line weight.
            For i = 0 To UBound(m_HighLightOperationIDs)
                '
                '=SelectSet Highlight Weight to that before form loaded
                SetOperationIDWeight(m_Document, m_HighLightOperationIDs(i), m_HighLightOperationWeight(i))
            Next

            ' Find the index of the OpID in the HighLightOperationIDs array.
            ' If it is present reset the line weight of the operation
            ' which we are changing to now in order to highlight the one we're removing.
            For i = 0 To UBound(m_HighLightOperationIDs)
                If (m_HighLightOperationIDs(i) = OpID) Then
                    Exit For
                End If
            Next

            '
            '================ Highlight Operation Boundary to be Removed
            '
            ' ref ESPRITRenroRaAddin Constants
            ' ref ESPRIT constants Enumerators
            '  LINE_WEIGHTS wt = 9;  // Hair
            '  LINE_WEIGHTS wt = 1;  // Narrow
            '  LINE_WEIGHTS wt = 2;  // Thin
            '  LINE_WEIGHTS wt = 3;  // Thick
            '  LINE_WEIGHTS wt = 4;  // Wide
            '  LINE_WEIGHTS wt = 8;  // Highlight
            SetOperationIDWeight(m_Document, OpID, EspritConstants.espLineWeight.espLineWeightWide)


            ' Force a view redraw.
            m_Document.Refresh()

            ' ask for deletion confirmation from user.
            If vbYes = MsgBox("          Remove this Operation? ", vbYesNo, " RenroRa") Then
                j = lbxPreviousOperations.SelectedIndex

                lbxPreviousOperations.Items.RemoveAt(j)
                lbxPreviousOperations_ID.Items.RemoveAt(j)
            End If

            ' Reset the line weight of the operation that we last highlighted.
            SetOperationIDWeight(m_Document, OpID, m_HighLightOperationWeight(i))

            ' Force a view redraw.
            m_Document.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Handles SelectionSet_BoundaryFeature.OnAdd
    ''' </summary>
    ''' <param name="Objects"></param>
    ''' <remarks></remarks>
    Private Sub SelectionSet_BoundaryFeature_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object)

        Dim vsElement As Object
        Dim aChain As Esprit.FeatureChain

        For Each vsElement In Objects

            '
            '================ Verify selected object is a Feature Chain
            '
            aChain = getFeatureChain(vsElement)
            ' Only the first feature chain in the batch is used. The boundary selection is then
            ' aborted and selects are disabled, so a later pick cannot overwrite the name.
            If Not aChain Is Nothing Then
                txtBoundaryFeature.Text = aChain.Name
                txtBoundaryFeature.BackColor = Technology_User
                SelectionSet_BoundaryFeature_OnAbort()
                DisableSelects()
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' The old set is removed by its name and a new unmasked set with a unique GUID name becomes
    ''' active, with no handler attached, so later picks no longer write into the form.
    ''' </summary>
    Private Sub DisableSelects()
        Dim DigitizeMask() As EspritConstants.espDigitizeType = Nothing
        ' No set is active once the form has closed (FormClosed), nor on a rebuild.
        If m_SelectionSet Is Nothing Then Exit Sub
        m_Document.SelectionSets.Remove(m_SelectionSet.Name)
        m_SelectionSet = m_Document.SelectionSets.Add(Guid.NewGuid().ToString)
        m_SelectionSet.DigitizeMask = DigitizeMask
        m_SelectionSet.DigitizePrompt = ""
        m_Document.ActiveSelectionSet = m_SelectionSet
    End Sub

    ''' <summary>
    ''' Starts a pick in the graphics: a fresh active set whose OnAdd goes to the given routine and
    ''' whose OnAbort, raised when the user ends the pick, to the given abort routine.
    ''' </summary>
    Private Sub EnableSelects(ByVal OnAdd As Esprit._ISelectionSetEvents_OnAddEventHandler, ByVal OnAbort As Esprit._ISelectionSetEvents_OnAbortEventHandler, ByVal Prompt As String)
        If m_SelectionSet Is Nothing Then Exit Sub
        DisableSelects()
        m_SelectionSet.DigitizePrompt = Prompt
        AddHandler m_SelectionSet.OnAdd, OnAdd
        AddHandler m_SelectionSet.OnAbort, OnAbort
    End Sub

    Private Sub SelectionSet_IslandSelects_OnAbort()
        RemoveHandler m_SelectionSet.OnAdd, AddressOf SelectionSet_IslandSelects_OnAdd
    End Sub

    Private Sub SelectionSet_BoundaryFeature_OnAbort()
        RemoveHandler m_SelectionSet.OnAdd, AddressOf SelectionSet_BoundaryFeature_OnAdd
    End Sub

    Private Sub lbxBoundaryIslandFeatures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxBoundaryIslandFeatures.Click
        EnableSelects(AddressOf SelectionSet_IslandSelects_OnAdd, AddressOf SelectionSet_IslandSelects_OnAbort, "Select the island features")
    End Sub

    Private Sub btnBoundaryFeature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBoundaryFeature.Click
        EnableSelects(AddressOf SelectionSet_BoundaryFeature_OnAdd, AddressOf SelectionSet_BoundaryFeature_OnAbort, "Select the boundary feature")
    End Sub

    Private Sub lbxPreviousOperations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxPreviousOperations.Click
        EnableSelects(AddressOf SelectionSet_OperationSelects_OnAdd, AddressOf DisableSelects, "Select the previous operations")
    End Sub

    ' The field that the running Z pick fills.
    Private m_PickZ As TextBox

    ''' <summary>
    ''' The pick buttons of the Top Z Limit, Bottom Z Limit and Full Clearance rows: the Z of the
    ''' picked point, vertex or feature goes into that row's field as an absolute value.
    ''' </summary>
    Private Sub btnPickZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMillPocket_19.Click, Button1.Click, btnMillPocket_17.Click
        If sender Is btnMillPocket_19 Then
            m_PickZ = Top_Z_Limit
        ElseIf sender Is Button1 Then
            m_PickZ = Bottom_Z_Limit
        Else
            m_PickZ = Rapid_Plane_Z
        End If
        EnableSelects(AddressOf SelectionSet_PickZ_OnAdd, AddressOf DisableSelects, "Select a point, vertex or feature")
    End Sub

    ''' <summary>
    ''' Takes the first picked object whose Z can be read; if none has one, the field is unchanged
    ''' and the pick goes on.
    ''' </summary>
    Private Sub SelectionSet_PickZ_OnAdd(ByRef Objects As System.Array, ByVal DigitizedInfo As Object)
        Dim newZ As Double
        For Each pointObject As Object In Objects
            If GetObjectZ(pointObject, newZ) Then
                m_PickZ.Text = FormatDouble(newZ)
                m_PickZ.BackColor = Technology_User
                DisableSelects()
                Exit Sub
            End If
        Next
    End Sub


#Region "ToolName Update"
#Region " Update Toolname "

    ''' <summary>
    ''' Copy tboxToolName with Text from ToolName
    ''' Copy ToolName with Height, Left, Top and Width form tboxToolName
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_ToolName(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolName.BackColorChanged, ToolName.LocationChanged, ToolName.SizeChanged, ToolName.TextChanged
        ' Handles text, colour, location and size changes, so the overlay text box follows
        ' ToolName whichever property changes.
        UpdateComboText(tboxToolName, ToolName)
    End Sub

#End Region ' Update Toolname

#End Region

#Region "tboxUseFeedAndSpeed"
#Region " Update UseFeedAndSpeed "

    ''' <summary>
    ''' Copy tboxUseFeedAndSpeed with Text from UseFeedAndSpeed
    ''' Copy UseFeedAndSpeed with Height, Left, Top and Width form tboxUseFeedAndSpeed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_UseFeedAndSpeed(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseFeedAndSpeed.BackColorChanged, UseFeedAndSpeed.LocationChanged, UseFeedAndSpeed.SizeChanged, UseFeedAndSpeed.TextChanged
        UpdateComboText(tboxUseFeedAndSpeed, UseFeedAndSpeed)
    End Sub

#End Region ' Update UseFeedAndSpeed
#End Region ' tboxUseFeedAndSpeed

#Region "tboxToolPathBoundary"
#Region " Update cbxToolPathBoundary "

    ''' <summary>
    ''' Copy tboxToolPathBoundary with Text from cbxToolPathBoundary
    ''' Copy cbxToolPathBoundary with Height, Left, Top and Width form tboxToolPathBoundary
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_ToolPathBoundary(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxToolPathBoundary.BackColorChanged, cbxToolPathBoundary.LocationChanged, cbxToolPathBoundary.SizeChanged, cbxToolPathBoundary.TextChanged
        UpdateComboText(tboxToolPathBoundary, cbxToolPathBoundary)
    End Sub

#End Region ' Update cbxToolPathBoundary
#End Region ' tboxToolPathBoundary

#Region "tboxStockAutomation"
#Region " Update cbxStockAutomation "

    ''' <summary>
    ''' Copy tboxStockAutomation with Text from cbxStockAutomation
    ''' Copy cbxStockAutomation with Height, Left, Top and Width form tboxStockAutomation
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_tboxStockAutomation(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxStockAutomation.BackColorChanged, cbxStockAutomation.LocationChanged, cbxStockAutomation.SizeChanged, cbxStockAutomation.TextChanged
        UpdateComboText(tboxStockAutomation, cbxStockAutomation)
    End Sub

    Private Sub Update_tboxStockAutomationTEXT(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies only the text, not the position or size.
        tboxStockAutomation.Text = cbxStockAutomation.Text
    End Sub

#End Region ' Update cbxStockAutomation
#End Region ' tboxStockAutomation

#Region "tboxAllPreviousOperations"
#Region " Update tboxAllPreviousOperations "

    ''' <summary>
    ''' Copy tboxAllPreviousOperations with Text from cbxAllPreviousOperations
    ''' Copy cbxAllPreviousOperations with Height, Left, Top and Width form tboxAllPreviousOperations
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_tboxAllPreviousOperations(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAllPreviousOperations.BackColorChanged, cbxAllPreviousOperations.LocationChanged, cbxAllPreviousOperations.SizeChanged, cbxAllPreviousOperations.TextChanged, cbxAllPreviousOperations.VisibleChanged
        ' VisibleChanged is also handled here, so showing or hiding the combo box also updates the
        ' overlay text box.
        UpdateComboText(tboxAllPreviousOperations, cbxAllPreviousOperations)
    End Sub


#End Region ' Update cbxAllPreviousOperations
#End Region ' tboxAllPreviousOperations

#Region "tboxOverrideMaxSlotDepth"
#Region " Update OverrideMaxSlotDepth "

    ''' <summary>
    ''' Copy tboxOverrideMaxSlotDepth with Text from OverrideMaxSlotDepth
    ''' Copy OverrideMaxSlotDepth with Height, Left, Top and Width form tboxOverrideMaxSlotDepth
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_OverrideMaxSlotDepth(ByVal sender As Object, ByVal e As System.EventArgs) Handles OverrideMaxSlotDepth.BackColorChanged, OverrideMaxSlotDepth.LocationChanged, OverrideMaxSlotDepth.SizeChanged, OverrideMaxSlotDepth.TextChanged, OverrideMaxSlotDepth.VisibleChanged
        UpdateComboText(tboxOverrideMaxSlotDepth, OverrideMaxSlotDepth)
    End Sub

#End Region ' Update OverrideMaxSlotDepth
#End Region ' tboxOverrideMaxSlotDepth

#Region "tboxOverrideSlotFeedrate"
#Region " Update OverrideSlotFeedrate "

    ''' <summary>
    ''' Copy tboxOverrideSlotFeedrate with Text from OverrideSlotFeedrate
    ''' Copy OverrideSlotFeedrate with Height, Left, Top and Width form tboxOverrideSlotFeedrate
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_OverrideSlotFeedrate(ByVal sender As Object, ByVal e As System.EventArgs) Handles OverrideSlotFeedrate.BackColorChanged, OverrideSlotFeedrate.LocationChanged, OverrideSlotFeedrate.SizeChanged, OverrideSlotFeedrate.TextChanged, OverrideSlotFeedrate.VisibleChanged
        UpdateComboText(tboxOverrideSlotFeedrate, OverrideSlotFeedrate)
    End Sub
#End Region ' Update OverrideSlotFeedrate
#End Region ' tboxOverrideSlotFeedrate

#Region " Update SideMillStepOver_Override "

    ''' <summary>
    ''' Copy tboxSideMillStepOver_Override with Text from SideMillStepOver_Override
    ''' Copy SideMillStepOver_Override with Height, Left, Top and Width form tboxSideMillStepOver_Override
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_SideMillStepOver_Override(ByVal sender As Object, ByVal e As System.EventArgs) Handles SideMillStepOver_Override.BackColorChanged, SideMillStepOver_Override.LocationChanged, SideMillStepOver_Override.SizeChanged, SideMillStepOver_Override.TextChanged, SideMillStepOver_Override.VisibleChanged
        UpdateComboText(tboxSideMillStepOver_Override, SideMillStepOver_Override)
    End Sub
#End Region ' Update SideMillStepOver_Override

#Region " Update Override_Ramp "

    ''' <summary>
    ''' Copy tboxOverride_Ramp with Text from Override_Ramp
    ''' Copy Override_Ramp with Height, Left, Top and Width form tboxOverride_Ramp
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_Override_Ramp(ByVal sender As Object, ByVal e As System.EventArgs) Handles Override_Ramp.BackColorChanged, Override_Ramp.LocationChanged, Override_Ramp.SizeChanged, Override_Ramp.TextChanged, Override_Ramp.VisibleChanged
        UpdateComboText(tboxOverride_Ramp, Override_Ramp)
    End Sub
#End Region ' Update Override_Ramp

#Region " Update Incr_Depth_of_Cut "

    ''' <summary>
    ''' Copy tboxIncr_Depth_of_Cut with Text from Incr_Depth_of_Cut
    ''' Copy Incr_Depth_of_Cut with Height, Left, Top and Width form tboxIncr_Depth_of_Cut
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_Incr_Depth_of_Cut(ByVal sender As Object, ByVal e As System.EventArgs) Handles Incr_Depth_of_Cut.BackColorChanged, Incr_Depth_of_Cut.LocationChanged, Incr_Depth_of_Cut.SizeChanged, Incr_Depth_of_Cut.TextChanged, Incr_Depth_of_Cut.VisibleChanged
        UpdateComboText(tboxIncr_Depth_of_Cut, Incr_Depth_of_Cut)
    End Sub

#End Region ' Update Incr_Depth_of_Cut
#Region " Update FinalStepHeight "

    ''' <summary>
    ''' Copy tboxFinalStepHeight with Text from cbxFinalStepHeight
    ''' Copy cbxFinalStepHeight with Height, Left, Top and Width form tboxFinalStepHeight
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Update_FinalStepHeight(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxFinalStepHeight.BackColorChanged, cbxFinalStepHeight.LocationChanged, cbxFinalStepHeight.SizeChanged, cbxFinalStepHeight.TextChanged, cbxFinalStepHeight.VisibleChanged
        UpdateComboText(tboxFinalStepHeight, cbxFinalStepHeight)
    End Sub

#End Region ' Update FinalStepHeight

#Region "tboxToolName ButtonPress Processing"
    Private Sub tboxToolName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxToolName.KeyDown
        ' The Escape handling gets the key event before ProcessKeyDown sees the same event.
        OverrideTextBoxEscapeKey(e, ToolName)
        ProcessKeyDown(tboxToolName, e, Technology_User)
    End Sub
#End Region '   ' tboxToolName

#Region "tboxUseFeedAndSpeed ButtonPress Processing"
    Private Sub tboxUseFeedAndSpeed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxUseFeedAndSpeed.KeyDown
        OverrideTextBoxEscapeKey(e, UseFeedAndSpeed)
        ProcessKeyDown(tboxUseFeedAndSpeed, e, Technology_User)
    End Sub
#End Region '   ' tboxUseFeedAndSpeed



#Region "tboxSideMillStepOver_Override ButtonPress Processing"
#Region "Toolpath_CCW_KeyDown"
    Private Sub Toolpath_CCW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Toolpath_CCW.KeyDown
        OverridePictureBoxEscapeKey(e, pnlClimbConventional_Image)
    End Sub
#End Region '   ' Toolpath_CCW

#Region "SideMillOnly_KeyDown"
    Private Sub SideMillOnly_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SideMillOnly.KeyDown
        OverridePictureBoxEscapeKey(e, pnlSideMill_Image)
    End Sub
#End Region '   ' SideMillOnly

#Region "tboxOverrideMaxSlotDepth ButtonPress Processing"
    Private Sub tboxOverrideMaxSlotDepth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxOverrideMaxSlotDepth.KeyDown
        OverrideTextBoxEscapeKey(e, OverrideMaxSlotDepth)
    End Sub
#End Region '   ' tboxOverrideMaxSlotDepth

#Region "tboxOverrideSlotFeedrate ButtonPress Processing"
    Private Sub tboxOverrideSlotFeedrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxOverrideSlotFeedrate.KeyDown
        OverrideTextBoxEscapeKey(e, OverrideSlotFeedrate)
    End Sub
#End Region '   ' tboxOverrideSlotFeedrate


#Region "tboxSideMillStepOver_Override ButtonPress Processing"
    Private Sub tboxSideMillStepOver_Override_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxSideMillStepOver_Override.KeyDown
        OverrideTextBoxEscapeKey(e, SideMillStepOver_Override)
    End Sub
#End Region '   ' tboxSideMillStepOver_Override


#Region "tboxOverride_Ramp ButtonPress Processing"
    Private Sub tboxOverride_Ramp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxOverride_Ramp.KeyDown
        OverrideTextBoxEscapeKey(e, Override_Ramp)
    End Sub
#End Region '   ' tboxOverride_Ramp


#Region "Plunge_Type ButtonPress Processing"
    Private Sub Plunge_Type_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Plunge_Type.KeyDown
        OverridePictureBoxEscapeKey(e, pnlRampHelix_Image)
        ' After Escape restores Plunge_Type, box 8 goes back to the height saved in
        ' boxMillPocket_8_size.Text. The boxes below are then restacked in the order 9, 10,
        ' AccuracyBox, 7.
        If (IsEscKey(e)) Then
            boxMillPocket_8.Height = CInt(boxMillPocket_8_size.Text)
            ' Each box starts 5 pixels below the bottom of the one above it. With box 8 at Top 100
            ' and Height 60, box 9 moves to Top 165.
            boxMillPocket_9.Top = boxMillPocket_8.Top + boxMillPocket_8.Height + 5
            boxMillPocket_10.Top = boxMillPocket_9.Top + boxMillPocket_9.Height + 5
            AccuracyBox.Top = boxMillPocket_10.Top + boxMillPocket_10.Height + 5
            boxMillPocket_7.Top = AccuracyBox.Top + AccuracyBox.Height + 5
        End If
    End Sub
#End Region '   ' Plunge_Type

#Region "tboxIncr_Depth_of_Cut ButtonPress Processing"
    Private Sub tboxIncr_Depth_of_Cut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxIncr_Depth_of_Cut.KeyDown
        OverrideTextBoxEscapeKey(e, Incr_Depth_of_Cut)
    End Sub
#End Region '   ' tboxIncr_Depth_of_Cut

#Region "tboxFinalStepHeight ButtonPress Processing"
    Private Sub tboxFinalStepHeight_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxFinalStepHeight.KeyDown
        OverrideTextBoxEscapeKey(e, cbxFinalStepHeight)
    End Sub
#End Region '   ' tboxFinalStepHeight

#Region "tboxToolPathBoundary ButtonPress Processing"
    Private Sub tboxToolPathBoundary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxToolPathBoundary.KeyDown
        OverrideTextBoxEscapeKey(e, cbxToolPathBoundary)
    End Sub
#End Region '   ' tboxToolPathBoundary

#Region "txtBoundaryFeature ButtonPress Processing"

    Private Sub txtBoundaryFeature_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBoundaryFeature.KeyDown
        ProcessKeyDown(txtBoundaryFeature, e, Technology_User)
    End Sub
#End Region '   ' txtBoundaryFeature

#Region "txtProfileOffset ButtonPress Processing"

    Private Sub txtProfileOffset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProfileOffset.KeyDown
        ProcessKeyDown(txtProfileOffset, e, Technology_User)
    End Sub
#End Region '   ' txtProfileOffset


#Region "Machining_Priority ButtonPress Processing"
    Private Sub Machining_Priority_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Machining_Priority.KeyDown
        OverridePictureBoxEscapeKey(e, pnlRegionZLevel_Image)
        If (IsEscKey(e)) Then
            ' The height is recomputed from the layout instead of read from a saved size.
            boxMillPocket_13.Height = boxMillPocket_13_HSize()
        End If
    End Sub
#End Region '   ' Machining_Priority

#End Region


#Region "boxMillPocket_1 - Characteristics"

    Private Sub boxMillPocket_1_Appearance()

        '
        '=================  Setup Mill Pocket Form Format
        '
        InitializeGroupBox(m_Appearance, boxMillPocket_1, btnMillPocket_1)

        '
        '=================  Place OperationName
        '
        Dim aTop As Integer = btnMillPocket_1.Height + m_Appearance.TopSpace
        Dim aLeft As Integer = btnMillPocket_1.Width
        FormatLine7(aTop, aLeft, m_Appearance, OperationName)
        ' The height is set only after OperationName is placed, because boxMillPocket_1_HSize
        ' reads OperationName's Top and Height.
        boxMillPocket_1.Height = boxMillPocket_1_HSize()

        '
        '================= Resize notifier
        '
        boxMillPocket_1_size.Text = boxMillPocket_1_HSize()

    End Sub

    '
    '============================= PLACEHOLDER: boxMillPocket_1 Size
    '
    Private Function boxMillPocket_1_HSize() As Integer

        '
        '============================= Define total height for boxMillPocket_1
        '
        Dim Height As Integer = OperationName.Top + OperationName.Height + m_Appearance.TopSpace
        ' The box height is the bottom of OperationName plus one TopSpace margin. Top 30, Height
        ' 20 and TopSpace 6 give 56.
        Return Height
    End Function

    Private Sub boxMillPocket_1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_1.Paint
        ' The border is redrawn on every paint.
        Call DrawBoxBorder(boxMillPocket_1, e)
    End Sub

#End Region

#Region "boxMillPocket_2 - Mill Pocket Tools and Cutting Data"

    Private Sub boxMillPocket_2_Appearance()

        InitializeGroupBox(m_Appearance, boxMillPocket_2, btnMillPocket_2)

        '
        '=================  Place ToolName Combobox in the second vertical location in boxMillPocket_2
        '
        Dim aTop As Integer = btnMillPocket_2.Top + btnMillPocket_2.Height + m_Appearance.TopSpace2
        Dim aLeft As Integer = btnMillPocket_2.Width
        FormatLine8(aTop, aLeft, m_Appearance, lbl_MillPocket_1, ToolName, btnMillPocket_8)
        ' The height is taken after FormatLine8 has placed ToolName, whose bottom edge the size
        ' function reads.
        boxMillPocket_2.Height = boxMillPocket_2_HSize()

        '
        '================= Resize notifier
        '
        boxMillPocket_2_size.Text = boxMillPocket_2_HSize()

    End Sub

    '
    '============================= PLACEHOLDER: boxMillPocket_2 Size
    '
    Private Function boxMillPocket_2_HSize() As Integer

        '
        '============================= Define total height for boxMillPocket_2
        '
        Dim Height As Integer = ToolName.Top + ToolName.Height + m_Appearance.TopSpace
        ' The box ends one TopSpace below ToolName's bottom edge.
        Return Height
    End Function


    Private Sub boxMillPocket_2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxMillPocket_2.Paint
        Call DrawBoxBorder(boxMillPocket_2, e)
    End Sub

#End Region

#Region "boxWorkSetup - Work Setup"

    Private Sub boxWorkSetup_Appearance()

        InitializeGroupBox(m_Appearance, boxWorkSetup, btnWorkSetup)

        '
        '=================  Place SpindleName Combobox in first vertical location in boxWorkSetup
        '
        Dim aTop As Integer = btnWorkSetup.Top + btnWorkSetup.Height + m_Appearance.TopSpace2
        Dim aLeft As Integer = btnWorkSetup.Width
        FormatLine1(aTop, aLeft, m_Appearance, lblSpindleName, cboxSpindleName, 0)

        '
        '=================  Place HeadID Combobox in second vertical location in boxWorkSetup
        '
        aTop = aTop + cboxSpindleName.Height + m_Appearance.TopSpace2
        ' aTop builds on the previous row, so HeadID sits one TopSpace2 below the bottom of the
        ' spindle combo box.
        FormatLine1(aTop, aLeft, m_Appearance, lblHeadID, cboxHeadID, 0)

        '
        '=================  Prepare screen for display
        '
        boxWorkSetup.Height = boxWorkSetup_HSize()

        '
        '================= Resize notifier
        '
        boxWorkSetup_size.Text = boxWorkSetup_HSize()

    End Sub

    '
    '============================= PLACEHOLDER: boxWorkSetup Size
    '
    Private Function boxWorkSetup_HSize() As Integer

        '
        '============================= Define total height for boxWorkSetup
        '
        Dim Height = cboxHeadID.Top + cboxHeadID.Height + m_Appearance.TopSpace
        ' The box ends one TopSpace below cboxHeadID, the lowest control. If another row is added
        ' below it, this function must measure that row instead.
        Return Height
    End Function

    Private Sub boxWorkSetup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles boxWorkSetup.Paint
        Call DrawBoxBorder(boxWorkSetup, e)
    End Sub


#End Region

End Class
