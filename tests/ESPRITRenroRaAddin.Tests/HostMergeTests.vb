Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' RenroRa Roughing with a boundary and an island: the chains drawn for an STL part merged into its document
' (File › Merge), picked in the tree into the 3-axis form's boundary field and island list.
Public Class HostMergeTests

    ' A 60 x 40 x 10 block with a 10 x 10 tower to Z 20 at its corner, and a DXF of a boundary (20..50, 5..35)
    ' and an island (radius 5 at 35, 20) merged beside it: OK hands both to the engine, whose roughing above
    ' the block stays inside the boundary and off the island.
    <Fact>
    Public Sub RoughingWithPickedBoundaryAndIslandCutsInsideTheBoundaryAndOffTheIsland()
        Dim folder = NewFolder()
        Dim part = Path.Combine(folder, "part.stl")
        WriteBlock(part, 60, 40, 10)
        WriteBlock(part, 10, 10, 20, append:=True)
        File.WriteAllText(Path.Combine(folder, "chains.dxf"), ("0|SECTION|2|ENTITIES|0|LWPOLYLINE|8|0|70|1|10|20|20|5|10|50|20|5|10|50|20|35|10|20|20|35|" &
            "0|CIRCLE|8|0|10|35|20|20|30|0|40|5|0|ENDSEC|0|EOF").Replace("|", vbLf))
        Using window As New EspritHost.HostWindow()
            Dim document = OpenPart(window, folder, part)
            window.Merge(Path.Combine(folder, "chains.dxf"))
            Dim chains = document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).ToList()

            PickMenu(window.Machining, "RenroRa Roughing")
            Dim form = DockedForm(Of frm3AxisMillRough)(window)
            Choose(form, "ToolName", "EM6")
            Field(form, "Depth_Of_Cut").Text = "5"
            Field(form, "Stepover").Text = "2"
            Click(Field(form, "btnBoundaryFeature"))
            document.ActiveSelectionSet.Add(chains(0))
            Click(Field(form, "lbxBoundaryIslandFeatures"))
            document.ActiveSelectionSet.Add(chains(1))
            Assert.Equal(chains(0).Name, Field(form, "txtBoundaryFeature").Text)
            Assert.Equal({$"{chains(1).Name}({chains(1).Key})"}, CType(Field(form, "lbxBoundaryIslandFeatures"), ListBox).Items.Cast(Of String)())
            form.ExecuteTheProcess()

            Assert.Equal(1, document.Operations.Count)
            Dim toolPath = document.Operations(1).ToolPath
            Dim cuts = Enumerable.Range(1, toolPath.Count).Select(Function(i) toolPath.ItemCopy(i)).
                Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espLINEARMOVE).Select(Function(t) CType(t.data, EspritGeometry.ComSegment)).ToList()
            Assert.NotEmpty(cuts)
            For Each cut In cuts
                Dim a = cut.StartPoint, b = cut.EndPoint, dx = b.X - a.X, dy = b.Y - a.Y
                For Each p In {a, b}
                    Assert.InRange(p.X, 20 - 0.001, 50 + 0.001)
                    Assert.InRange(p.Y, 5 - 0.001, 35 + 0.001)
                Next
                ' The point of the cut nearest the island's centre stays at least its radius (less the chords' tolerance) away.
                Dim t = If(dx = 0 AndAlso dy = 0, 0, Math.Max(0, Math.Min(1, ((35 - a.X) * dx + (20 - a.Y) * dy) / (dx * dx + dy * dy))))
                Assert.True(Math.Sqrt((a.X + t * dx - 35) ^ 2 + (a.Y + t * dy - 20) ^ 2) >= 5 - 0.01, $"({a.X}, {a.Y}) to ({b.X}, {b.Y}) cuts the island")
            Next
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
