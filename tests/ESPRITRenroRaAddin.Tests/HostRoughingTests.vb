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
        Dim folder = NewFolder()
        Dim part = Path.Combine(folder, "block.stl")
        WriteBlock(part, 60, 40, 20)
        Using window As New EspritHost.HostWindow()
            OpenPart(window, folder, part)

            PickMenu(window.Machining, "RenroRa Roughing")

            Dim page = window.ProjectManager.TabPages.Cast(Of TabPage)().Single(Function(p) p.Controls.OfType(Of frm3AxisMillRough)().Any())
            Assert.Equal("RenroRa 3-Axis", page.Text)
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
