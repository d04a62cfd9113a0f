Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class HostStartTests

    Private Shared ReadOnly Captions As String() = {
        "RenroRa Pocketing", "RenroRa Rest Machining", "RenroRa Wrap Pocketing", "RenroRa Rotary Face Pocketing",
        "RenroRa Roughing", "RenroRa Remachining", "RenroRa MillTurn Pocketing", "RenroRa MillTurn Rest Machining",
        "RenroRa MillTurn Roughing", "RenroRa MillTurn Remachining"}

    ' The start: the host stand-in loads the add-in by its ProgId and connects it; the ten commands
    ' stand in the Machining menu, in three groups, and on the RenroRa toolbar, and connecting again
    ' replaces them rather than adding them twice.
    <Fact>
    Public Sub OnConnectionPutsTheTenCommandsInTheMachiningMenuAndOnTheRenroRaToolbar()
        Dim tempDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, tempDir)
            Dim items = window.Machining.DropDownItems
            Assert.Equal(Captions, items.OfType(Of ToolStripMenuItem)().Select(Function(i) i.Text))
            Assert.Equal(3, items.OfType(Of ToolStripSeparator)().Count())
            Assert.True(File.Exists(tempDir & "USER/SavePreviousTechnology.prc"))

            host.AddIn.OnConnection(host.Application, Extensibility.ext_ConnectMode.ext_cm_AfterStartup, host.Application.AddIn, New Object() {})
            Assert.Equal(Captions, items.OfType(Of ToolStripMenuItem)().Select(Function(i) i.Text))
            Dim bar = window.ToolBarPanel.Controls.OfType(Of ToolStrip)().Single(Function(t) t.Name = "RenroRa")
            Assert.Equal(Captions, bar.Items.OfType(Of ToolStripButton)().Select(Function(b) b.ToolTipText))
        End Using
    End Sub

End Class
