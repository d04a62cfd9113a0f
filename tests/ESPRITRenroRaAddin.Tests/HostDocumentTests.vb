Imports System.IO
Imports Xunit
Imports ESPRITRenroRaAddin

' The host's document through the add-in's own code: a part and a tool table opened in the host stand-in,
' a command picked from the Machining menu, the form that docks filled in and its OK pressed; the operation
' made is then rebuilt and edited as the host asks.
Public Class HostDocumentTests

    ' RenroRa Pocketing: with the pocket chain of the example part grouped, its island picked into the form's
    ' island list and a tool of the tool table set, OK makes one RenroRa operation of the chain, whose tool
    ' path cuts inside the pocket (100 x 60) and off the island (radius 12 at 50, 30), at least the tool
    ' radius (5) from both.
    <Fact>
    Public Sub PocketingMakesAnOperationWhoseToolPathCutsInsideThePocket()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)

            Assert.Equal(1, document.Operations.Count)
            Dim operation = document.Operations(1)
            Dim technology As EspritTechnology.Technology = operation.Technology
            Assert.Equal(EspritConstants.espTechnologyType.espTechMillPocket2, technology.TechnologyType)
            Assert.Equal("EM10", technology.ToolID)
            Assert.Equal(-2007.0413, CDbl(technology.Item("CustomSetting2").Value), 4)
            Dim cuts = FeedMoveEnds(operation)
            Assert.NotEmpty(cuts)
            For Each p In cuts
                Assert.InRange(p.X, 5 - 0.001, 95 + 0.001)
                Assert.InRange(p.Y, 5 - 0.001, 55 + 0.001)
                Assert.True(Math.Sqrt((p.X - 50) ^ 2 + (p.Y - 30) ^ 2) >= 17 - 0.001, $"({p.X}, {p.Y}) cuts the island")
            Next
        End Using
    End Sub

    ' Rebuild of a grouped RenroRa operation (OnBeforeRebuild): the add-in makes its tool path again from the
    ' technology, in a new operation that takes the old one's place and id.
    <Fact>
    Public Sub RebuildMakesTheOperationAgainFromItsTechnology()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)
            Dim operation = document.Operations(1)
            RebuildMakesAgain(window, document, operation)
        End Using
    End Sub

    ' A double-click on the operation (OnEdit) docks the form filled in from the technology; OK with a smaller
    ' stepover replaces the operation, keeping its id, by one with closer passes.
    <Fact>
    Public Sub EditingTheOperationReopensTheFormAndReplacesTheOperation()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)
            Dim operation = document.Operations(1)

            DoubleClickOperation(window, 0)
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Assert.Equal("EM10", Field(form, "ToolName").Text)
            Field(form, "Stepover").Text = "2.5"
            form.ExecuteTheProcess()

            Assert.Equal(1, document.Operations.Count)
            Dim edited = document.Operations(1)
            Assert.Equal(OperationId(operation), OperationId(edited))
            Assert.True(FeedMoveEnds(edited).Count > FeedMoveEnds(operation).Count)
        End Using
    End Sub

End Class
