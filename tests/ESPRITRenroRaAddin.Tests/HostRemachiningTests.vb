Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' RenroRa Remachining through the host: an STL part roughed with a 10 mm tool, that operation grouped and
' the remachining command picked; the rest operation lists the roughing without a pick and cuts, with a
' 6 mm tool, only what the 10 mm tool left. And a roughing edited, cancelled and then rebuilt.
Public Class HostRemachiningTests

    ' The part: a base 60 x 40 x 10 with two blocks 10 higher on it, a slot 10 wide between them (which the
    ' 10 mm tool, kept off the walls, can't enter) and a step 20 wide right of them (which it clears). Its
    ' free-form feature grouped, the roughing command is run with tool EM10.
    Private Shared Function Rough(window As EspritHost.HostWindow, command As String) As Esprit.Document
        Dim part = Path.Combine(NewFolder(), "part.stl")
        WriteBlock(part, 60, 40, 10)
        WriteBlock(part, 20, 40, 20, append:=True)
        WriteBlock(part, 40, 40, 20, 30, True)
        Dim document = OpenPart(window, NewFolder(), part)
        Dock(window, command, "EM10").ExecuteTheProcess()
        Return document
    End Function

    ' Picks the command and fills in the form that docks: the tool from the tool list, the stepover, the
    ' depth of cut, the RPM, a ramp RPM of its own, the operation's name (the command's) and for mill-turn the
    ' spindle and head.
    Private Shared Function Dock(window As EspritHost.HostWindow, command As String, tool As String) As frm3AxisMillRough
        PickMenu(window.Machining, command)
        Dim form = DockedForm(Of frm3AxisMillRough)(window)
        Choose(form, "ToolName", tool)
        Field(form, "Stepover").Text = "2"
        Field(form, "Depth_Of_Cut").Text = "5"
        Field(form, "Spindle_Speed_RPM").Text = "1200"
        Choose(form, "Override_Ramp", "Yes")
        Field(form, "Ramp_Spindle_Speed_RPM").Text = "500"
        Field(form, "OperationName").Text = command
        If command.Contains("MillTurn") Then PickWorkSetup(form)
        Return form
    End Function

    ' The grouped roughing is listed as the rest's previous operation; the rest keeps the RPM typed, not the
    ' ramp's, and cuts in the slot, which the roughing left, and not over the step, which it cleared.
    Private Shared Sub Remachine(roughCommand As String, restCommand As String)
        Using window As New EspritHost.HostWindow()
            Dim document = Rough(window, roughCommand)
            Dim roughing = document.Operations(1)
            document.Group.Clear()
            document.Group.Add(roughing)

            Dim form = Dock(window, restCommand, "EM6")
            Assert.Equal({roughCommand}, CType(Field(form, "lbxPreviousOperations"), ListBox).Items.Cast(Of String)())
            form.ExecuteTheProcess()

            Assert.Equal(2, document.Operations.Count)
            Dim rest = document.Operations(2)
            Assert.Equal(1200, CInt(rest.Technology.SpindleSpeedRPM))
            Dim inSlot = Function(p As EspritGeometryBase.IComPoint) p.X > 20 AndAlso p.X < 30 AndAlso p.Y > 0 AndAlso p.Y < 40
            Assert.DoesNotContain(FeedMoveEnds(roughing), inSlot)
            Dim cuts = FeedMoveEnds(rest)
            Assert.Contains(cuts, inSlot)
            Assert.All(cuts, Sub(p) Assert.InRange(p.X, 20, 30))
        End Using
    End Sub

    <Fact>
    Public Sub RemachiningCutsOnlyWhatTheRoughingLeft()
        Remachine("RenroRa Roughing", "RenroRa Remachining")
    End Sub

    <Fact>
    Public Sub MillTurnRemachiningCutsOnlyWhatTheRoughingLeft()
        Remachine("RenroRa MillTurn Roughing", "RenroRa MillTurn Remachining")
    End Sub

    ' A double-click on the roughing docks its form; Cancel closes the edit, so File › Rebuild then makes
    ' the operation again (a new operation with its id and tool path).
    <Fact>
    Public Sub RebuildAfterACancelledEditMakesTheOperationAgain()
        Using window As New EspritHost.HostWindow()
            Dim document = Rough(window, "RenroRa Roughing")
            Dim operation = document.Operations(1)
            DoubleClickOperation(window, 0)
            Click(Field(DockedForm(Of frm3AxisMillRough)(window), "PictureBox_Cancel"))

            RebuildMakesAgain(window, document, operation)
        End Using
    End Sub

End Class
