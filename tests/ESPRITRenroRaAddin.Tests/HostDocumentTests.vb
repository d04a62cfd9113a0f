Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' The host's document through the add-in's own code: a part and a tool table opened in the host stand-in,
' a command picked from the Machining menu, the form that docks filled in and its OK pressed; the operation
' made is then rebuilt and edited as the host asks.
Public Class HostDocumentTests

    Private Shared ReadOnly Examples As String = Path.Combine(Path.GetDirectoryName(GetType(HostDocumentTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "EspritHost", "examples")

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
            document.Group.Add(operation)

            window.FileMenu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "&Rebuild").PerformClick()

            Assert.Equal(1, document.Operations.Count)
            Dim rebuilt = document.Operations(1)
            Assert.NotSame(operation, rebuilt)
            Assert.Equal(OperationId(operation), OperationId(rebuilt))
            Assert.Equal(FeedMoveEnds(operation).Select(Function(p) (p.X, p.Y, p.Z)), FeedMoveEnds(rebuilt).Select(Function(p) (p.X, p.Y, p.Z)))
        End Using
    End Sub

    ' A double-click on the operation (OnEdit) docks the form filled in from the technology; OK with a smaller
    ' stepover replaces the operation, keeping its id, by one with closer passes.
    <Fact>
    Public Sub EditingTheOperationReopensTheFormAndReplacesTheOperation()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)
            Dim operation = document.Operations(1)
            Dim node = window.Tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Operations").Nodes(0)

            GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                Invoke(window.Tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
            Dim form = DockedForm(window)
            Assert.Equal("EM10", form.Controls.Find("ToolName", True).Single().Text)
            form.Controls.Find("Stepover", True).Single().Text = "2.5"
            form.ExecuteTheProcess()

            Assert.Equal(1, document.Operations.Count)
            Dim edited = document.Operations(1)
            Assert.Equal(OperationId(operation), OperationId(edited))
            Assert.True(FeedMoveEnds(edited).Count > FeedMoveEnds(operation).Count)
        End Using
    End Sub

    ''' <summary>
    ''' Opens the example part and tool table in the host, groups the pocket chain and runs RenroRa Pocketing
    ''' with the island picked, tool EM10 and a stepover of half its diameter.
    ''' </summary>
    Private Shared Function MakePocket(window As EspritHost.HostWindow) As Esprit.Document
        Dim host As New EspritHost.Host(window, Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar)
        window.Open(Path.Combine(Examples, "pocket.dxf"))
        Dim document = host.Application.Document
        CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
        Dim chains = document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).ToList()
        document.Group.Add(chains(0))

        window.Machining.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "RenroRa Pocketing").PerformClick()
        Dim form = DockedForm(window)
        ' The tool is picked from the tool list, as a user does, so the feeds and the stepover percent follow it.
        Dim tool = CType(form.Controls.Find("ToolName", True).Single(), ComboBox)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tool, {EventArgs.Empty})
        tool.SelectedItem = "EM10"
        form.Controls.Find("Stepover", True).Single().Text = "5"
        Dim islands = form.Controls.Find("lbxIslandFeatures", True).Single()
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(islands, {EventArgs.Empty})
        document.ActiveSelectionSet.Add(chains(1))
        form.ExecuteTheProcess()
        Return document
    End Function

    Private Shared Function DockedForm(window As EspritHost.HostWindow) As frm2dMillPocket
        Return window.ProjectManager.TabPages.Cast(Of TabPage)().SelectMany(Function(p) p.Controls.OfType(Of frm2dMillPocket)()).Single()
    End Function

    Private Shared Function OperationId(operation As Esprit.Operation) As Object
        Return operation.CustomProperties("vmlOperationID").Value
    End Function

    ''' <summary>The end points of the operation's feed moves.</summary>
    Private Shared Function FeedMoveEnds(operation As Esprit.Operation) As List(Of EspritGeometryBase.IComPoint)
        Return Enumerable.Range(1, operation.ToolPath.Count).Select(Function(i) operation.ToolPath.ItemCopy(i)).
            Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espLINEARMOVE).
            Select(Function(t) CType(t.data, EspritGeometry.ComSegment).EndPoint).ToList()
    End Function

End Class
