Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' RenroRa Wrap Pocketing through the host: flat pockets drawn in XY, the mill's rotary axis along X through
' the origin; the add-in wraps the engine's flat tool path onto the cylinder of the working diameter.
Public Class HostWrapTests

    ' Two flat pockets 3 deep (10..50 x 5..25 and 70..90 x -20..20) grouped, tool EM6 and a working diameter
    ' of 100: two wrap operations whose feed moves lie 47.2..52 from the axis (50 less the depth, plus the
    ' clearance), along the axis within each pocket's X less the tool radius (3), and round it within its Y
    ' (as arc length at radius 50) less the tool radius.
    <Fact>
    Public Sub WrapPocketingWrapsEachFlatPocketOntoTheCylinder()
        Dim folder = NewFolder()
        Dim part = Path.Combine(folder, "wrap.dxf")
        Dim pocket = Function(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) _
            $"0{vbLf}LWPOLYLINE{vbLf}90{vbLf}4{vbLf}70{vbLf}1{vbLf}39{vbLf}3{vbLf}10{vbLf}{x0}{vbLf}20{vbLf}{y0}{vbLf}10{vbLf}{x1}{vbLf}20{vbLf}{y0}{vbLf}10{vbLf}{x1}{vbLf}20{vbLf}{y1}{vbLf}10{vbLf}{x0}{vbLf}20{vbLf}{y1}{vbLf}"
        File.WriteAllText(part, $"0{vbLf}SECTION{vbLf}2{vbLf}ENTITIES{vbLf}{pocket(10, 5, 50, 25)}{pocket(70, -20, 90, 20)}0{vbLf}ENDSEC{vbLf}0{vbLf}EOF{vbLf}")
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, folder)
            window.Open(part)
            Dim document = host.Application.Document
            CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
            For Each chain As Esprit.FeatureChain In document.FeatureChains
                document.Group.Add(chain)
            Next

            PickMenu(window.Machining, "RenroRa Wrap Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Choose(form, "ToolName", "EM6")
            Field(form, "Stepover").Text = "3"
            Field(form, "tboxWorkingDiameter").Text = "100"
            form.ExecuteTheProcess()

            Assert.Equal(2, document.Operations.Count)
            ' Each pocket less the tool radius and the 0.2 stock the form leaves on the walls and floor.
            Dim spans = {({13.2, 46.8, 8.2, 21.8}), ({73.2, 86.8, -16.8, 16.8})}
            For o = 1 To 2
                Dim path = document.Operations(o).ToolPath
                ' The wrapped feed moves' start and end (X, Y, Z) as axial, arc length at radius 50 and radius.
                Dim points = Enumerable.Range(1, path.Count).Select(Function(i) path.ItemCopy(i)).
                    Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espCYCNONCIRCMOVE).SelectMany(
                    Function(t) {0, 7}.
                        Select(Function(k) (X:=t.ElementData(k), Arc:=50 * Math.Atan2(t.ElementData(k + 1), t.ElementData(k + 2)), R:=Math.Sqrt(t.ElementData(k + 1) ^ 2 + t.ElementData(k + 2) ^ 2)))).ToList()
                Dim s = spans(o - 1)
                Assert.Equal((s(0), s(1), s(2), s(3), 47.2, 52.0), (Math.Round(points.Min(Function(p) p.X), 3), Math.Round(points.Max(Function(p) p.X), 3),
                             Math.Round(points.Min(Function(p) p.Arc), 3), Math.Round(points.Max(Function(p) p.Arc), 3),
                             Math.Round(points.Min(Function(p) p.R), 3), Math.Round(points.Max(Function(p) p.R), 3)))
            Next
        End Using
        Directory.Delete(folder, True)
    End Sub

    ' The same job with Cylindrical Interpolation chosen (past the notice that it is not available yet): every feed
    ' move, straight or an arc's chord, is written in the cylindrical layout, none in the absolute one.
    <Fact>
    Public Sub WrapPocketingWithCylindricalInterpolationWritesEveryFeedMoveCylindrical()
        Dim folder = NewFolder()
        Dim part = Path.Combine(folder, "wrap.dxf")
        File.WriteAllText(part, "0|SECTION|2|ENTITIES|0|LWPOLYLINE|90|4|70|1|39|3|10|10|20|5|10|50|20|5|10|50|20|25|10|10|20|25|0|ENDSEC|0|EOF".Replace("|", vbLf))
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, folder)
            window.Open(part)
            Dim document = host.Application.Document
            CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
            document.Group.Add(document.FeatureChains(1))

            PickMenu(window.Machining, "RenroRa Wrap Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Choose(form, "ToolName", "EM6")
            Field(form, "Stepover").Text = "3"
            Field(form, "tboxWorkingDiameter").Text = "100"
            CType(Field(form, "CylindricalInterpolation"), ComboBox).SelectedItem = "Yes"
            form.ExecuteTheProcess()

            Dim toolPath = document.Operations(1).ToolPath
            Dim types = Enumerable.Range(1, toolPath.Count).Select(Function(i) toolPath.ItemCopy(i).Type).ToList()
            Assert.Contains(EspritConstants.espToolPathItemType.espCYCYLINDRICALMOVE, types)
            Assert.DoesNotContain(EspritConstants.espToolPathItemType.espCYCNONCIRCMOVE, types)
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
