Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' RenroRa Roughing through the host: an STL part opened in the host stand-in, its free-form feature
' grouped and the command picked from the Machining menu; the add-in reads the group late bound and
' docks the 3-axis form into a project-manager tab.
Public Class HostRoughingTests

    <Fact>
    Public Sub RoughingOnAGroupedPartDocksTheThreeAxisForm()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim part = Path.Combine(folder, "block.stl")
        WriteBlock(part, 60, 40, 20)
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, folder & Path.DirectorySeparatorChar)
            window.Open(part)
            Dim document = host.Application.Document
            For Each item As Esprit.GraphicObject In document.GraphicsCollection
                If item.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then document.Group.Add(item)
            Next

            window.Machining.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "RenroRa Roughing").PerformClick()

            Dim page = window.ProjectManager.TabPages.Cast(Of TabPage)().Single(Function(p) p.Controls.OfType(Of frm3AxisMillRough)().Any())
            Assert.Equal("RenroRa 3-Axis", page.Text)
        End Using
        Directory.Delete(folder, True)
    End Sub

    ' A closed box from the origin to (x, y, z) as ASCII STL, two facets a side.
    Private Shared Sub WriteBlock(fileName As String, x As Double, y As Double, z As Double)
        Dim v = Function(i As Integer) $"{If((i And 1) = 0, 0, x)} {If((i And 2) = 0, 0, y)} {If((i And 4) = 0, 0, z)}"
        Dim sides = {({0, 2, 3, 1}), ({4, 5, 7, 6}), ({0, 1, 5, 4}), ({2, 6, 7, 3}), ({0, 4, 6, 2}), ({1, 3, 7, 5})}
        Using stl As New StreamWriter(fileName)
            stl.WriteLine("solid block")
            For Each s In sides
                For Each t In {({s(0), s(1), s(2)}), ({s(0), s(2), s(3)})}
                    stl.WriteLine(" facet normal 0 0 0" & vbLf & "  outer loop")
                    For Each i In t
                        stl.WriteLine("   vertex " & v(i))
                    Next
                    stl.WriteLine("  endloop" & vbLf & " endfacet")
                Next
            Next
            stl.WriteLine("endsolid block")
        End Using
    End Sub

End Class
