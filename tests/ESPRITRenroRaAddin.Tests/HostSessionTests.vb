Imports System.IO
Imports System.Reflection
Imports Xunit

' A session of the host stand-in around the add-in's commands: File › New, the add-in's macro run by name
' from the host's macro facility, and the host's quit, which disconnects the add-in.
Public Class HostSessionTests

    ''' <summary>Where the macro's fixed path c:\SimulationTestSolid_(name).stl lands under Mono: a folder c: in the working directory.</summary>
    Private Shared Function MacroStl(name As String) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "c:")).FullName
        Return Path.Combine(folder, "SimulationTestSolid_" & name & ".stl")
    End Function

    ' The host quits after a command (which leaves the add-in's Document Nothing): the add-in's ApplicationManager
    ' gets BeforeQuit and, on disconnection, releases its document.
    <Fact>
    Public Sub QuittingAfterACommandDisconnectsTheAddIn()
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, NewFolder())
            window.Open(Path.Combine(Examples, "pocket.dxf"))
            Dim document = host.Application.Document
            document.Group.Add(document.FeatureChains(1))
            PickMenu(window.Machining, "RenroRa Pocketing")

            host.Disconnect()

            Assert.NotNull(document.ActiveSelectionSet)
            Dim manager = GetType(ESPRITRenroRaAddin.Connect).Assembly.GetType("ESPRITRenroRaAddin.ApplicationManager")
            Assert.Null(manager.GetField("AM_Document", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
        End Using
    End Sub

    ' File › New replaces the opened block by an empty document, which the add-in takes up: its macro then finds
    ' no solid to save.
    <Fact>
    Public Sub FileNewGivesTheAddInAnEmptyDocument()
        Dim folder = NewFolder()
        WriteBlock(folder & "block.stl", 60, 40, 20)
        File.Delete(MacroStl("Solid 1"))
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, folder)
            window.Open(folder & "block.stl")

            PickMenu(window.FileMenu, "&New")

            Assert.Equal(0, host.Application.Document.GraphicsCollection.Count)
            Assert.Equal("Macro TestSimulateToSTL_FromMacro ran", host.RunMacro("TestSimulateToSTL_FromMacro"))
            Assert.False(File.Exists(MacroStl("Solid 1")))
        End Using
    End Sub

    ' The add-in's macro, run by name on an opened STL block, saves the block's solid as binary STL: 12 facets
    ' spanning the block's extents.
    <Fact>
    Public Sub TheMacroSavesTheBlockAsStl()
        Dim folder = NewFolder()
        WriteBlock(folder & "block.stl", 60, 40, 20)
        Dim saved = MacroStl("Solid 1")
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, folder)
            window.Open(folder & "block.stl")

            Assert.Equal("Macro TestSimulateToSTL_FromMacro ran", host.RunMacro("TestSimulateToSTL_FromMacro"))
        End Using
        Dim stl = File.ReadAllBytes(saved)
        File.Delete(saved)
        Assert.Equal(12, BitConverter.ToInt32(stl, 80))
        Dim coordinate = Function(i As Integer, axis As Integer) BitConverter.ToSingle(stl, 96 + 50 * (i \ 3) + 12 * (i Mod 3) + 4 * axis)
        For Each extent In {(0, 60.0), (1, 40.0), (2, 20.0)}
            Dim values = Enumerable.Range(0, 36).Select(Function(i) coordinate(i, extent.Item1)).ToList()
            Assert.Equal((0.0, extent.Item2), (CDbl(values.Min()), CDbl(values.Max())))
        Next
    End Sub

End Class
