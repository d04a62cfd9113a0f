''' <summary>
''' Shared WinForms helpers for the add-in's parameter forms: they place labels, text boxes, combos
''' and group boxes on fixed offsets, classify controls by the type words in their Tag, and move
''' control values between a form and an Esprit operation's technology. GetFormControls builds the
''' shared control array, sorted by TabIndex. InitializeFormWithTechnology fills those controls from
''' the technology and prunes stale list entries, InitializeFormControls_Save snapshots their text
''' into a parallel array, and SaveFormToTechnology writes them back. The Update, Reset and Equal
''' helpers compare a control with the snapshot at the same index to tell computed values from hand
''' edits. A "Master" tag prefix decides which field of a linked pair drives the other, and
''' MenuPanel draws a vertical strip of rotated-text tabs that reports the clicked index.
''' </summary>
Module Utilities_Form

    ''' <summary>
    ''' Custom .NET numeric pattern used wherever a real is shown: up to twelve integer digits and
    ''' six decimals, all optional, so 12.3456789 becomes "12.345679", 0.25 becomes ".25" and zero
    ''' becomes an empty string, which is why FormatDouble and EvaluateInputEquation special-case
    ''' zero.
    ''' </summary>
    Public g_TextFormat As String = "############.######"

    ''' <summary>
    ''' Spacing values shared by the FormatLine layout routines; only the fields set in
    ''' InitializeGroupAppearance have defaults, the rest stay zero.
    ''' </summary>
    Public Structure GroupAppearance
        Dim FormWidth As Integer          ' Width of the whole form
        Dim TopBorder As Integer          ' Space bewtween top of form and top of group box
        Dim SideBorder As Integer         ' Distance between sides of form and sides of group_box
        Dim boxLeft As Integer            ' Left position of group_box
        Dim btnHeight As Integer          ' Height of the button on group_box
        Dim TopSpace As Integer
        ''' <summary>
        ''' Used horizontally: side-by-side inputs are separated by twice this value, and it is the
        ''' right margin in FormatLine1, 5, 6, 8 and 10.
        ''' </summary>
        Dim TopSpace2 As Integer
        ''' <summary>
        ''' Also the right margin in FormatLine3 and FormatLine4 and both margins in FormatLine7.
        ''' </summary>
        Dim SideSpace0 As Integer         ' Space between the layering of forms
        ''' <summary>
        ''' Left edge of every row's first label.
        ''' </summary>
        Dim SideSpace1 As Integer
        ''' <summary>
        ''' Left edge of the second label in FormatLine9.
        ''' </summary>
        Dim SideSpace2 As Integer
        ''' <summary>
        ''' Left edge where a row's inputs start, 200 by default.
        ''' </summary>
        Dim SideSpace3 As Integer
        Dim top1 As Integer
    End Structure

    ''' <summary>
    ''' Fills the fixed spacing values; run it before InitializeGroupBox or any FormatLine routine,
    ''' since an uninitialized structure has every field at zero and would put every label and input
    ''' at x = 0.
    ''' </summary>
    Public Sub InitializeGroupAppearance(ByRef Appearance As GroupAppearance)
        With Appearance
            .FormWidth = 666
            .TopBorder = 2
            .SideBorder = 3
            .btnHeight = 23
            .boxLeft = 6
            .SideSpace0 = 15
            .SideSpace1 = 20
            .SideSpace2 = 90
            .SideSpace3 = 200
            .TopSpace = 10
            .TopSpace2 = 5
        End With
    End Sub

    ''' <summary>
    ''' Sizes a group box and its button from the shared appearance: the box spans FormWidth and the
    ''' button is inset by SideBorder on both sides, so with the defaults the box is 666 wide and
    ''' the button starts at x = 3 and is 666 − 2·3 = 660 wide and 23 high.
    ''' </summary>
    Public Sub InitializeGroupBox(ByRef appearance As GroupAppearance, ByRef gBox As GroupBox, ByRef gButton As Button)
        gBox.Width = appearance.FormWidth
        gBox.BackColor = vmlGroupBox
        gBox.Left = appearance.boxLeft
        gButton.BackColor = vmlButton
        gButton.Top = appearance.TopBorder
        gButton.Left = appearance.SideBorder
        gButton.Width = gBox.Width - 2 * appearance.SideBorder
        gButton.Height = appearance.btnHeight
    End Sub

    ''' <summary>
    ''' Returns 0.0 for any text IsNumeric rejects, such as empty text or letters, instead of
    ''' throwing, so callers can read partly typed fields.
    ''' </summary>
    Public Function ForceToDouble(ByVal Value As String) As Double

        If IsNumeric(Value) Then
            ForceToDouble = Convert.ToDouble(Value)
        Else
            ForceToDouble = 0.0
        End If
    End Function

    Public Function ForceToInteger(ByVal Value As String) As Integer

        If IsNumeric(Value) Then
            ' Goes through Double first so text such as "12.7" is accepted; Convert.ToInt32 then
            ' rounds half to even, giving 2 for "2.5" and 4 for "3.5".
            ForceToInteger = Convert.ToInt32(Convert.ToDouble(Value))
        Else
            ForceToInteger = 0
        End If
    End Function

    ''' <summary>
    ''' Treats blank text and the exact spellings "0" and "0.0" as empty after trimming; other zero
    ''' forms such as "0.00" or "-0" count as non-empty.
    ''' </summary>
    Public Function IsNull(ByVal Value As String) As Boolean

        Dim chValue As String
        chValue = Trim(Value)
        IsNull = (chValue = "" Or chValue = "0" Or chValue = "0.0")
    End Function

    Public Function FormatDouble(ByVal Value As Double) As String

        ' Values within vmlTolerance_Zero of zero return "0.0" because g_TextFormat, having only
        ' optional digits, would render zero as an empty string.
        If System.Math.Abs(Value) < vmlTolerance_Zero Then
            FormatDouble = "0.0"
        Else
            FormatDouble = Format$(Value, g_TextFormat)
        End If
    End Function

    ''' <summary>
    ''' String overload: numeric text is reformatted through g_TextFormat, so "3.50000000" becomes
    ''' "3.5". Anything else, including empty text, comes back unchanged, and unlike the Double
    ''' overload the text "0" comes back empty.
    ''' </summary>
    Public Function FormatDouble(ByVal Value As String) As String

        FormatDouble = Value
        If IsNumeric(Value) Then
            FormatDouble = Format$(Convert.ToDouble(Value), g_TextFormat)
        End If
    End Function

    ''' <summary>
    ''' One label-plus-combo row at the given Top: the label sits at SideSpace1 and the combo runs
    ''' from SideSpace3 plus Indent to TopSpace2 short of Width. With Width 600 and no indent the
    ''' combo spans x = 200 to 595, 395 wide.
    ''' </summary>
    Public Sub FormatLine1(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label As Label, ByRef Combo As ComboBox, Optional ByVal Indent As Integer = 0)

        With Appearance
            Label.Top = Top
            Label.Left = .SideSpace1

            Combo.Top = Top
            Combo.Left = .SideSpace3 + Indent
            Combo.Width = Width - Combo.Left - .TopSpace2
        End With
    End Sub

    ''' <summary>
    ''' A row with a label and two equal text boxes separated by 2·TopSpace2; Indent1 moves the
    ''' first box right and Indent2 trims the shared width. With Width 600 and no indents, t1 =
    ''' 0.5·(600 − 200 − 0 − 10) = 195, so the boxes span 200–395 and 405–600.
    ''' </summary>
    Public Sub FormatLine2(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Text1 As TextBox, ByRef Text2 As TextBox, Optional ByVal Indent1 As Integer = 0, Optional ByVal Indent2 As Integer = 0)
        Dim t1 As Integer

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3 + Indent1
            ' Assigning the Double product to an Integer rounds half to even, so 195.5 becomes 196
            ' and 196.5 becomes 196.
            t1 = 0.5 * (Width - Text1.Left - Indent2 - 2 * .TopSpace2)
            Text1.Width = t1

            Text2.Top = Top
            Text2.Left = Text1.Left + Text1.Width + 2 * .TopSpace2
            Text2.Width = t1
        End With
    End Sub

    ''' <summary>
    ''' A row with a label, one text box from SideSpace3 to SideSpace0 short of Width, and a second
    ''' label placed at the box's right end; with Width 600 the box spans 200–585 and Label2 starts
    ''' at 585.
    ''' </summary>
    Public Sub FormatLine3(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Text1 As TextBox, ByRef Label2 As Label)

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3
            Text1.Width = Width - Text1.Left - .SideSpace0

            ' Label2's Top is offset from the row Top by half the difference between the current
            ' heights of Text1 and Label2, so both heights must be final before this runs.
            Label2.Top = Top - 0.5 * (Text1.Height - Label2.Height)
            Label2.Left = Text1.Left + Text1.Width
        End With
    End Sub

    ''' <summary>
    ''' Like FormatLine2, but SideSpace0 is held back on the right for Label2 instead of Indent2.
    ''' With Width 600, t1 = 0.5·(600 − 200 − 15 − 10) = 187.5, stored as 188; the boxes span
    ''' 200–388 and 398–586 and Label2 starts at 586.
    ''' </summary>
    Public Sub FormatLine4(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Text1 As TextBox, ByRef Text2 As TextBox, ByRef Label2 As Label, Optional ByVal Indent As Integer = 0)
        Dim t1 As Integer

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3 + Indent
            t1 = 0.5 * (Width - Text1.Left - .SideSpace0 - 2 * .TopSpace2)
            Text1.Width = t1

            Text2.Top = Top
            Text2.Left = Text1.Left + Text1.Width + 2 * .TopSpace2
            Text2.Width = t1

            Label2.Top = Top - 0.5 * (Text2.Height - Label2.Height)
            Label2.Left = Text2.Left + Text2.Width
        End With
    End Sub

    ''' <summary>
    ''' Two-box row where Label2 fits inside the second box's share: Text2 is shortened by Label2's
    ''' current width and Label2 sits at its end, so the row's outer edges line up with a
    ''' FormatLine2 row of the same Width and indents.
    ''' </summary>
    Public Sub FormatLine4_B(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Text1 As TextBox, ByRef Text2 As TextBox, ByRef Label2 As Label, _
    Optional ByVal Indent1 As Integer = 0, Optional ByVal Indent2 As Integer = 0)
        Dim t1 As Integer

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3 + Indent1
            t1 = 0.5 * (Width - Text1.Left - Indent2 - 2 * .TopSpace2)
            Text1.Width = t1

            Text2.Top = Top
            Text2.Left = Text1.Left + Text1.Width + 2 * .TopSpace2
            Text2.Width = t1 - Label2.Width

            Label2.Top = Top - 0.5 * (Text2.Height - Label2.Height)
            Label2.Left = Text2.Left + Text2.Width
        End With
    End Sub


    ''' <summary>
    ''' Single text-box counterpart of FormatLine1: the box runs from SideSpace3 plus Indent to
    ''' TopSpace2 short of Width.
    ''' </summary>
    Public Sub FormatLine5(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label As Label, ByRef Text1 As TextBox, Optional ByVal Indent As Integer = 0)

        With Appearance
            Label.Top = Top
            Label.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3 + Indent
            Text1.Width = Width - Text1.Left - .TopSpace2
        End With
    End Sub

    ''' <summary>
    ''' Label, text box and trailing button: the box is shortened by the button's current width and
    ''' TopSpace2, and the button sits flush against its right end. Width 600 with a 25-wide button
    ''' gives a box at 200–570 and a button at 570–595.
    ''' </summary>
    Public Sub FormatLine6(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Text1 As TextBox, ByRef Button As Button)

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Text1.Top = Top
            Text1.Left = .SideSpace3
            Text1.Width = Width - Text1.Left - Button.Width - .TopSpace2

            ' The button is shifted vertically by half the height difference between the text box
            ' and the button, using their current heights.
            Button.Top = Top - 0.5 * (Text1.Height - Button.Height)
            Button.Left = Text1.Left + Text1.Width
        End With
    End Sub

    ''' <summary>
    ''' Full-width text box without a label, inset SideSpace0 on both sides, so it spans 15 to Width
    ''' − 15.
    ''' </summary>
    Public Sub FormatLine7(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, ByRef Text1 As TextBox)

        With Appearance
            Text1.Top = Top
            Text1.Left = .SideSpace0
            Text1.Width = Width - Text1.Left - .SideSpace0
        End With
    End Sub

    ''' <summary>
    ''' Combo-box counterpart of FormatLine6, with the same width arithmetic and the button flush
    ''' against the combo's right end.
    ''' </summary>
    Public Sub FormatLine8(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Combo As ComboBox, ByRef Button As Button)

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Combo.Top = Top
            Combo.Left = .SideSpace3
            Combo.Width = Width - Combo.Left - Button.Width - .TopSpace2

            Button.Top = Top - 0.5 * (Combo.Height - Button.Height)
            Button.Left = Combo.Left + Combo.Width
        End With
    End Sub

    ''' <summary>
    ''' FormatLine2 with an extra label at SideSpace2, between the first label and the boxes; the
    ''' box widths use the same formula and rounding.
    ''' </summary>
    Public Sub FormatLine9(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef Label2 As Label, ByRef Text1 As TextBox, ByRef Text2 As TextBox, _
    Optional ByVal Indent1 As Integer = 0, Optional ByVal Indent2 As Integer = 0)

        Dim t1 As Integer

        With Appearance
            Label1.Top = Top
            Label1.Left = .SideSpace1

            Label2.Top = Top
            Label2.Left = .SideSpace2

            Text1.Top = Top
            Text1.Left = .SideSpace3 + Indent1
            t1 = 0.5 * (Width - Text1.Left - Indent2 - 2 * .TopSpace2)
            Text1.Width = t1

            Text2.Top = Top
            Text2.Left = Text1.Left + Text1.Width + 2 * .TopSpace2
            Text2.Width = t1
        End With
    End Sub

    ''' <summary>
    ''' Label plus fixed-height list box: the list is forced to 115 high, and the label's bottom is
    ''' placed at the list's vertical middle. A 14-high label at Top 40 gets 40 + 57.5 − 14 = 83.5,
    ''' stored as 84.
    ''' </summary>
    Public Sub FormatLine10(ByVal Top As Integer, ByVal Width As Integer, ByRef Appearance As GroupAppearance, _
    ByRef Label1 As Label, ByRef List As ListBox)

        With Appearance
            List.Top = Top
            List.Left = .SideSpace3
            List.Width = Width - List.Left - .TopSpace2
            List.Height = 115

            Label1.Top = Top + 0.5 * List.Height - Label1.Height
            Label1.Left = .SideSpace1
        End With
    End Sub

    ''' <summary>
    ''' Compares each tab caption exactly with label in 1-based order and stops at the first hit;
    ''' the GoTo jumps past the fallback assignment, so a found index is kept.
    ''' </summary>
    Public Function DoesTabExist(ByRef App As Esprit.Application, ByVal label As String) As Integer
        ' RETURNS:    -666 - IF NO TAB HAS THE GIVEN LABEL
        '            TABNUM - INDEX OF TAB WITH THE GIVEN LABEL


        Dim aProjectManager As Esprit.ProjectManager
        Dim Tabs As Esprit.PMTabs
        Dim Tab As Esprit.PMTab

        Dim i As Integer

        aProjectManager = CType(App, Esprit.IDualApplication).ProjectManager
        Tabs = CType(aProjectManager, Esprit.IProjectManager).PMTabs
        With CType(Tabs, Esprit.IPMTabs)
            For i = 1 To .Count
                Tab = .Item(i)
                If CType(Tab, Esprit.IPMTab).Caption = label Then
                    DoesTabExist = i
                    GoTo BYE
                End If
            Next
        End With
        DoesTabExist = -666
BYE:
    End Function


    ''' <summary>
    ''' Classifies a control by substrings of its Tag, so tags carrying a Master prefix, such as
    ''' "MasterReal", still count. A missing or empty Tag compares equal to Nothing in VB and gives
    ''' False.
    ''' </summary>
    Public Function BasicControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            BasicControl = False
        Else
            BasicControl = tg.Contains("Real") Or tg.Contains("Integer") Or tg.Contains("String")
        End If
    End Function

    ''' <summary>
    ''' True for Real or Integer tags, the ones ValidateControlInput, EvaluateInputEquation and
    ''' ComputeCutSpeedPair's callers treat as numeric.
    ''' </summary>
    Public Function NumberControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            NumberControl = False
        Else
            NumberControl = tg.Contains("Real") Or tg.Contains("Integer")
        End If
    End Function

    ''' <summary>
    ''' A tag containing several type words satisfies several of these tests; SaveFormToTechnology
    ''' checks Real, then Integer, then String, so the first match decides how it is stored.
    ''' </summary>
    Public Function RealControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            RealControl = False
        Else
            RealControl = tg.Contains("Real")
        End If
    End Function

    Public Function IntegerControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            IntegerControl = False
        Else
            IntegerControl = tg.Contains("Integer")
        End If
    End Function

    Public Function StringControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            StringControl = False
        Else
            StringControl = tg.Contains("String")
        End If
    End Function

    ''' <summary>
    ''' Because Contains is used, this also matches "Island_Key" tags.
    ''' </summary>
    Public Function IslandControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            IslandControl = False
        Else
            IslandControl = tg.Contains("Island")
        End If
    End Function

    ''' <summary>
    ''' Also matches "Operation_ID" tags.
    ''' </summary>
    Public Function OperationControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            OperationControl = False
        Else
            OperationControl = tg.Contains("Operation")
        End If
    End Function

    ''' <summary>
    ''' Defines which childless controls GetAllFormControls collects and which can take a Master
    ''' prefix: any value, island or operation tag.
    ''' </summary>
    Public Function SomethingControl(ByRef aControl As Control) As Boolean
        SomethingControl = BasicControl(aControl) Or IslandControl(aControl) Or OperationControl(aControl)
    End Function

    ''' <summary>
    ''' The Master marker is a "Master" prefix that MakeMasterControl adds to the Tag; the Compute
    ''' pair routines use it to decide which field of a pair drives the other.
    ''' </summary>
    Public Function MasterControl(ByRef aControl As Control) As Boolean
        Dim tg As String = aControl.Tag
        If tg = Nothing Then
            MasterControl = False
        Else
            MasterControl = tg.Contains("Master")
        End If
    End Function

    ''' <summary>
    ''' Only MasterControl's text is tested, so when both controls are blank the second argument
    ''' becomes master. Both calls are needed because each one changes only one control's tag.
    ''' </summary>
    Public Sub MakeMasterSlaveControl(ByRef MasterControl As Control, ByRef SlaveControl As Control)
        ' MAKE THE EMPTY CONTROL THE SLAVE
        If Trim(MasterControl.Text) = "" Then
            MakeMasterControl(SlaveControl)
            MakeSlaveControl(MasterControl)
        Else
            MakeMasterControl(MasterControl)
            MakeSlaveControl(SlaveControl)
        End If
    End Sub

    ''' <summary>
    ''' Adds the prefix once: the MasterControl test keeps repeated calls from giving
    ''' "MasterMasterReal", and controls without a recognized tag are left alone. "Real" becomes
    ''' "MasterReal".
    ''' </summary>
    Public Sub MakeMasterControl(ByRef aControl As Control)
        If SomethingControl(aControl) And Not MasterControl(aControl) Then
            aControl.Tag = "Master" + aControl.Tag
        End If
    End Sub

    ''' <summary>
    ''' Replace strips every "Master" occurrence, turning "MasterReal" back into "Real"; controls
    ''' that are not masters are untouched.
    ''' </summary>
    Public Sub MakeSlaveControl(ByRef aControl As Control)
        Dim tg As String
        If SomethingControl(aControl) And MasterControl(aControl) Then
            tg = aControl.Tag
            aControl.Tag = Replace(tg, "Master", "")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds AllControls from scratch: it is reset to Nothing, then every tagged childless
    ''' control under the form's top-level controls is inserted in TabIndex order, so the result
    ''' stays Nothing when no such control exists.
    ''' </summary>
    Public Sub GetFormControls(ByRef FormControls As Control.ControlCollection, ByRef AllControls() As Control)
        Dim aControl As Control

        AllControls = Nothing
        ' GET EVERY NON-CONTAINER CONTROL
        For Each aControl In FormControls
            GetAllFormControls(aControl, AllControls)
        Next
    End Sub

    ''' <summary>
    ''' Recursive descent: a control with children is treated as a container and only its
    ''' descendants are considered, so a tagged container is never collected itself; a childless
    ''' control is kept only if SomethingControl accepts its tag.
    ''' </summary>
    Private Sub GetAllFormControls(ByRef aControl As Control, ByRef AllControls() As Control)
        Dim SubControl As Control

        If aControl.Controls.Count = 0 Then
            If SomethingControl(aControl) Then
                InsertControl(aControl, AllControls)
            End If
        Else
            For Each SubControl In aControl.Controls
                GetAllFormControls(SubControl, AllControls)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first Real or Integer control whose text IsNumeric rejects and True
    ''' when all pass; other controls are ignored. The array must hold at least one element, since
    ''' UBound is taken directly.
    ''' </summary>
    Public Function ValidateControlInput(ByRef AllControls() As Control) As Boolean
        Dim i As Integer

        ValidateControlInput = False
        For i = 0 To UBound(AllControls)
            If NumberControl(AllControls(i)) Then
                If Not IsNumeric(AllControls(i).Text) Then GoTo BYE
            End If
        Next
        ValidateControlInput = True
BYE:
    End Function

    ''' <summary>
    ''' Keeps AllControls sorted by ascending TabIndex. The scan stops at the first entry whose
    ''' TabIndex is at least the new one, or ends one past the last index when there is none; the
    ''' array grows by one and entries from that point shift right. Inserting TabIndex 5 into [2, 5,
    ''' 9] stops at i = 1 and gives [2, new 5, old 5, 9], so a newcomer goes before equal indices.
    ''' </summary>
    Public Sub InsertControl(ByRef aControl As Control, ByRef AllControls() As Control)
        Dim i As Integer
        Dim j As Integer

        If AllControls Is Nothing Then
            ReDim AllControls(0)
            i = 0
        Else
            For i = 0 To UBound(AllControls)
                If AllControls(i).TabIndex >= aControl.TabIndex Then Exit For
            Next
            ' Count is UBound + 1, so this adds exactly one slot at the end before the shift.
            ReDim Preserve AllControls(AllControls.Count)

            For j = UBound(AllControls) To i + 1 Step -1
                AllControls(j) = AllControls(j - 1)
            Next
        End If
        AllControls(i) = aControl
    End Sub


    ''' <summary>
    ''' Moves focus to the next eligible control after aControl in the sorted array, wrapping
    ''' around. N + 1 steps visit every other entry and finally aControl itself. An entry qualifies
    ''' if it is visible, enabled, has TabIndex above 0 and lies within its parent's current height.
    ''' With four controls and aControl at index 3, indices 0, 1, 2 and 3 are tried in that order.
    ''' </summary>
    Public Sub AdvanceFocus(ByRef aControl As Control, ByRef AllControls() As Control)
        Dim i As Integer
        Dim j As Integer
        Dim N As Integer

        If AllControls Is Nothing Then Exit Sub
        N = UBound(AllControls)
        ' The lookup is by Name; a control missing from the array returns the -666 marker and
        ' nothing happens.
        i = getFormControlsIndex(AllControls, aControl.Name)
        If i < 0 Then Exit Sub
        For j = i To i + N
            i = (i + 1) Mod AllControls.Count
            If AllControls(i).Visible And IsExpanded(AllControls(i)) And _
            AllControls(i).TabIndex > 0 And AllControls(i).Enabled Then
                AllControls(i).Focus()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' A control counts as expanded when its bottom edge fits inside its parent's height, so
    ''' shrinking a group box takes the controls below the new height out of AdvanceFocus. A control
    ''' at Top 40 and Height 20 needs a parent at least 60 high.
    ''' </summary>
    Public Function IsExpanded(ByRef aControl As Control) As Boolean
        IsExpanded = (aControl.Parent.Height >= aControl.Top + aControl.Height)
    End Function

    Public Function IsCollapsed(ByRef aControl As Control) As Boolean
        IsCollapsed = Not IsExpanded(aControl)
    End Function

    ''' <summary>
    ''' Key handler: on Esc it closes the sender's drop-down and sets SuppressKeyPress so the
    ''' keystroke is not passed on. A sender that is not a ComboBox fails the cast, and the Catch
    ''' swallows the error, leaving the key unhandled.
    ''' </summary>
    Public Sub OverrideComboBoxEscapeKey(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e IsNot Nothing Then

            If IsEscKey(e) Then

                Try

                    Dim aComboBox As ComboBox = sender

                    aComboBox.DroppedDown = False
                    e.SuppressKeyPress = True

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Esc handling, but it closes the combo passed in rather than the sender, so it can be
    ''' attached to another control's key event; a Nothing e is ignored.
    ''' </summary>
    Public Sub OverrideTextBoxEscapeKey(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef comboBox As ComboBox)

        If e IsNot Nothing Then

            If IsEscKey(e) Then

                comboBox.DroppedDown = False
                e.SuppressKeyPress = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Esc hides the given panel and consumes the key.
    ''' </summary>
    Public Sub OverridePictureBoxEscapeKey(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef Panel As Panel)

        If e IsNot Nothing Then

            If IsEscKey(e) Then

                Panel.Visible = False
                e.SuppressKeyPress = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads every control from the technology first, then reconciles the island and
    ''' previous-operation list boxes with the live document; the order matters because
    ''' GetSavedValues fills those lists and the synchronize steps then drop or rewrite stale
    ''' entries. A form without the island box skips that step, and one lacking either operation box
    ''' has the other cleared.
    ''' </summary>
    Public Sub InitializeFormWithTechnology(ByRef aDocument As Esprit.Document, ByRef FormControls() As Control, ByRef VMTechnology As EspritTechnology.Technology)
        Dim i As Integer
        Dim lbxIslands As String
        Dim lbxOpNames As String
        Dim lbxOpIDs As String

        ' INITIALIZE EACH CONTROL
        For i = 0 To UBound(FormControls)
            GetSavedValues(aDocument, FormControls(i), VMTechnology)
        Next

        lbxIslands = "lbxIslandFeatures"
        lbxOpNames = "lbxPreviousOperations"
        lbxOpIDs = "lbxPreviousOperations_ID"

        ' SYNCHRONIZE ISLANDS LISTBOX with ESPRIT DOCUMENT
        SynchronizeIslandBox(aDocument, FormControls, lbxIslands)

        ' SYNCHRONIZE PREVIOUS OPERATIONS LISTBOXES with ESPRIT DOCUMENT
        SynchronizeOperationBoxes(aDocument, FormControls, lbxOpNames, lbxOpIDs)
    End Sub

    ''' <summary>
    ''' Snapshots each control's Text into a parallel array with the same bounds; the Update, Equal
    ''' and Reset helpers read it at the same index, so it has to be rebuilt whenever FormControls
    ''' changes.
    ''' </summary>
    Public Sub InitializeFormControls_Save(ByRef FormControls() As Control, ByRef FormControls_Save() As String)
        Dim i As Integer

        ReDim FormControls_Save(UBound(FormControls))
        For i = 0 To UBound(FormControls)
            FormControls_Save(i) = FormControls(i).Text
        Next
    End Sub

    ''' <summary>
    ''' Linear search by Name that returns the first match's zero-based index, or -666 when nothing
    ''' matches; callers test for a non-negative result rather than for the marker itself.
    ''' </summary>
    Public Function getFormControlsIndex(ByRef FormControls() As Control, ByVal name As String) As Integer
        Dim i As Integer

        getFormControlsIndex = -666
        ' GET INDEX OF FORM CONTROL
        For i = 0 To FormControls.Count - 1
            If FormControls(i).Name = name Then
                getFormControlsIndex = i
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Writes text and a background colour to the named control, with the colour looked up in
    ''' vmlFormColors by icolor. Returns False and changes nothing when the name is not found.
    ''' </summary>
    Public Function SetFormControl(ByRef FormControls() As Control, ByVal name As String, ByVal value As String, ByVal icolor As String) As Boolean
        Dim i As Integer

        SetFormControl = False
        ' GET INDEX OF FORM CONTROL
        i = getFormControlsIndex(FormControls, name)
        If i >= 0 Then
            ' SET FORM CONTROL TO SPECIFIED VALUE
            FormControls(i).Text = value
            FormControls(i).BackColor = vmlFormColors(icolor)
            SetFormControl = True
        End If
    End Function

    ''' <summary>
    ''' Restores the snapshot text from the same index, relying on FormControls_save being parallel
    ''' to FormControls; the colour is not restored.
    ''' </summary>
    Public Function ResetFormControl(ByRef FormControls() As Control, ByRef FormControls_save() As String, ByVal name As String) As Boolean
        Dim i As Integer

        ResetFormControl = False
        ' GET INDEX OF FORM CONTROL
        i = getFormControlsIndex(FormControls, name)
        If i >= 0 Then
            ' RESET FORM CONTROL TO SAVED VALUE
            FormControls(i).Text = FormControls_save(i)
            ResetFormControl = True
        End If
    End Function

    ''' <summary>
    ''' Replaces the named list box's items with the trimmed values; the control found must be a
    ''' ListBox for the assignment to succeed. A Nothing values array leaves the box empty but still
    ''' returns True, and i is reused as the loop counter once the index is no longer needed.
    ''' </summary>
    Public Function SetListBoxControl(ByRef FormControls() As Control, ByVal name As String, ByRef values() As String) As Boolean
        Dim i As Integer
        Dim aListbox As ListBox

        SetListBoxControl = False
        ' GET INDEX OF FORM CONTROL
        i = getFormControlsIndex(FormControls, name)
        If i >= 0 Then
            aListbox = FormControls(i)
            ' SET FORM CONTROL TO SPECIFIED VALUES
            aListbox.Items.Clear()
            If Not values Is Nothing Then
                For i = 0 To values.Count - 1
                    aListbox.Items.Add(Trim(values(i)))
                Next
            End If
            SetListBoxControl = True
        End If
    End Function

    ''' <summary>
    ''' Copies the items into a string array; an empty list yields Nothing rather than a zero-length
    ''' array, so callers must test for Nothing.
    ''' </summary>
    Public Function GetListBoxItems(ByRef Listbox As ListBox) As String()
        Dim items() As String

        items = Nothing
        If Listbox.Items.Count > 0 Then
            ReDim items(Listbox.Items.Count - 1)
            For i As Integer = 0 To Listbox.Items.Count - 1
                items(i) = Listbox.Items.Item(i)
            Next
        End If
        Return items
    End Function

    ''' <summary>
    ''' Turns the ID list box into Operation objects: each item is converted to Int32 and looked up
    ''' in the document, IDs without a matching operation are skipped, and the array grows by one
    ''' per hit in list order. Returns Nothing when the list is empty or no ID resolves.
    ''' </summary>
    Public Function GetPreviousOperations(ByRef PreviousOperations_ID As ListBox, ByVal myDocument As Esprit.Document) As Esprit.Operation()
        Dim IDs() As Integer
        Dim i As Integer
        Dim opID As Integer
        Dim PreviousOperations() As Esprit.Operation
        Dim Operation As Esprit.Operation

        GetPreviousOperations = Nothing
        If PreviousOperations_ID.Items.Count > 0 Then
            PreviousOperations = Nothing
            For i = 0 To PreviousOperations_ID.Items.Count - 1
                ' Convert.ToInt32 throws on non-numeric items, so the list must hold only ID text.
                opID = Convert.ToInt32(PreviousOperations_ID.Items.Item(i))
                Operation = Utilities_API.GetOperationByID(myDocument, opID)
                If Not Operation Is Nothing Then
                    If PreviousOperations Is Nothing Then
                        ReDim PreviousOperations(0)
                    Else
                        ReDim Preserve PreviousOperations(PreviousOperations.Count)
                    End If
                    PreviousOperations(UBound(PreviousOperations)) = Operation
                End If
            Next
            GetPreviousOperations = PreviousOperations
        End If
    End Function

    ''' <summary>
    ''' Finds the operations listed as parents in Operation's own technology. The
    ''' "vml_lbxPreviousOperations_ID" parameter holds a "#"-joined ID string such as "#12#45#",
    ''' which ParseList splits. The document's operations are then scanned and kept when their ID,
    ''' as text, is one of the parsed entries, so the result follows document order and IDs that no
    ''' longer exist drop out. Returns Nothing if the parameter is missing, parses to nothing or
    ''' matches no operation.
    ''' </summary>
    Public Function GetParentOperations(ByRef aDocument As Esprit.Document, ByRef Operation As Esprit.Operation) As Esprit.Operation()
        Dim strPreviousOperationsID As String
        Dim Operations() As Esprit.Operation
        Dim operationNames() As String
        Dim opID As Integer
        Dim anOperation As Esprit.Operation
        Dim ID As Integer

        GetParentOperations = Nothing
        strPreviousOperationsID = GetOperationParameter(Operation, "vml_lbxPreviousOperations_ID")

        If strPreviousOperationsID Is Nothing Then Exit Function

        Operations = Nothing
        operationNames = Nothing
        ParseList(strPreviousOperationsID, "#", operationNames)

        If operationNames Is Nothing Then Exit Function

        ' GATHER UP OPERATIONS HAVING IDs MENTIONED IN PREVIOUS OPERATION NAMES
        For Each anOperation In aDocument.Operations
            ID = GetOperationID(anOperation)
            opID = ID
            If IsNumeric(opID) Then
                ' Contains on the string array compares whole entries, so ID 4 does not match an
                ' entry "45".
                If operationNames.Contains(Format$(opID)) Then
                    If Operations Is Nothing Then
                        ReDim Operations(0)
                    Else
                        ReDim Preserve Operations(Operations.Count)
                    End If
                    Operations(UBound(Operations)) = anOperation
                End If
            End If
        Next
        GetParentOperations = Operations
    End Function


    ''' <summary>
    ''' Reconciles the named island list box with the document. Each entry is unpacked into a name
    ''' and key; entries with a key are resolved by key, the others by name. Unresolved entries are
    ''' removed and resolved ones are rewritten with PackFeatureName, so after one pass every
    ''' remaining entry is in packed form. Returns quietly when the list box is not on the form.
    ''' </summary>
    Public Sub SynchronizeIslandBox(ByRef Document As Esprit.Document, ByRef FormControls() As Control, ByVal Name As String)
        Dim FeatureChain As Esprit.FeatureChain
        Dim islandname As String
        Dim islandkey As String
        Dim i As Integer
        Dim aListbox As ListBox

        ' GET IslandListbox FROM FORM CONTROLS
        i = getFormControlsIndex(FormControls, Name)
        islandname = Nothing
        islandkey = Nothing
        aListbox = Nothing
        If i >= 0 Then
            aListbox = FormControls(i)
        End If
        If aListbox Is Nothing Then Exit Sub

        'FOR EACH LISTBOX ITEM
        FeatureChain = Nothing
        ' Walks backwards so RemoveAt only shifts entries that have already been visited.
        For i = aListbox.Items.Count - 1 To 0 Step -1
            ' SEARCH ITEM BY KEY
            UnPackFeatureName(aListbox.Items(i), islandname, islandkey)
            If islandkey = "" Then
                FeatureChain = GetFeatureChainByName(islandname, Document)
            Else
                FeatureChain = GetFeatureChainByKey(islandkey, Document)
            End If

            ' IF NOT FOUND
            If FeatureChain Is Nothing Then

                ' DELETE LISTBOX ITEM
                aListbox.Items.RemoveAt(i)

                ' ELSE STANDARDIZE LISTBOX ITEM (MAKE SURE IT CONTAINS A KEY)
            Else
                aListbox.Items.Item(i) = PackFeatureName(FeatureChain)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cleans the previous-operation ID list and rebuilds the name list from it. IDs not found in
    ''' the document are removed, and when an ID repeats the later copy is removed, keeping the
    ''' first: [7, 3, 7] becomes [7, 3]. The name box is then refilled in ID order, skipping names
    ''' already present, so two operations sharing a name leave the name box shorter than the ID
    ''' box.
    ''' </summary>
    Public Sub SynchronizeOperationBoxes(ByRef Document As Esprit.Document, ByRef FormControls() As Control, ByVal OpName As String, ByVal OpID As String)
        Dim i As Integer
        Dim j As Integer
        Dim OpNameBox As ListBox
        Dim OpIDBox As ListBox
        Dim operation As Esprit.Operation

        ' FIND OPERATION NAME AND ID LISTBOXES IN FORM CONTROLS
        i = getFormControlsIndex(FormControls, OpName)
        j = getFormControlsIndex(FormControls, OpID)
        OpNameBox = Nothing
        OpIDBox = Nothing
        If i >= 0 Then OpNameBox = FormControls(i)
        If j >= 0 Then OpIDBox = FormControls(j)

        ' IF ONE IS MISSING
        If OpNameBox Is Nothing Or OpIDBox Is Nothing Then
            ' CLEAR WHATEVER'S THERE
            If Not OpNameBox Is Nothing Then OpNameBox.Items.Clear()
            If Not OpIDBox Is Nothing Then OpIDBox.Items.Clear()
            ' EXIT
            Exit Sub
        End If

        operation = Nothing

        ' GET RID OF INVALID OPERATION IDs IN ID LISTBOX
        ' GET RID OF DUPLICATE OPERATION IDs IN ID LISTBOX
        For i = OpIDBox.Items.Count - 1 To 0 Step -1
            operation = GetOperationByID(Document, CInt(OpIDBox.Items(i)))

            'IF OPERATION IS INVALID
            If operation Is Nothing Then

                ' DELETE CORRESPONDING ID LISTBOX ITEM
                OpIDBox.Items.RemoveAt(i)

            Else

                ' IF OPERATION ID IS A DUPLICATE
                For j = i - 1 To 0 Step -1
                    If OpIDBox.Items(i) = OpIDBox.Items(j) And i <> j Then
                        ' DELETE LISTBOX ITEMS
                        OpIDBox.Items.RemoveAt(i)
                        Exit For
                    End If

                Next j
            End If
        Next i

        ' Names are resolved again from the cleaned IDs, each of which was found in the first
        ' pass.
        OpNameBox.Items.Clear()
        For i = 0 To OpIDBox.Items.Count - 1
            operation = GetOperationByID(Document, CInt(OpIDBox.Items(i)))
            If Not OpNameBox.Items.Contains(operation.Name) Then
                OpNameBox.Items.Add(operation.Name)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes entries of the named list box for which DoesFeatureExist returns False, walking
    ''' backwards so removals do not skip items; the control found must be a ListBox for the CType,
    ''' and i is reused as the item counter.
    ''' </summary>
    Public Sub RemoveNonexistentFeatures(ByRef Document As Esprit.Document, ByRef FormControls() As Control, ByVal Name As String)
        Dim FeatureChain As Esprit.FeatureChain
        Dim i As Integer
        Dim dummy As Boolean

        ' GET FEATURE CHAIN LISTBOX FROM FORM CONTROLS
        i = getFormControlsIndex(FormControls, Name)
        If i >= 0 Then
            With CType(FormControls(i), ListBox)
                'FOR EACH LISTBOX ITEM
                For i = .Items.Count - 1 To 0 Step -1
                    ' IF FEATURE NOT FOUND
                    If Not DoesFeatureExist(Document, CStr(.Items(i))) Then
                        ' REMOVE ITEM FROM LISTBOX
                        .Items.RemoveAt(i)
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prunes a name box and an ID box whose entries correspond by position. If their counts differ
    ''' the pairing is lost, so both are emptied; otherwise each ID that no longer resolves is
    ''' removed together with the name at the same index, scanning from the end.
    ''' </summary>
    Public Sub RemoveNonexistentOperations(ByRef Document As Esprit.Document, ByRef FormControls() As Control, ByVal OpName As String, ByVal OpID As String)
        Dim i As Integer
        Dim j As Integer
        Dim opIDBox As ListBox
        Dim opNameBox As ListBox
        Dim operation As Esprit.Operation

        ' FIND OPERATION NAME AND ID LISTBOXES IN FORM CONTROLS
        i = getFormControlsIndex(FormControls, OpName)
        j = getFormControlsIndex(FormControls, OpID)
        operation = Nothing

        ' IF BOTH WERE FOUND
        If i >= 0 And j >= 0 Then
            opIDBox = FormControls(j)
            opNameBox = FormControls(i)

            ' IF LISTBOXES HAVE DIFFERENT NUMBER OF ITEMS
            If opNameBox.Items.Count <> opIDBox.Items.Count Then

                ' CLEAR BOTH LISTBOXES
                opNameBox.Items.Clear()
                opIDBox.Items.Clear()
                Exit Sub
            End If

            ' IF OPERATION IS INVALID
            For i = opIDBox.Items.Count - 1 To 0 Step -1
                operation = GetOperationByID(Document, CInt(opIDBox.Items(i)))
                If operation Is Nothing Then
                    ' DELETE CORRESPONDING ITEM IN OTHER LISTBOX
                    opNameBox.Items.RemoveAt(i)

                    ' AND OPERATION ID LISTBOX ITEM
                    opIDBox.Items.RemoveAt(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes a computed value into the named control and, only when it differs from the snapshot,
    ''' recolours the control and advances the snapshot. Writing "1200" over a snapshot of "1200"
    ''' keeps the current colour, while "1250" takes Color and becomes the new snapshot.
    ''' </summary>
    Public Sub UpdateControlText(ByRef FormControls() As Control, ByRef FormControls_Save() As String, _
    ByVal Name As String, ByVal Text As String, ByVal Color As System.Drawing.Color)
        Dim i As Integer

        ' GET TEXTBOX FROM FORM CONTROLS
        i = getFormControlsIndex(FormControls, Name)
        If i >= 0 Then
            ' INSERT COMPUTED TEXT
            FormControls(i).Text = Text

            ' IF TEXT HAS BEEN CHANGED BY HAND,
            If FormControls(i).Text <> FormControls_Save(i) Then

                ' IS DIFFERENT FROM COMPUTED TEXT

                ' UPDATE CONTROL COLOR
                FormControls(i).BackColor = Color

                ' UPDATE CONTROL SAVE VALUE
                FormControls_Save(i) = FormControls(i).Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recolours the named control only if its text has drifted from the snapshot, then accepts
    ''' that text as the new snapshot, so a second call without a further edit does nothing.
    ''' </summary>
    Public Sub UpdateControlColor(ByRef FormControls() As Control, ByRef FormControls_Save() As String, _
    ByVal Name As String, ByVal Color As System.Drawing.Color)
        Dim i As Integer

        ' GET TEXTBOX FROM FORM CONTROLS
        i = getFormControlsIndex(FormControls, Name)
        If i >= 0 Then
            ' IF TEXT HAS BEEN CHANGED BY HAND,
            If FormControls(i).Text <> FormControls_Save(i) Then

                ' IS DIFFERENT FROM COMPUTED TEXT

                ' UPDATE CONTROL COLOR
                FormControls(i).BackColor = Color

                ' UPDATE CONTROL SAVE VALUE
                FormControls_Save(i) = FormControls(i).Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' True when the named control still shows its snapshot text; False when it was edited or the
    ''' name is unknown.
    ''' </summary>
    Public Function EqualControlText(ByRef FormControls() As Control, ByRef FormControls_Save() As String, ByVal Name As String) As Boolean
        Dim i As Integer

        EqualControlText = False
        ' GET TEXTBOX FROM FORM CONTROLS
        i = getFormControlsIndex(FormControls, Name)
        If i >= 0 Then
            EqualControlText = (FormControls(i).Text = FormControls_Save(i))
        End If
    End Function

    'See if a custom value exists in the technology for a control.
    Public Function GetSavedValues(ByRef aDocument As Esprit.Document, ByRef aControl As Control, ByRef VMTechnology As EspritTechnology.Technology) As Boolean
        ' Loads one control from the technology by caption: "vml_" plus the control name for the
        ' value, and that plus "_BackColor" for a colour index into vmlFormColors. List controls
        ' tagged Island, Island_Key, Operation or Operation_ID are rebuilt from a "#"-joined
        ' value, keeping only entries that still exist in the document, and return True as soon as
        ' their caption is found. Other controls return True only when both the value and the
        ' colour captions are found.
        Dim i As Integer
        Dim valueAdded As Boolean
        Dim techBackColor As String
        Dim id As Integer
        Dim opid As Integer
        Dim strOperations() As String
        Dim substring() As String
        Dim anOperation As Esprit.Operation
        Dim aFeatureChain As Esprit.FeatureChain
        Dim j As Integer
        Dim lbx As ListBox
        Dim iName As String
        Dim aName As String

        GetSavedValues = False

        j = 0

        Dim islandname As String = Nothing
        Dim islandkey As String = Nothing
        anOperation = Nothing
        aFeatureChain = Nothing
        ' A control named txtDepth, for example, is matched against "vml_txtDepth" and
        ' "vml_txtDepth_BackColor".
        iName = "vml_" + aControl.Name
        techBackColor = iName + "_BackColor"

        ' Any runtime error in the loop, such as a failed conversion or cast, is skipped and
        ' execution goes on with the next statement, so a bad parameter leaves the control partly
        ' set instead of aborting the load.
        On Error Resume Next

        For i = 1 To VMTechnology.Count
            If iName = VMTechnology.Item(i).Caption Then

                If iName.Contains("name") Or iName.Contains("Name") Then
                    i = i
                End If

                If aControl.Tag = "Operation" Or aControl.Tag = "Operation_ID" Then
                    i = i
                End If

                ' When Is3xRoughTechnologyType accepts the technology, operation lists are loaded
                ' empty and the StockAutomation and AllPreviousOperations fields are forced to
                ' "No" with the default colour, whatever was stored.
                If Is3xRoughTechnologyType(VMTechnology) Then
                    If aControl.Tag = "Operation" Or aControl.Tag = "Operation_ID" Then
                        Dim myListBox As ListBox

                        myListBox = aControl
                        myListBox.Items.Clear()
                        GetSavedValues = True
                        Exit For

                    ElseIf iName.Contains("StockAutomation") Or iName.Contains("AllPreviousOperations") Then
                        aControl.Text = "No"
                        aControl.BackColor = Technology_Defaults

                        GetSavedValues = True
                        Exit For
                    End If
                End If

                ' Island entries are stored in packed name-and-key form; each is unpacked and kept
                ' only if its key still finds a feature chain, and the stored text is added
                ' unchanged.
                If (aControl.Tag = "Island") Then

                    Dim myListBox As ListBox

                    myListBox = aControl
                    myListBox.Items.Clear()
                    strOperations = Nothing
                    ParseList(Format$(VMTechnology.Item(i).Value), "#", strOperations)
                    If Not strOperations Is Nothing Then
                        For j = 0 To strOperations.Count - 1
                            UnPackFeatureName(strOperations(j), islandname, islandkey)
                            aFeatureChain = GetFeatureChainByKey(islandkey, aDocument)
                            If Not aFeatureChain Is Nothing Then myListBox.Items.Add(strOperations(j))
                        Next
                    End If
                    GetSavedValues = True
                    Exit For

                ElseIf (aControl.Tag = "Island_Key") Then

                    ' Island_Key entries are bare keys, looked up directly.
                    Dim myListBox As ListBox

                    myListBox = aControl
                    myListBox.Items.Clear()
                    strOperations = Nothing
                    ParseList(Format$(VMTechnology.Item(i).Value), "#", strOperations)
                    If Not strOperations Is Nothing Then
                        For j = 0 To strOperations.Count - 1
                            aFeatureChain = GetFeatureChainByKey(strOperations(j), aDocument)
                            If Not aFeatureChain Is Nothing Then myListBox.Items.Add(strOperations(j))
                        Next j
                    End If
                    GetSavedValues = True
                    Exit For

                ElseIf (aControl.Tag = "Operation") Then

                    ' Operation entries are names and are kept only if GetOperationByName finds
                    ' them.
                    Dim myListBox As ListBox

                    myListBox = aControl
                    myListBox.Items.Clear()
                    strOperations = Nothing
                    ParseList(Format$(VMTechnology.Item(i).Value), "#", strOperations)
                    If Not strOperations Is Nothing Then
                        For j = 0 To strOperations.Count - 1
                            anOperation = GetOperationByName(aDocument, strOperations(j))
                            If Not anOperation Is Nothing Then myListBox.Items.Add(strOperations(j))
                        Next
                    End If
                    GetSavedValues = True
                    Exit For

                ElseIf (aControl.Tag = "Operation_ID") Then

                    ' Operation_ID entries are converted with CInt and kept only if an operation
                    ' with that ID exists.
                    Dim myListBox As ListBox

                    myListBox = aControl
                    myListBox.Items.Clear()
                    strOperations = Nothing
                    ParseList(Format$(VMTechnology.Item(i).Value), "#", strOperations)
                    If Not strOperations Is Nothing Then
                        For j = 0 To strOperations.Count - 1
                            opid = CInt(strOperations(j))
                            anOperation = GetOperationByID(aDocument, opid)
                            If Not anOperation Is Nothing Then myListBox.Items.Add(strOperations(j))
                        Next
                    End If
                    GetSavedValues = True
                    Exit For

                End If

                ' Plain value: counted in j. The list branches leave the loop, so here j counts
                ' only the value and colour captions.
                aControl.Text = Format$(VMTechnology.Item(i).Value)
                j = j + 1
            End If

            ' The colour caption is tested on every item independently of the value caption, so
            ' the two can appear in either order.
            If techBackColor = VMTechnology.Item(i).Caption Then
                aControl.BackColor = vmlFormColors(System.Convert.ToInt32(VMTechnology.Item(i).Value))

                j = j + 1
            End If

            ' Once both have been applied the scan stops; if only one exists, the loop runs to the
            ' end and the function returns False.
            If j = 2 Then
                GetSavedValues = True
                Exit For
            End If
        Next

        On Error GoTo 0
    End Function
    ' (Tag = "Island") looks for a feature name with a feature key in the technology.

    '(Tag = "Operation") looks for a list of Operation names in the technology. it will
    ' perform a check on the names to make sure that the Operations exist in the current
    ' document.

    '(Tag = "Operation_ID") looks for a list of Operation IDs in the technology. it will
    ' perform a check on the ids to make sure that the Operations exist in the current
    ' document.


    'Save the form to the technology format.
    Public Sub SaveFormToTechnology_ORIGINAL(ByRef FormControls() As Control, ByRef Operation As Esprit.Operation)
        ' Writes form values into the operation's technology, but only for espTechMillPocket2
        ' technologies. CL codes come from three ranges: reals from 4000 with code type 2,
        ' integers and every _BackColor entry from 4200 with type 1, strings from 4500 with type
        ' 3. Parameters are added only while CustomSetting2 differs from InternalID, and
        ' CustomSetting2 is set to InternalID at the end, so a later save updates the entries by
        ' caption instead.
        Dim aControl As Control
        Dim VMTechnology As EspritTechnology.Technology
        Dim techCount As Integer
        Dim txt As String
        Dim name As String
        Dim techBackColor As String
        Dim idxTechnology As Integer
        Dim idxInternalID As Integer
        Dim ClCodeNum As Integer
        Dim ClCodeNum2 As Integer
        Dim RClCodeNumStr As Integer
        Dim i As Integer

        ' ESTABLISH CL CODE RANGE
        RClCodeNumStr = 4000
        ClCodeNum2 = 4200
        idxInternalID = 4500

        ' GET TECHNOLOGY AND COUNT
        VMTechnology = Operation.Technology
        Select Case VMTechnology.TechnologyType
            Case EspritConstants.espTechnologyType.espTechMillPocket2

                ' myTech is used only to write CustomSetting2 after the loop.
                Dim myTech As EspritTechnology.TechMillPocket2
                myTech = Operation.Technology

                ' SAVE FORM VALUES TO TECHNOLOGY
                For idxTechnology = 0 To UBound(FormControls)
                    aControl = FormControls(idxTechnology)
                    txt = aControl.Text
                    name = "vml_" + aControl.Name
                    techBackColor = name + "_BackColor"

                    'assign the Caption property with two values.
                    If aControl.Text = "" And aControl.Name <> "vml_GeneralComment" Then
                        ' Blank text becomes "-666" so the Convert calls below receive numeric
                        ' text instead of an empty string.
                        txt = "-666"
                    End If

                    ' IF REAL, OR INTEGER, OR STRING
                    If RealControl(aControl) Then

                        ' IF TECHNOLOGY HAS BEEN LANGUAGE CACHED,
                        If VMTechnology.CustomSetting2 <> InternalID Then

                            ' ADD PARAMETERS
                            VMTechnology.AddClCode(RClCodeNumStr, 2, name)
                            RClCodeNumStr = RClCodeNumStr + 1
                            VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                            ClCodeNum2 = ClCodeNum2 + 1

                        End If

                        ' Entries are addressed by caption; on a technology already marked with
                        ' InternalID, they must exist from an earlier save.
                        VMTechnology.Item(name).Caption = name
                        VMTechnology.Item(techBackColor).Caption = techBackColor
                        VMTechnology.Item(name).Value = Convert.ToDouble(txt)
                        VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)

                    ElseIf IntegerControl(aControl) Then

                        ' IF TECHNOLOGY HAS BEEN LANGUAGE CACHED,
                        If VMTechnology.CustomSetting2 <> InternalID Then

                            ' ADD PARAMETERS
                            VMTechnology.AddClCode(ClCodeNum2, 1, name)
                            ClCodeNum2 = ClCodeNum2 + 1
                            VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                            ClCodeNum2 = ClCodeNum2 + 1

                        End If

                        VMTechnology.Item(name).Caption = name
                        VMTechnology.Item(techBackColor).Caption = techBackColor
                        VMTechnology.Item(name).Value = Convert.ToInt32(txt)
                        VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)

                    ElseIf StringControl(aControl) Then
                        ' IF TECHNOLOGY HAS BEEN LANGUAGE CACHED,
                        If VMTechnology.CustomSetting2 <> InternalID Then

                            ' ADD PARAMETERS
                            VMTechnology.AddClCode(idxInternalID, 3, name)
                            idxInternalID = idxInternalID + 1
                            VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                            ClCodeNum2 = ClCodeNum2 + 1

                        End If

                        VMTechnology.Item(name).Caption = name
                        VMTechnology.Item(techBackColor).Caption = techBackColor
                        VMTechnology.Item(name).Value = txt
                        VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)

                    End If

                Next idxTechnology
                ' This marks the technology, so the next call skips AddClCode.
                myTech.CustomSetting2 = InternalID
        End Select

    End Sub
    ''' <summary>
    ''' Writes each tagged control into the operation's technology as hidden parameters, then stamps
    ''' the technology. Real, Integer and String controls store a value parameter plus a _BackColor
    ''' colour index; list controls tagged Island, Island_Key, Operation or Operation_ID store their
    ''' items as one "#"-joined string. A technology IsRenroraTechnology does not recognize gets
    ''' every parameter added; a recognized one updates parameters found by caption and adds only
    ''' missing value ones, numbered above the highest codes in use. Finally CUSTOMSETTING2 and
    ''' CUSTOMSETTING3 are set.
    ''' </summary>
    Public Sub SaveFormToTechnology(ByRef FormControls() As Control, ByRef Operation As Esprit.Operation)
        Dim aControl As Control
        Dim VMTechnology As EspritTechnology.Technology
        Dim techType As EspritConstants.espTechnologyType
        Dim i As Integer
        Dim j As Integer
        Dim jBackColor As Integer
        Dim txt As String
        Dim name As String
        Dim techBackColor As String
        Dim idxTechnology As Integer
        Dim idxInternalID As Integer
        Dim ClCodeNum As Integer
        Dim ClCodeNum2 As Integer
        Dim RClCodeNumStr As Integer
        Dim newTech As Boolean
        Dim PreviousOperationItem As Boolean = False

        ' ESTABLISH CL CODE RANGE
        RClCodeNumStr = 4000
        ClCodeNum2 = 4200
        idxInternalID = 4500

        ' GET TECHNOLOGY AND COUNT
        VMTechnology = Operation.Technology
        techType = VMTechnology.TechnologyType

        ' A technology not yet recognised as Renrora gets every parameter added. A recognised one
        ' reuses entries by caption and only adds the ones it lacks.
        newTech = Not Utilities_API.IsRenroraTechnology(VMTechnology)
        If Not newTech Then

            'Determine the current biggest clcode number (number of parameters) assigned to
            'to the technology.
            For i = 1 To VMTechnology.Count
                Dim theParameter As EspritTechnology.Parameter = VMTechnology.Item(i)
                Select Case theParameter.TechnologyCodeType
                    Case 2
                        RClCodeNumStr = Math.Max(RClCodeNumStr, theParameter.ClCode)
                    Case 1
                        ClCodeNum2 = Math.Max(ClCodeNum2, theParameter.ClCode)
                    Case 3
                        idxInternalID = Math.Max(idxInternalID, theParameter.ClCode)
                End Select
            Next

            RClCodeNumStr = RClCodeNumStr + 1
            ClCodeNum2 = ClCodeNum2 + 1
            idxInternalID = idxInternalID + 1
        End If

        ' SAVE FORM VALUES TO TECHNOLOGY
        For idxTechnology = 0 To UBound(FormControls)

            aControl = FormControls(idxTechnology)
            txt = aControl.Text
            name = "vml_" + aControl.Name
            techBackColor = name + "_BackColor"

            If name.Contains("Previous") Then
                idxTechnology = idxTechnology
            End If

            'assign the Caption property with two values.
            If aControl.Text = "" And Not StringControl(aControl) Then
                txt = "-666"
            End If

            ' IF REAL, OR INTEGER, OR STRING
            If RealControl(aControl) Then

                ' IF TECHNOLOGY HAS BEEN LANGUAGE REGISTERED,
                j = GetItemIndex(name, VMTechnology)
                If newTech Or j < 0 Then

                    ' ADD PARAMETERS
                    VMTechnology.AddClCode(RClCodeNumStr, 2, name)
                    RClCodeNumStr = RClCodeNumStr + 1
                    VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                    ClCodeNum2 = ClCodeNum2 + 1

                    ' After AddClCode the new entries are addressed by caption and marked Hidden.
                    VMTechnology.Item(name).Caption = name
                    VMTechnology.Item(techBackColor).Caption = techBackColor
                    VMTechnology.Item(name).Value = Convert.ToDouble(txt)
                    VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(name).Hidden = True
                    VMTechnology.Item(techBackColor).Hidden = True

                Else

                    '- use the previoulsy assigned clcode numbers
                    jBackColor = GetItemIndex(techBackColor, VMTechnology)
                    VMTechnology.Item(j).Caption = name
                    VMTechnology.Item(jBackColor).Caption = techBackColor
                    VMTechnology.Item(j).Value = Convert.ToDouble(txt)
                    VMTechnology.Item(jBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(j).Hidden = True
                    VMTechnology.Item(jBackColor).Hidden = True
                End If
            ElseIf IntegerControl(aControl) Then

                ' IF TECHNOLOGY HAS BEEN LANGUAGE REGISTERED,
                j = GetItemIndex(name, VMTechnology)
                If newTech Or j < 0 Then

                    ' ADD PARAMETERS
                    VMTechnology.AddClCode(ClCodeNum2, 1, name)
                    ClCodeNum2 = ClCodeNum2 + 1
                    VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                    ClCodeNum2 = ClCodeNum2 + 1

                    VMTechnology.Item(name).Caption = name
                    VMTechnology.Item(techBackColor).Caption = techBackColor
                    VMTechnology.Item(name).Value = Convert.ToInt32(txt)
                    VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(name).Hidden = True
                    VMTechnology.Item(techBackColor).Hidden = True

                Else
                    '- use the previoulsy assigned clcode numbers
                    jBackColor = GetItemIndex(techBackColor, VMTechnology)
                    VMTechnology.Item(j).Caption = name
                    VMTechnology.Item(jBackColor).Caption = techBackColor
                    VMTechnology.Item(j).Value = Convert.ToInt32(txt)
                    VMTechnology.Item(jBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(j).Hidden = True
                    VMTechnology.Item(jBackColor).Hidden = True
                End If
            ElseIf StringControl(aControl) Then
                ' IF TECHNOLOGY HAS BEEN LANGUAGE REGISTERED,
                j = GetItemIndex(name, VMTechnology)
                If newTech Or j < 0 Then

                    ' ADD PARAMETERS
                    VMTechnology.AddClCode(idxInternalID, 3, name)
                    idxInternalID = idxInternalID + 1
                    VMTechnology.AddClCode(ClCodeNum2, 1, techBackColor)
                    ClCodeNum2 = ClCodeNum2 + 1

                    VMTechnology.Item(name).Caption = name
                    VMTechnology.Item(techBackColor).Caption = techBackColor
                    VMTechnology.Item(name).Value = txt
                    VMTechnology.Item(techBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(name).Hidden = True
                    VMTechnology.Item(techBackColor).Hidden = True


                Else
                    '- use the previoulsy assigned clcode numbers
                    jBackColor = GetItemIndex(techBackColor, VMTechnology)
                    VMTechnology.Item(j).Caption = name
                    VMTechnology.Item(jBackColor).Caption = techBackColor
                    VMTechnology.Item(j).Value = txt
                    VMTechnology.Item(jBackColor).Value = GetColorIndex(aControl.BackColor)
                    VMTechnology.Item(j).Hidden = True
                    VMTechnology.Item(jBackColor).Hidden = True

                End If
            ElseIf aControl.Tag = "Island" Or _
            aControl.Tag = "Island_Key" Or _
            aControl.Tag = "Operation" Or _
            aControl.Tag = "Operation_ID" Then
                ' IF TECHNOLOGY HAS BEEN LANGUAGE REGISTERED,
                Dim myListBox As ListBox
                ' Items are joined with a leading and trailing "#", so items "12" and "45" become
                ' "#12#45#" and an empty list becomes "#"; the delimiters on both sides let
                ' IsPreviousOperation search for a whole entry.
                myListBox = aControl
                txt = "#"
                For Each item As String In myListBox.Items
                    txt &= item & "#"
                Next
                ' Any non-empty Operation or Operation_ID list marks the technology as having
                ' previous operations, which selects the CUSTOMSETTING3 value below.
                If (aControl.Tag = "Operation" Or aControl.Tag = "Operation_ID") And myListBox.Items.Count > 0 Then
                    PreviousOperationItem = True
                End If

                ' List parameters have no _BackColor entry. On a recognized technology the
                ' parameter found by caption is overwritten in place.
                If newTech Then

                    ' ADD PARAMETERS
                    VMTechnology.AddClCode(idxInternalID, 3, name)
                    idxInternalID = idxInternalID + 1
                    VMTechnology.Item(name).Caption = name
                    VMTechnology.Item(name).Value = txt
                    VMTechnology.Item(name).Hidden = True

                Else

                    j = GetItemIndex(name, VMTechnology)
                    VMTechnology.Item(j).Caption = name
                    VMTechnology.Item(j).Value = txt
                    VMTechnology.Item(j).Hidden = True

                End If
            End If
        Next idxTechnology

        ' CUSTOMSETTING2 is set to InternalID on every save, whether the technology is new or not.
        i = GetItemIndex("CUSTOMSETTING2", VMTechnology)
        VMTechnology.Item(i).Value = InternalID

        ' CUSTOMSETTING3 is chosen as follows: espTechLatheMillPocket2 gets 303 with previous
        ' operations and 301 without; other types with previous operations get 284 for
        ' espTechMill3DRough and 303 otherwise, and -666 when there are none.
        i = GetItemIndex("CUSTOMSETTING3", VMTechnology)
        If techType = EspritConstants.espTechnologyType.espTechLatheMillPocket2 Then
            If PreviousOperationItem Then
                VMTechnology.Item(i).Value = 303
            Else
                VMTechnology.Item(i).Value = 301
            End If
        Else
            If PreviousOperationItem Then
                If techType = EspritConstants.espTechnologyType.espTechMill3DRough Then
                    VMTechnology.Item(i).Value = 284
                Else
                    VMTechnology.Item(i).Value = 303
                End If
            Else
                VMTechnology.Item(i).Value = -666
            End If
        End If


    End Sub

    ''' <summary>
    ''' Searches the "vml_lbxPreviousOperations" parameter for ParentName wrapped in "#", which
    ''' matches only whole entries: in "#Rough#Rough2#" the name "Rough" matches and "ough" does
    ''' not. Returns False when the parameter is absent.
    ''' </summary>
    Public Function IsPreviousOperation(ByRef Tech As EspritTechnology.Technology, ByVal ParentName As String) As Boolean
        Dim i As Integer
        Dim theParameter As EspritTechnology.Parameter
        Dim ops As String = Nothing

        IsPreviousOperation = False
        For i = 1 To Tech.Count
            theParameter = Tech.Item(i)
            If theParameter.Caption = "vml_lbxPreviousOperations" Then
                ops = theParameter.Value
                If ops.Contains("#" & ParentName & "#") Then
                    IsPreviousOperation = True
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' ID variant over "vml_lbxPreviousOperations_ID": ID 4 matches "#4#45#" but not "#45#".
    ''' </summary>
    Public Function IsPreviousOperation(ByRef Tech As EspritTechnology.Technology, ByVal ParentID As Integer) As Boolean
        Dim i As Integer
        Dim theParameter As EspritTechnology.Parameter
        Dim ops As String = Nothing

        IsPreviousOperation = False
        For i = 1 To Tech.Count
            theParameter = Tech.Item(i)
            If theParameter.Caption = "vml_lbxPreviousOperations_ID" Then
                ops = theParameter.Value
                If ops.Contains("#" & Format$(ParentID) & "#") Then
                    IsPreviousOperation = True
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Splits the span from txtLeft's left edge to txtRight's right edge into two equal boxes with
    ''' a 5-pixel gap, keeping that right edge fixed. With txtLeft at 200 and txtRight at 300, 100
    ''' wide, the right edge is 400 and the width (400 − 200 − 5)/2 = 97.5, stored as 98; txtRight
    ''' moves to 302 and txtLeft becomes 98 wide. If txtRight already starts at the computed spot,
    ''' only its width changes.
    ''' </summary>
    Public Sub ReConfigureTextBoxes_original(ByRef txtLeft As TextBox, ByRef txtRight As TextBox)
        Dim newRight As Integer, newLeft As Integer
        Dim space As Integer = 5

        newRight = txtRight.Left + txtRight.Width
        txtRight.Width = (newRight - txtLeft.Left - space) / 2
        newLeft = newRight - txtRight.Width
        If newLeft <> txtRight.Left Then
            txtRight.Left = newLeft
            txtLeft.Width = txtRight.Width
        End If
    End Sub

    ''' <summary>
    ''' As above, but spaceRight pixels after each box are kept free: txtRight is narrowed by
    ''' spaceRight, and txtLeft includes that space in its width. With the same boxes and spaceRight
    ''' 20, the end is 420, txtRight's width is 107.5 − 20 = 87.5, stored as 88, it moves to 312,
    ''' and txtLeft becomes 108 wide.
    ''' </summary>
    Public Sub ReConfigureTextBoxes(ByRef txtLeft As TextBox, ByRef txtRight As TextBox, Optional ByVal spaceRight As Integer = 0)

        Dim newRight As Integer
        Dim newLeft As Integer
        Dim space As Integer = 5

        newRight = txtRight.Left + txtRight.Width + spaceRight
        txtRight.Width = ((newRight - txtLeft.Left - space) / 2) - spaceRight
        newLeft = newRight - txtRight.Width - spaceRight

        If newLeft <> txtRight.Left Then
            txtRight.Left = newLeft
            txtLeft.Width = txtRight.Width + spaceRight
        End If
    End Sub

    ''' <summary>
    ''' Enlarges the box by size on every side about its own centre; a negative size shrinks it the
    ''' same way, so calling with size and then −size restores the original bounds.
    ''' </summary>
    Public Sub GrowPictureBox(ByRef PictureBox As PictureBox, ByVal size As Integer)
        With PictureBox
            .Top = .Top - size
            .Left = .Left - size
            .Width = .Width + 2 * size
            .Height = .Height + 2 * size
        End With
    End Sub

    ''' <summary>
    ''' Shows and focuses the panel and arranges two equal stretched pictures side by side with
    ''' margin on all sides: the panel is 2·width + 3·margin wide and height + 2·margin high. With
    ''' width 100 and margin 5, the panel is 215 wide, the left picture spans 5–105 and the right
    ''' one 110–210.
    ''' </summary>
    Public Sub InitializePicturePanel(ByRef panel As Panel, ByRef leftPicture As PictureBox, ByRef rightPicture As PictureBox, ByVal top As Integer, ByVal left As Integer, ByVal width As Integer, ByVal height As Integer, ByVal margin As Integer, ByVal color As Color)
        With panel
            .Visible = True
            .Focus()
            .BackColor = color
            .Top = top
            .Left = left
            With panel
                .Height = height + 2 * margin
                .Width = 2 * width + 3 * margin
            End With
        End With

        With leftPicture
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Top = margin
            .Left = margin
            .Width = width
            .Height = height

        End With

        With rightPicture
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Top = leftPicture.Top
            .Left = leftPicture.Left + leftPicture.Width + margin
            .Width = width
            .Height = height

        End With

    End Sub
    ''' <summary>
    ''' Gives every non-Nothing group box the same height.
    ''' </summary>
    Public Sub ResizeBoxes(ByRef Boxes() As GroupBox, ByVal size As Integer)
        Dim i As Integer

        For i = 0 To UBound(Boxes)
            If Not Boxes(i) Is Nothing Then
                Boxes(i).Height = size
            End If
        Next
    End Sub

    ''' <summary>
    ''' Per-box heights; size must have at least as many entries as Boxes.
    ''' </summary>
    Public Sub ResizeBoxes(ByRef Boxes() As GroupBox, ByVal size() As Integer)
        Dim i As Integer

        For i = 0 To UBound(Boxes)
            If Not Boxes(i) Is Nothing Then
                Boxes(i).Height = size(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stacks count boxes from istart down the form with space between them: the first non-Nothing
    ''' box keeps its Top and each following one goes space below the previous bottom. Boxes at Top
    ''' 10 and 80, each 50 high, with space 5 end up at 10 and 65. The -666 marker means no anchor
    ''' yet, and Nothing entries are skipped without leaving a gap.
    ''' </summary>
    Public Sub PositionBoxTop(ByRef Boxes() As GroupBox, ByVal istart As Integer, ByVal count As Integer, ByVal space As Integer)
        Dim top As Integer
        Dim i As Integer

        top = -666
        If count > 0 Then
            For i = istart To istart + count - 1
                If Not Boxes(i) Is Nothing Then
                    If top < 0 Then top = Boxes(i).Top
                    Boxes(i).Top = top
                    top = Boxes(i).Top + Boxes(i).Height + space
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces only the first character of the button text; the text must not be empty, since
    ''' Remove(0, 1) needs a character.
    ''' </summary>
    Public Sub ResetButton(ByRef button As Button, ByVal newChar As String)
        button.Text = button.Text.Remove(0, 1)
        button.Text = button.Text.Insert(0, newChar)
    End Sub

    ''' <summary>
    ''' Shows the up arrow by default and the down arrow when up is False.
    ''' </summary>
    Public Sub ToggleButtonImage(ByRef button As Button, Optional ByVal up As Boolean = True)
        If up Then
            button.Image = My.Resources.Up_Arrow
        Else
            button.Image = My.Resources.Down_Arrow
        End If
    End Sub

    ''' <summary>
    ''' Highlight colour for a menu label; UnDoMenuHiLite sets it back to vmlWhite.
    ''' </summary>
    Public Sub DoMenuHiLite(ByRef label As Label)
        label.BackColor = vmlMenuHiLite
    End Sub

    Public Sub UnDoMenuHiLite(ByRef label As Label)
        label.BackColor = vmlWhite
    End Sub

    ''' <summary>
    ''' Lays the text box exactly over the combo, copying its text, colour, position, height and
    ''' visibility, but 20 pixels narrower so the combo's drop-down button on the right stays
    ''' uncovered.
    ''' </summary>
    Public Sub UpdateComboText(ByRef tbox As TextBox, ByRef cbox As ComboBox)
        tbox.BackColor = cbox.BackColor
        tbox.Text = cbox.Text
        tbox.Top = cbox.Top
        tbox.Left = cbox.Left
        tbox.Height = cbox.Height
        tbox.Width = cbox.Width - 20
        tbox.Visible = cbox.Visible
    End Sub

    ''' <summary>
    ''' Draws a rounded rectangle just inside the group box. Each corner is a quarter arc of a
    ''' 10-pixel circle (r = 2·Shift), and the straight sides start and end Shift pixels from the
    ''' corners so they meet the arcs. Angles run clockwise from the positive x axis: 90–180 is
    ''' bottom-left, 0–90 bottom-right, 180–270 top-left and 270–360 top-right.
    ''' </summary>
    Public Sub DrawBoxBorder(ByVal gBox As System.Windows.Forms.GroupBox, ByVal e As System.Windows.Forms.PaintEventArgs)
        If Not gBox.Visible Then Exit Sub
        Dim myPen As Pen

        Dim r As Integer
        Dim h As Integer
        Dim w As Integer
        Dim Shift As Integer
        Dim Xl As Integer
        Dim Xr As Integer
        Dim Yt As Integer
        Dim Yb As Integer

        myPen = New Pen(System.Drawing.Color.Black)
        myPen.LineJoin = Drawing2D.LineJoin.Bevel

        'Xr, Yt, Xl, Yb
        Shift = 5
        Xl = 1
        ' Width − 1 and Height − 1 keep the right and bottom lines on the last pixel inside the
        ' box.
        Xr = gBox.Width - 1
        Yt = 1
        Yb = gBox.Height - 1

        r = 2 * Shift

        e.Graphics.DrawArc(myPen, Xl, Yb - r, r, r, 90, 90)
        e.Graphics.DrawArc(myPen, Xr - r, Yb - r, r, r, 0, 90)
        e.Graphics.DrawArc(myPen, Xl, Yt, r, r, 180, 90)
        e.Graphics.DrawArc(myPen, Xr - r, Yt, r, r, 270, 90)

        e.Graphics.DrawLine(myPen, Xl + Shift, Yt, Xr - Shift, Yt)
        e.Graphics.DrawLine(myPen, Xl, Yt + Shift, Xl, Yb - Shift)
        e.Graphics.DrawLine(myPen, Xl + Shift, Yb, Xr - Shift, Yb)
        e.Graphics.DrawLine(myPen, Xr, Yt + Shift, Xr, Yb - Shift)

        ' The pen is created for each paint and released here.
        myPen.Dispose()

    End Sub

    ''' <summary>
    ''' Lets numeric fields take expressions: the text is evaluated with the named variables and
    ''' replaced by the result. Integers are rounded half to even and written in general format, so
    ''' 2.5 gives "2"; reals go through g_TextFormat. Non-numeric controls are left alone and count
    ''' as success; False means the evaluator rejected the text, which stays as typed.
    ''' </summary>
    Public Function EvaluateInputEquation(ByRef aControl As Control, ByRef Variables() As EquationEvaluator.NamedVariable) As Boolean
        Dim result As Double

        EvaluateInputEquation = True
        If NumberControl(aControl) Then
            ' EVALUATES THE EXPRESSION ENTERED BY THE USER
            If EquationEvaluator.EvaluateEquation(aControl.Text, Variables, result) Then
                ' SET THE RESULT
                If IntegerControl(aControl) Then
                    aControl.Text = Format$(Convert.ToInt32(result), "")
                Else
                    aControl.Text = Format$(result, g_TextFormat)
                End If
                ' CLEANS UP AN EMPTY NUMERIC FIELD BY PUTTING IN A ZERO
                If aControl.Text = "" Then aControl.Text = "0"
            Else
                ' FAILED
                EvaluateInputEquation = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Gives the same result as GetListBoxItems, Nothing for an empty list and otherwise the items
    ''' as strings, but grows the array by one element per item.
    ''' </summary>
    Public Function GetListItemsxxx(ByRef ListBox As ListBox) As String()
        Dim i As Integer
        Dim j As Integer
        Dim items() As String
        Dim listitems As ListBox.ObjectCollection

        i = 0
        items = Nothing
        listitems = ListBox.Items
        For j = 0 To listitems.Count - 1
            ReDim Preserve items(i)
            items(i) = listitems(j)
            i = i + 1
        Next j

        GetListItemsxxx = items
    End Function

    ''' <summary>
    ''' Recomputes one speed pair: the control with the Master tag keeps its typed value, and the
    ''' other is computed from it, the tool diameter and the document's units. Both are written back
    ''' through UpdateControlText, so each is recoloured (computed or user) only when its text
    ''' actually changes. The final integers are also returned for the feed calculations.
    ''' </summary>
    Public Sub ComputeCutSpeedPair(ByRef CutSpeedRPM As Control, ByRef CutSpeedSPM As Control, ByVal ToolDiameter As Double, ByVal Units As EspritConstants.espUnitType, ByRef AllFormControls() As Control, ByRef AllFormControls_Save() As String, ByRef newCutSpeedRPM As Integer, ByRef newCutSpeedSPM As Integer)
        Dim valCutSpeedRPM As Integer
        Dim valCutSpeedSPM As Integer
        Dim colorCutSpeedRPM As System.Drawing.Color
        Dim colorCutSpeedSPM As System.Drawing.Color

        ' Non-numeric text reads as 0, so an empty master makes the computed value come from zero.
        valCutSpeedRPM = ForceToInteger(CutSpeedRPM.Text)
        valCutSpeedSPM = ForceToInteger(CutSpeedSPM.Text)

        colorCutSpeedRPM = Technology_User
        colorCutSpeedSPM = Technology_User
        If MasterControl(CutSpeedRPM) Then
            valCutSpeedSPM = ComputeCutSpeedSPM(ToolDiameter, valCutSpeedRPM, Units)
            colorCutSpeedSPM = Technology_UTechnoComputed
        Else
            valCutSpeedRPM = ComputeCutSpeedRPM(ToolDiameter, valCutSpeedSPM, Units)
            colorCutSpeedRPM = Technology_UTechnoComputed
        End If
        UpdateControlText(AllFormControls, AllFormControls_Save, CutSpeedRPM.Name, Format$(valCutSpeedRPM, ""), colorCutSpeedRPM)
        UpdateControlText(AllFormControls, AllFormControls_Save, CutSpeedSPM.Name, Format$(valCutSpeedSPM, ""), colorCutSpeedSPM)

        newCutSpeedRPM = valCutSpeedRPM
        newCutSpeedSPM = valCutSpeedSPM
    End Sub


    ''' <summary>
    ''' Same master-and-computed scheme for per-minute and per-tooth feeds; the conversion takes the
    ''' feed value, NumberOfFlutes and CutSpeedRPM, so the RPM passed in must already be updated.
    ''' </summary>
    Public Sub ComputeFeedratePair(ByRef XYFeedratePM As Control, ByRef XYFeedratePT As Control, ByVal CutSpeedRPM As Integer, ByVal ToolDiameter As Double, ByVal NumberOfFlutes As Integer, ByVal Units As EspritConstants.espUnitType, ByRef AllFormControls() As Control, ByRef AllFormControls_Save() As String, ByRef newXYFeedratePM As Double, ByRef newXYFeedratePT As Double)
        Dim valXYFeedratePM As Double
        Dim valXYFeedratePT As Double
        Dim colorXYFeedratePM As System.Drawing.Color
        Dim colorXYFeedratePT As System.Drawing.Color

        ' UPDATE FEEDRATE NUMBERS
        valXYFeedratePM = ForceToDouble(XYFeedratePM.Text)
        valXYFeedratePT = ForceToDouble(XYFeedratePT.Text)
        colorXYFeedratePM = Technology_User
        colorXYFeedratePT = Technology_User
        If MasterControl(XYFeedratePM) Then
            valXYFeedratePT = ComputeFeedRatePT(valXYFeedratePM, NumberOfFlutes, CutSpeedRPM)
            colorXYFeedratePT = Technology_UTechnoComputed
        Else
            valXYFeedratePM = ComputeFeedRatePM(valXYFeedratePT, NumberOfFlutes, CutSpeedRPM)
            colorXYFeedratePM = Technology_UTechnoComputed
        End If
        UpdateControlText(AllFormControls, AllFormControls_Save, XYFeedratePM.Name, FormatDouble(valXYFeedratePM), colorXYFeedratePM)
        UpdateControlText(AllFormControls, AllFormControls_Save, XYFeedratePT.Name, FormatDouble(valXYFeedratePT), colorXYFeedratePT)

        newXYFeedratePM = valXYFeedratePM
        newXYFeedratePT = valXYFeedratePT
    End Sub

    ''' <summary>
    ''' Stepover pair relative to ToolDiameter, clamped before conversion: a master stepover is
    ''' limited to 0.001…diameter and a master percentage to 0.001…100. With diameter 10, a typed
    ''' stepover of 12 becomes 10 and 100 %, and a typed 40 % becomes 4.0.
    ''' </summary>
    Public Sub ComputeStepoverPair(ByRef Stepover As Control, ByRef StepoverPercent As Control, ByVal ToolDiameter As Double, ByRef AllFormControls() As Control, ByRef AllFormControls_Save() As String, ByRef newStepover As Double, ByRef newStepoverPercent As Double)

        Dim valStepover As Double
        Dim valStepoverPercent As Double
        Dim colorStepover As System.Drawing.Color
        Dim colorStepoverPercent As System.Drawing.Color

        ' UPDATE STEPOVER NUMBERS
        valStepover = ForceToDouble(Stepover.Text)
        valStepoverPercent = ForceToDouble(StepoverPercent.Text)
        colorStepover = Technology_User
        colorStepoverPercent = Technology_User
        If MasterControl(Stepover) Then
            valStepover = Math.Max(0.001, Math.Min(ToolDiameter, valStepover))
            valStepoverPercent = 100.0 * valStepover / ToolDiameter
            colorStepoverPercent = Technology_UTechnoComputed
        Else
            valStepoverPercent = Math.Max(0.001, Math.Min(100.0, valStepoverPercent))
            valStepover = valStepoverPercent * ToolDiameter / 100.0
            colorStepover = Technology_UTechnoComputed
        End If
        UpdateControlText(AllFormControls, AllFormControls_Save, Stepover.Name, FormatDouble(valStepover), colorStepover)
        UpdateControlText(AllFormControls, AllFormControls_Save, StepoverPercent.Name, FormatDouble(valStepoverPercent), colorStepoverPercent)

        newStepover = valStepover
        newStepoverPercent = valStepoverPercent
    End Sub

    ''' <summary>
    ''' Slot depth and slot feed are read from the form only when their override field reads exactly
    ''' "Yes"; otherwise they start at 0. They are passed to ComputeSlotParameters with the form's
    ''' stepover, depth of cut and XY feed, and whatever the two variables hold afterwards is
    ''' written out, along with a per-tooth feed from the slot feed, flutes and the form's RPM, all
    ''' coloured as computed.
    ''' </summary>
    Public Sub ComputeSlotTriple(ByVal Diameter As Double, ByVal NumberOfFlutes As Integer, ByRef CutSpeedRPM As Control, ByRef XYFeedratePM As Control, ByRef Stepover As Control, ByRef DepthOfCut As Control, ByRef OverrideMaxSlotDepth As Control, ByRef OverrideSlotFeedrate As Control, ByRef AllFormControls() As Control, ByRef AllFormControls_Save() As String, ByRef SlotDepthOfCut As Control, ByRef SlotFeedratePM As Control, ByRef SlotFeedratePT As Control)
        Dim valSlotDepthOfCut As Double
        Dim valSlotFeedratePM As Double
        Dim valSlotFeedratePT As Double

        valSlotDepthOfCut = 0.0
        valSlotFeedratePM = 0.0
        valSlotFeedratePT = 0.0

        If OverrideMaxSlotDepth.Text = "Yes" Then valSlotDepthOfCut = ForceToDouble(SlotDepthOfCut.Text)

        If OverrideSlotFeedrate.Text = "Yes" Then valSlotFeedratePM = ForceToDouble(SlotFeedratePM.Text)

        ComputeSlotParameters(Diameter, ForceToDouble(Stepover.Text), ForceToDouble(DepthOfCut.Text), _
        ForceToDouble(XYFeedratePM.Text), valSlotDepthOfCut, valSlotFeedratePM)

        valSlotFeedratePT = ComputeFeedRatePT(valSlotFeedratePM, NumberOfFlutes, ForceToInteger(CutSpeedRPM.Text))

        UpdateControlText(AllFormControls, AllFormControls_Save, SlotDepthOfCut.Name, FormatDouble(valSlotDepthOfCut), Technology_UTechnoComputed)
        UpdateControlText(AllFormControls, AllFormControls_Save, SlotFeedratePM.Name, FormatDouble(valSlotFeedratePM), Technology_UTechnoComputed)
        UpdateControlText(AllFormControls, AllFormControls_Save, SlotFeedratePT.Name, FormatDouble(valSlotFeedratePT), Technology_UTechnoComputed)
    End Sub

    ''' <summary>
    ''' Refreshes all linked cutting values for the named tool, whose diameter and flute count come
    ''' from MillToolParameters; if that call fails nothing changes. Order matters: the main
    ''' cut-speed pair runs first because its RPM feeds both the XY and Z feed pairs (the helix-ramp
    ''' RPM is not used for feeds), and the slot step runs last so it reads the newly written RPM,
    ''' XY feed and stepover from the controls.
    ''' </summary>
    Public Sub ComputeMachiningParameters(ByRef Document As Esprit.Document, ByVal Toolname As String, ByRef CutSpeedRPM As Control, ByRef CutSpeedSPM As Control, ByRef HelixRampRPM As Control, ByRef HelixRampSPM As Control, ByRef XYFeedratePM As Control, ByRef XYFeedratePT As Control, ByRef ZFeedratePM As Control, ByRef ZFeedratePT As Control, ByRef TransitionFeedratePM As Control, ByRef TransitionFeedratePT As Control, ByRef SlotFeedratePM As Control, ByRef SlotFeedratePT As Control, ByRef DepthOfCut As Control, ByRef SlotDepthOfCut As Control, ByRef OverrideMaxSlotDepth As Control, ByRef OverrideSlotFeedrate As Control, ByRef Stepover As Control, ByRef StepoverPercent As Control, ByRef SidemillStepover As Control, ByRef SidemillStepoverPercent As Control, ByRef AllFormControls() As Control, ByRef AllFormControls_Save() As String)

        Dim aDocument As Esprit.Document
        Dim ToolDiameter As Double
        Dim StandardMillingCuttingEdgeLength As Double
        Dim ToolLength As Double
        Dim DrillingPointAngle As Double
        Dim NumberOfFlutes As Integer
        Dim SpindleDirection As EspritConstants.espSpindleDirection
        Dim ToolTypeDescription As String
        Dim newCutSpeedRPM As Integer
        Dim newCutSpeedSPM As Integer
        Dim newHelixRampRPM As Integer
        Dim newHelixRampSPM As Integer
        Dim newXYFeedratePM As Double
        Dim newXYFeedratePT As Double
        Dim newZFeedratePM As Double
        Dim newZFeedratePT As Double
        Dim newStepover As Double
        Dim newStepoverPercent As Double
        Dim newSidemillStepover As Double
        Dim newSidemillStepoverPercent As Double

        ' GET CURRENT TOOL INFORMATION
        ToolTypeDescription = "-666"
        If Not MillToolParameters(Document, Toolname, ToolDiameter, StandardMillingCuttingEdgeLength, NumberOfFlutes, SpindleDirection, ToolTypeDescription) Then Exit Sub

        ComputeCutSpeedPair(CutSpeedRPM, CutSpeedSPM, ToolDiameter, Document.SystemUnit, AllFormControls, AllFormControls_Save, newCutSpeedRPM, newCutSpeedSPM)
        ComputeCutSpeedPair(HelixRampRPM, HelixRampSPM, ToolDiameter, Document.SystemUnit, AllFormControls, AllFormControls_Save, newHelixRampRPM, newHelixRampSPM)

        ComputeFeedratePair(XYFeedratePM, XYFeedratePT, newCutSpeedRPM, ToolDiameter, NumberOfFlutes, Document.SystemUnit, _
        AllFormControls, AllFormControls_Save, newXYFeedratePM, newXYFeedratePT)
        ComputeFeedratePair(ZFeedratePM, ZFeedratePT, newCutSpeedRPM, ToolDiameter, NumberOfFlutes, Document.SystemUnit, _
        AllFormControls, AllFormControls_Save, newZFeedratePM, newZFeedratePT)

        ComputeStepoverPair(Stepover, StepoverPercent, ToolDiameter, AllFormControls, AllFormControls_Save, newStepover, newStepoverPercent)
        ComputeStepoverPair(SidemillStepover, SidemillStepoverPercent, ToolDiameter, AllFormControls, AllFormControls_Save, newSidemillStepover, newSidemillStepoverPercent)

        ComputeSlotTriple(ToolDiameter, NumberOfFlutes, CutSpeedRPM, XYFeedratePM, Stepover, DepthOfCut, OverrideMaxSlotDepth, OverrideSlotFeedrate, AllFormControls, AllFormControls_Save, SlotDepthOfCut, SlotFeedratePM, SlotFeedratePT)
    End Sub

    ''' <summary>
    ''' Vertical tab strip built inside an existing panel: each caption becomes a PictureBox stacked
    ''' top to bottom, drawn with rotated text in three pre-rendered bitmaps for normal, highlighted
    ''' and hover states. A tab's Tag holds its index as text, which the click and mouse handlers
    ''' parse to pick images and to raise MenuPanelSelection with that index. The first tab starts
    ''' highlighted, and after any click exactly one tab is.
    ''' </summary>
    Public Class MenuPanel : Inherits System.Windows.Forms.UserControl
        ''' <summary>
        ''' Tab width and length in pixels; the constructor overwrites both from the panel width and
        ''' the longest caption.
        ''' </summary>
        Private tabWidth As Integer = 30
        Private tabHeight As Integer = 70
        Private NormalColor As Color
        Private HiLiteColor As Color
        Private HoverBorder As Color = vmlHoverBorder
        Private Hover As Color = vmlHover
        Private Items() As PictureBox = Nothing
        Private NormalImages() As Bitmap = Nothing
        Private HiLiteImages() As Bitmap = Nothing
        Private HoverImages() As Bitmap = Nothing
        ''' <summary>
        ''' Index of the highlighted tab; -666 until AddItems runs.
        ''' </summary>
        Private CurrentHiLite As Integer = -666
        ''' <summary>
        ''' Font used to draw captions, while tab length and text centring are measured with the
        ''' control's Font property.
        ''' </summary>
        Private ItemFont As Object = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)

        Private ThePanel As Panel

        Public Event MenuPanelSelection(ByVal val As Integer)

        ''' <summary>
        ''' Setting the colour also changes NormalColor, which CreateImages uses for bitmaps made
        ''' afterwards; tabs already created keep their images.
        ''' </summary>
        Property PanelColor() As Color
            Get
                PanelColor = ThePanel.BackColor
            End Get
            Set(ByVal value As Color)
                NormalColor = value
                ThePanel.BackColor = NormalColor
            End Set
        End Property

        ''' <summary>
        ''' Setting the width also sets tabWidth, which tabs and hover gradients created later use.
        ''' </summary>
        Property PanelWidth() As Integer
            Get
                PanelWidth = ThePanel.Width
            End Get
            Set(ByVal value As Integer)
                tabWidth = value
                ThePanel.Width = tabWidth
            End Set
        End Property

        Property PanelHeight() As Integer
            Get
                PanelHeight = ThePanel.Height
            End Get
            Set(ByVal value As Integer)
                ThePanel.Height = value
            End Set
        End Property

        ''' <summary>
        ''' Takes over aPanel, brings it to the front, and gives every tab the panel's width and a
        ''' common length equal to the widest caption measured in the control's Font plus 20;
        ''' captions measuring 48 and 63 pixels give tabs 83 long.
        ''' </summary>
        Sub New(ByRef aPanel As Panel, ByRef Tabs() As String, ByVal aNormalColor As Color, ByVal aHiLiteColor As Color)
            MyBase.New()
            Dim i As Integer
            Dim sz As System.Drawing.Size

            ThePanel = aPanel
            ThePanel.Visible = True
            ThePanel.BackColor = aNormalColor
            ThePanel.BringToFront()
            NormalColor = aNormalColor
            HiLiteColor = aHiLiteColor
            tabWidth = ThePanel.Width
            tabHeight = -666

            For i = 0 To UBound(Tabs)
                sz = TextRenderer.MeasureText(Tabs(i), Font)
                'The tabs will be written vertically in each menu button therefore
                'the width of the text will be its height when viewed from the side and
                'visa-versa.
                tabHeight = Math.Max(tabHeight, sz.Width + 20)
            Next

            AddItems(Tabs)
        End Sub

        ''' <summary>
        ''' Appends one PictureBox per caption to ThePanel, each directly below the previous one,
        ''' with its index stored in Tag so the handlers can find its bitmaps; the tabs are not tab
        ''' stops and all share one size.
        ''' </summary>
        Private Sub AddItems(ByRef Tabs() As String)
            Dim i As Integer

            For i = 0 To UBound(Tabs)

                If Items Is Nothing Then
                    ReDim Items(0)
                    ReDim NormalImages(0)
                    ReDim HiLiteImages(0)
                    ReDim HoverImages(0)
                Else
                    ReDim Preserve Items(Items.Count)
                    ReDim Preserve NormalImages(Items.Count)
                    ReDim Preserve HiLiteImages(Items.Count)
                    ReDim Preserve HoverImages(Items.Count)
                End If

                Items(UBound(Items)) = New PictureBox

                With Items(UBound(Items))

                    .Text = Tabs(i)
                    .Left = 0
                    .Visible = True
                    .Parent = ThePanel
                    .TabIndex = 0
                    .TabStop = False
                    .Height = tabHeight
                    .Width = tabWidth
                    .Tag = Format$(UBound(Items), "")
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                    .SizeMode = PictureBoxSizeMode.StretchImage
                    If Items.Count = 1 Then
                        .Top = 0
                    Else
                        .Top = Items(UBound(Items) - 1).Top + Items(UBound(Items) - 1).Height
                    End If

                    ' CREATE PICTURES
                    CreateImages(Items(i), NormalImages(i), HiLiteImages(i), HoverImages(i))
                    .Image = NormalImages(i)
                    ' Only the first tab starts with its highlighted image, matching CurrentHiLite
                    ' = 0.
                    If i = 0 Then .Image = HiLiteImages(i)

                    ' INITIAL HILITED IMAGE
                    CurrentHiLite = 0

                    ' INSTALL EVENT HANDLERS
                    AddHandler .Click, AddressOf Items_Click
                    AddHandler .MouseEnter, AddressOf myMouseEnter
                    AddHandler .MouseLeave, AddressOf myMouseLeave
                End With
            Next
        End Sub

        ''' <summary>
        ''' Resets every tab to its normal image, then highlights the clicked one and raises its
        ''' index, so exactly one tab is highlighted afterwards.
        ''' </summary>
        Private Sub Items_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim anItem As PictureBox
            Dim i As Integer

            anItem = sender

            For i = 0 To UBound(Items)
                Items(i).Image = NormalImages(i)
            Next

            CurrentHiLite = Convert.ToInt32(anItem.Tag)

            Items(CurrentHiLite).Image = HiLiteImages(CurrentHiLite)

            RaiseEvent MenuPanelSelection(Convert.ToInt32(anItem.Tag))

        End Sub

        ''' <summary>
        ''' Shows the hover image on entry; myMouseLeave restores the highlighted or normal image
        ''' depending on whether the tab is the current selection.
        ''' </summary>
        Private Sub myMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim aPictureBox As PictureBox

            aPictureBox = sender
            aPictureBox.Image = HoverImages(Convert.ToInt32(aPictureBox.Tag))
        End Sub

        Private Sub myMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim aPictureBox As PictureBox

            aPictureBox = sender
            If Convert.ToInt32(aPictureBox.Tag) = CurrentHiLite Then
                Items(Convert.ToInt32(aPictureBox.Tag)).Image = HiLiteImages(Convert.ToInt32(aPictureBox.Tag))
            Else
                Items(Convert.ToInt32(aPictureBox.Tag)).Image = NormalImages(Convert.ToInt32(aPictureBox.Tag))
            End If
        End Sub

        ''' <summary>
        ''' Renders a tab's three bitmaps. Each is created landscape (tab length × tab width), the
        ''' caption is drawn horizontally, and the bitmap is then rotated 270° so the text reads
        ''' bottom to top in the tall tab. hSpace centres the text along the length: a 70-long tab
        ''' with a 50-wide caption starts the text at 10.
        ''' </summary>
        Private Sub CreateImages(ByRef Box As PictureBox, ByRef NormalImage As Bitmap, ByRef HiLiteImage As Bitmap, ByRef HoverImage As Bitmap)
            Dim gx As Graphics
            Dim hSpace As Integer
            Dim gb As Brush
            Dim p1 As Pen
            Dim rc As Rectangle
            Dim bmp As Bitmap

            ' MEASURE THE TEXT WITH RESPECT TO FONT AND SIZE
            Dim sz As System.Drawing.Size
            sz = TextRenderer.MeasureText(Box.Text, Me.Font)
            ' This is negative when the caption is longer than the tab, which starts the text
            ' before the left edge.
            hSpace = 0.5 * (Box.Height - sz.Width)

            ' CREATE NEW BITMAPS
            NormalImage = New Bitmap(Box.Height, Box.Width)
            HiLiteImage = New Bitmap(Box.Height, Box.Width)
            HoverImage = New Bitmap(Box.Height, Box.Width)

            With NormalImage
                gx = Graphics.FromImage(NormalImage)
                gx.Clear(NormalColor)
                ' Normal state: the normal colour, the caption at y = 2 and a line on the bitmap's
                ' left edge.
                gx.DrawString(Box.Text, ItemFont, Brushes.Black, hSpace, 2)
                gx.DrawLine(Pens.Black, 0, 0, 0, .Width)
                .RotateFlip(RotateFlipType.Rotate270FlipNone)
                gx.Dispose()
            End With
            With HiLiteImage
                gx = Graphics.FromImage(HiLiteImage)
                gx.Clear(HiLiteColor)
                ' Highlighted state: the caption is 3 pixels lower (y = 5) and outlined on three
                ' sides, leaving the bottom edge of the unrotated bitmap open.
                gx.DrawString(Box.Text, ItemFont, Brushes.Black, hSpace, 5)
                gx.DrawLine(Pens.Black, 0, 0, Box.Height, 0)
                gx.DrawLine(Pens.Black, Box.Height - 1, 1, Box.Height - 1, Box.Width - 1)
                gx.DrawLine(Pens.Black, 0, 0, 0, Box.Width)
                .RotateFlip(RotateFlipType.Rotate270FlipNone)
                gx.Dispose()
            End With
            With HoverImage
                gx = Graphics.FromImage(HoverImage)
                p1 = New Pen(HoverBorder)
                ' Hover state: a vertical gradient from Hover to HiLiteColor over tabHeight ×
                ' tabWidth, with the same three-sided outline drawn in HoverBorder.
                rc = New Rectangle(0, 0, tabHeight, tabWidth)
                gb = New System.Drawing.Drawing2D.LinearGradientBrush(rc, Hover, HiLiteColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                gx.FillRectangle(gb, rc)
                gx.DrawString(Box.Text, ItemFont, Brushes.Black, hSpace, 2)
                gx.DrawLine(p1, 0, 0, Box.Height, 0)
                gx.DrawLine(p1, Box.Height - 1, 1, Box.Height - 1, Box.Width - 1)
                gx.DrawLine(p1, 0, 0, 0, Box.Width)
                .RotateFlip(RotateFlipType.Rotate270FlipNone)
                gb.Dispose()
                p1.Dispose()
                gx.Dispose()

            End With
        End Sub
    End Class

End Module
