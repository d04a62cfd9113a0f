Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' The jobs beyond pocketing through the host stand-in and the add-in's own code: the roughing commands from
' a part opened in the host.
Public Class HostJobTests

    ' RenroRa Roughing: a part of 60 x 40 x 10 with a step 30 wide up to 20, tool EM10 and an incremental
    ' depth of 4 cut the stock over the lower face at 16 and 12 (the levels below would cut into it), keeping
    ' the tool radius and the stock allowance (0.2) off the step's wall at x = 30; the rapid plane (30) is
    ' taken from the part's top (20).
    <Fact>
    Public Sub RoughingCutsLevelsDownToTheStepOffItsWall()
        Using window As New EspritHost.HostWindow()
            Dim document = OpenSteppedPart(window)
            PickMenu(window.Machining, "RenroRa Roughing")
            Dim form = DockedForm(Of frm3AxisMillRough)(window)
            Choose(form, "ToolName", "EM10")
            Field(form, "Stepover").Text = "5"
            Field(form, "Depth_Of_Cut").Text = "4"
            form.ExecuteTheProcess()

            Dim operation = document.Operations(1)
            Assert.Equal(EspritConstants.espTechnologyType.espTechMill3DRough, operation.Technology.TechnologyType)
            Dim cuts = FeedMoveEnds(operation)
            Assert.Equal({12.0, 16.0}, cuts.Select(Function(p) Math.Round(p.Z, 3)).Distinct().OrderBy(Function(z) z))
            Assert.True(cuts.Min(Function(p) p.X) >= 35.2 - 0.001)
            Dim rapids = Enumerable.Range(1, operation.ToolPath.Count).Select(Function(i) operation.ToolPath.ItemCopy(i)).
                Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espRAPIDMOVE)
            Assert.Equal(30.0, rapids.Max(Function(t) CType(t.data, EspritGeometry.ComSegment).EndPoint.Z), 3)
        End Using
    End Sub

    ' RenroRa MillTurn Roughing: the same part with the sub spindle and the head picked gives a mill-turn
    ' roughing operation on them, with its tool path.
    <Fact>
    Public Sub MillTurnRoughingMakesAMillTurnOperationOnThePickedSpindleAndHead()
        Using window As New EspritHost.HostWindow()
            Dim document = OpenSteppedPart(window)
            PickMenu(window.Machining, "RenroRa MillTurn Roughing")
            Dim form = DockedForm(Of frm3AxisMillRough)(window)
            Choose(form, "ToolName", "EM10")
            Choose(form, "cboxSpindleName", "Sub")
            Choose(form, "cboxHeadID", "Head- 1")
            Field(form, "Stepover").Text = "5"
            Field(form, "Depth_Of_Cut").Text = "4"
            form.ExecuteTheProcess()

            Dim operation = document.Operations(1)
            Dim technology As EspritTechnology.TechLatheMill3DRough = operation.Technology
            Assert.Equal(EspritConstants.espTechnologyType.espTechLatheMill3DRough, technology.TechnologyType)
            Assert.Equal((2, 1), (technology.SpindleID, technology.HeadID))
            Assert.NotEmpty(FeedMoveEnds(operation))
        End Using
    End Sub

    ''' <summary>
    ''' Opens a part of 60 x 40 x 10 with a step 30 wide up to 20 (two blocks in one STL) and the tool table
    ''' in the host, and groups the part's free-form feature.
    ''' </summary>
    Private Shared Function OpenSteppedPart(window As EspritHost.HostWindow) As Esprit.Document
        Dim folder = NewFolder()
        WriteBlock(folder & "base.stl", 60, 40, 10)
        WriteBlock(folder & "step.stl", 30, 40, 20)
        File.WriteAllText(folder & "part.stl", File.ReadAllText(folder & "base.stl") & File.ReadAllText(folder & "step.stl"))
        Dim host As New EspritHost.Host(window, folder)
        window.Open(folder & "part.stl")
        Dim document = host.Application.Document
        CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
        For Each item As Esprit.GraphicObject In document.GraphicsCollection
            If item.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then document.Group.Add(item)
        Next
        Return document
    End Function

    ''' <summary>Picks the item from the form's list box as a user does (a click fills the list).</summary>
    Private Shared Sub Choose(form As Form, name As String, item As String)
        Dim box = CType(Field(form, name), ComboBox)
        Click(box)
        box.SelectedItem = item
    End Sub

End Class
