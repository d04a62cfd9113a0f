Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' The host's document through the add-in's own code: a part and a tool table opened in the host stand-in,
' a command picked from the Machining menu, the form that docks filled in and its OK pressed.
Public Class HostDocumentTests

    Private Shared ReadOnly Examples As String = Path.Combine(Path.GetDirectoryName(GetType(HostDocumentTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "EspritHost", "examples")

    ' RenroRa Pocketing: with the pocket chain of the example part grouped, its island picked into the form's
    ' island list and a tool of the tool table set, OK makes one RenroRa operation of the chain, whose tool
    ' path cuts inside the pocket (100 x 60) and off the island (radius 12 at 50, 30), at least the tool
    ' radius (5) from both.
    <Fact>
    Public Sub PocketingMakesAnOperationWhoseToolPathCutsInsideThePocket()
        Dim tempDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, tempDir)
            window.Open(Path.Combine(Examples, "pocket.dxf"))
            Dim document = host.Application.Document
            CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
            Dim chains = document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).ToList()
            document.Group.Add(chains(0))

            window.Machining.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "RenroRa Pocketing").PerformClick()
            Dim form = window.ProjectManager.TabPages.Cast(Of TabPage)().SelectMany(Function(p) p.Controls.OfType(Of frm2dMillPocket)()).Single()
            form.Controls.Find("ToolName", True).Single().Text = "EM10"
            Dim islands = form.Controls.Find("lbxIslandFeatures", True).Single()
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(islands, {EventArgs.Empty})
            document.ActiveSelectionSet.Add(chains(1))
            form.ExecuteTheProcess()

            Assert.Equal(1, document.Operations.Count)
            Dim operation = document.Operations(1)
            Dim technology As EspritTechnology.Technology = operation.Technology
            Assert.Equal(EspritConstants.espTechnologyType.espTechMillPocket2, technology.TechnologyType)
            Assert.Equal("EM10", technology.ToolID)
            Assert.Equal(-2007.0413, CDbl(technology.Item("CustomSetting2").Value), 4)
            Dim cuts = Enumerable.Range(1, operation.ToolPath.Count).Select(Function(i) operation.ToolPath.ItemCopy(i)).
                Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espLINEARMOVE).
                Select(Function(t) CType(t.data, EspritGeometry.ComSegment).EndPoint).ToList()
            Assert.NotEmpty(cuts)
            For Each p In cuts
                Assert.InRange(p.X, 5 - 0.001, 95 + 0.001)
                Assert.InRange(p.Y, 5 - 0.001, 55 + 0.001)
                Assert.True(Math.Sqrt((p.X - 50) ^ 2 + (p.Y - 30) ^ 2) >= 17 - 0.001, $"({p.X}, {p.Y}) cuts the island")
            Next
        End Using
    End Sub

End Class
