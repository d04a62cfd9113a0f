Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' What the host tests share: the example files, a user's clicks on the host's menus and on a docked
' form's controls, the form docked in the project manager, and the results read off an operation.
Friend Module HostSupport

    Friend ReadOnly Examples As String = Path.Combine(Path.GetDirectoryName(GetType(HostSupport).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "EspritHost", "examples")

    ''' <summary>A new empty folder in the temporary folder, ending in a separator (the host's TempDir).</summary>
    Friend Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Picks the menu item of the menu by its text, as a user does.</summary>
    Friend Sub PickMenu(menu As ToolStripMenuItem, text As String)
        menu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = text).PerformClick()
    End Sub

    ''' <summary>A click on a control of a docked form (the form's handlers start picks on it).</summary>
    Friend Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>The control of the form by its name.</summary>
    Friend Function Field(form As Form, name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>The form of type T docked in the host's project manager.</summary>
    Friend Function DockedForm(Of T As Form)(window As EspritHost.HostWindow) As T
        Return window.ProjectManager.TabPages.Cast(Of TabPage)().SelectMany(Function(p) p.Controls.OfType(Of T)()).Single()
    End Function

    ''' <summary>Picks the item from the form's list box as a user does (a click fills the list).</summary>
    Friend Sub Choose(form As Form, name As String, item As String)
        Dim box = CType(Field(form, name), ComboBox)
        Click(box)
        box.SelectedItem = item
    End Sub

    ''' <summary>Picks the main spindle and the head in a mill-turn form's work setup, as a user does.</summary>
    Friend Sub PickWorkSetup(form As Form)
        Choose(form, "cboxSpindleName", "Main")
        Choose(form, "cboxHeadID", "Head- 1")
    End Sub

    ''' <summary>A double-click on the document's operation in the host's tree (counted from 0): the host asks the add-in to edit it.</summary>
    Friend Sub DoubleClickOperation(window As EspritHost.HostWindow, index As Integer)
        Dim node = window.Tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Operations").Nodes(index)
        GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(window.Tree, {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
    End Sub

    ''' <summary>
    ''' Starts the host on the folder, opens the part (STL) and the example tool table in it, and groups the
    ''' part's free-form feature.
    ''' </summary>
    Friend Function OpenPart(window As EspritHost.HostWindow, folder As String, part As String) As Esprit.Document
        Dim host As New EspritHost.Host(window, folder)
        window.Open(part)
        Dim document = host.Application.Document
        CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
        For Each item As Esprit.GraphicObject In document.GraphicsCollection
            If item.GraphicObjectType = EspritConstants.espGraphicObjectType.espFreeFormFeature Then document.Group.Add(item)
        Next
        Return document
    End Function

    Friend Function OperationId(operation As Esprit.Operation) As Object
        Return operation.CustomProperties("vmlOperationID").Value
    End Function

    ''' <summary>The end points of the operation's feed moves.</summary>
    Friend Function FeedMoveEnds(operation As Esprit.Operation) As List(Of EspritGeometryBase.IComPoint)
        Return Enumerable.Range(1, operation.ToolPath.Count).Select(Function(i) operation.ToolPath.ItemCopy(i)).
            Where(Function(t) t.Type = EspritConstants.espToolPathItemType.espLINEARMOVE).
            Select(Function(t) CType(t.data, EspritGeometry.ComSegment).EndPoint).ToList()
    End Function

    ''' <summary>
    ''' The operation, the document's only one, grouped and rebuilt with File › Rebuild: the add-in makes it
    ''' again, a new operation with its id and the same tool path.
    ''' </summary>
    Friend Sub RebuildMakesAgain(window As EspritHost.HostWindow, document As Esprit.Document, operation As Esprit.Operation)
        document.Group.Add(operation)
        PickMenu(window.FileMenu, "&Rebuild")

        Assert.Equal(1, document.Operations.Count)
        Dim rebuilt = document.Operations(1)
        Assert.NotSame(operation, rebuilt)
        Assert.Equal(OperationId(operation), OperationId(rebuilt))
        Assert.Equal(FeedMoveEnds(operation).Select(Function(p) (p.X, p.Y, p.Z)), FeedMoveEnds(rebuilt).Select(Function(p) (p.X, p.Y, p.Z)))
    End Sub

    ''' <summary>Opens the example part (a pocket) and the tool table in the host and groups the pocket's chain.</summary>
    Friend Function OpenPocket(window As EspritHost.HostWindow, Optional part As String = "pocket.dxf") As Esprit.Document
        Dim host As New EspritHost.Host(window, NewFolder())
        window.Open(Path.Combine(Examples, part))
        Dim document = host.Application.Document
        CType(document.Tools, EspritHost.HostTools).LoadTools(Path.Combine(Examples, "tools.txt"))
        document.Group.Add(document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).First())
        Return document
    End Function

    ''' <summary>
    ''' Opens the example part as OpenPocket does and runs RenroRa Pocketing
    ''' (or the command named) with the islands picked, tool EM10 and a stepover of half its diameter,
    ''' and for mill-turn the main spindle and the head.
    ''' </summary>
    Friend Function MakePocket(window As EspritHost.HostWindow, Optional part As String = "pocket.dxf", Optional command As String = "RenroRa Pocketing") As Esprit.Document
        Dim document = OpenPocket(window, part)
        Dim chains = document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).ToList()

        PickMenu(window.Machining, command)
        Dim form = DockedForm(Of frm2dMillPocket)(window)
        ' The tool is picked from the tool list, as a user does, so the feeds and the stepover percent follow it.
        Choose(form, "ToolName", "EM10")
        Field(form, "Stepover").Text = "5"
        If command.Contains("MillTurn") Then PickWorkSetup(form)
        For Each island In chains.Skip(1)
            Click(Field(form, "lbxIslandFeatures"))
            document.ActiveSelectionSet.Add(island)
        Next
        form.ExecuteTheProcess()
        Return document
    End Function

    ''' <summary>A closed box from the origin (or from x0 on X) to (x, y, z) as ASCII STL, two facets a side; appended to the file if asked.</summary>
    Friend Sub WriteBlock(fileName As String, x As Double, y As Double, z As Double, Optional x0 As Double = 0, Optional append As Boolean = False)
        Dim v = Function(i As Integer) $"{If((i And 1) = 0, x0, x)} {If((i And 2) = 0, 0, y)} {If((i And 4) = 0, 0, z)}"
        Dim sides = {({0, 2, 3, 1}), ({4, 5, 7, 6}), ({0, 1, 5, 4}), ({2, 6, 7, 3}), ({0, 4, 6, 2}), ({1, 3, 7, 5})}
        Using stl As New StreamWriter(fileName, append)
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

End Module
