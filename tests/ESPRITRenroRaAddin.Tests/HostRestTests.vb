Imports Xunit
Imports ESPRITRenroRaAddin

' Rest machining through the host: a pocket with two islands (islands.dxf: 100 x 60, radius 12 at 50, 30 and
' radius 6 at 75, 30, 7 apart) cut with EM10, that operation grouped and the rest command run with EM4. The
' rest cuts only where no 10 mm tool centre fits (radius and stock 5.2): nearer than that to two walls, or in
' the gap between the islands.
Public Class HostRestTests

    Private Shared Function MakeRest(window As EspritHost.HostWindow, pocketCommand As String, restCommand As String) As Esprit.Document
        Dim document = MakePocket(window, "islands.dxf", pocketCommand)
        document.Group.Add(document.Operations(1))
        PickMenu(window.Machining, restCommand)
        Dim form = DockedForm(Of frm2dMillPocket)(window)
        Choose(form, "ToolName", "EM4")
        Field(form, "OperationName").Text = "Rest"
        form.ExecuteTheProcess()

        Assert.Equal(2, document.Operations.Count)
        Dim rest = document.Operations(2)
        Dim cuts = FeedMoveEnds(rest)
        Dim inCorner = Function(p As EspritGeometryBase.IComPoint) Math.Min(p.X, 100 - p.X) < 5.2 AndAlso Math.Min(p.Y, 60 - p.Y) < 5.2
        Dim inGap = Function(p As EspritGeometryBase.IComPoint) p.X > 62 AndAlso p.X < 69 AndAlso Math.Abs(p.Y - 30) < 6
        Assert.All(cuts, Sub(p) Assert.True(inCorner(p) OrElse inGap(p), $"({p.X}, {p.Y}) lies where EM10 cut"))
        Assert.Contains(cuts, Function(p) inCorner(p))
        Assert.Contains(cuts, Function(p) inGap(p))
        Return document
    End Function

    <Fact>
    Public Sub RestMachiningCutsOnlyWhereThePocketToolCouldNotReach()
        Using window As New EspritHost.HostWindow()
            Dim technology As EspritTechnology.Technology = MakeRest(window, "RenroRa Pocketing", "RenroRa Rest Machining").Operations(2).Technology
            Assert.Equal(EspritConstants.espTechnologyType.espTechMill2DRestMaterial, technology.TechnologyType)
            Assert.Equal("EM4", technology.ToolID)
        End Using
    End Sub

    ' The mill-turn rest is stored as a rest (CUSTOMSETTING3 303 on the mill-turn pocket type), so a double-click
    ' on it docks the rest form, which has no Pocket page.
    <Fact>
    Public Sub MillTurnRestMachiningCutsOnlyWhereThePocketToolCouldNotReachAndReadsBackAsARest()
        Using window As New EspritHost.HostWindow()
            Dim technology As EspritTechnology.Technology = MakeRest(window, "RenroRa MillTurn Pocketing", "RenroRa MillTurn Rest Machining").Operations(2).Technology
            Assert.Equal(303, CInt(technology.Item("CustomSetting3").Value))

            DoubleClickOperation(window, 1)
            Assert.Empty(DockedForm(Of frm2dMillPocket)(window).Controls.Find("tabPocket_Pocket", True))
        End Using
    End Sub

    ' A double-click on the pocket and OK with EM6 makes the pocket again and then its rest, which now cuts
    ' only what EM6 left: fewer moves than after EM10, with the rest's own tool.
    Private Shared Function RestAfterPocketEdit(pocketCommand As String, restCommand As String) As (Technology As EspritTechnology.Technology, Cuts As List(Of (Double, Double, Double)))
        Using window As New EspritHost.HostWindow()
            Dim document = MakeRest(window, pocketCommand, restCommand)
            Dim before = FeedMoveEnds(document.Operations(2)).Count
            DoubleClickOperation(window, 0)
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Choose(form, "ToolName", "EM6")
            form.ExecuteTheProcess()

            Dim rest = document.Operations(2)
            Dim cuts = FeedMoveEnds(rest).Select(Function(p) (p.X, p.Y, p.Z)).ToList()
            Assert.InRange(cuts.Count, 1, before - 1)
            Assert.Equal("EM4", rest.Technology.ToolID)
            Return (rest.Technology, cuts)
        End Using
    End Function

    ' The mill-turn rest follows its pocket's edit as the mill rest does, with the same tool path, and is
    ' still stored as a rest.
    <Fact>
    Public Sub EditingThePocketMakesItsRestAgainForWhatTheNewToolLeft()
        Dim mill = RestAfterPocketEdit("RenroRa Pocketing", "RenroRa Rest Machining")
        Dim millTurn = RestAfterPocketEdit("RenroRa MillTurn Pocketing", "RenroRa MillTurn Rest Machining")
        Assert.Equal(mill.Cuts, millTurn.Cuts)
        Assert.Equal(303, CInt(millTurn.Technology.Item("CustomSetting3").Value))
    End Sub

End Class
