Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ESPRITRenroRaAddin

' The jobs beyond pocketing through the host stand-in and the add-in's own code: the roughing, rotary face and
' mill-turn commands from a part opened in the host, the rename of an operation in the tree, the toolbar, and
' the 2-axis form's Save and Open of its parameters.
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

    ' RenroRa Rotary Face Pocketing: the grouped pocket (100 x 60, 10 deep) gives a face pocket operation whose
    ' cuts stay the tool radius and the XY stock (0.2) inside it, at its depth less the Z stock (0.2).
    <Fact>
    Public Sub RotaryFacePocketingCutsInsideThePocketAtItsDepth()
        Using window As New EspritHost.HostWindow()
            Dim document = OpenPocket(window)
            PickMenu(window.Machining, "RenroRa Rotary Face Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Choose(form, "ToolName", "EM10")
            Field(form, "Stepover").Text = "5"
            form.ExecuteTheProcess()

            Dim operation = document.Operations(1)
            Assert.Equal(EspritConstants.espTechnologyType.espTechMillWrapFacePocket, operation.Technology.TechnologyType)
            Dim cuts = FeedMoveEnds(operation)
            Assert.NotEmpty(cuts)
            For Each p In cuts
                Assert.InRange(p.X, 5.2 - 0.001, 94.8 + 0.001)
                Assert.InRange(p.Y, 5.2 - 0.001, 54.8 + 0.001)
                Assert.Equal(-9.8, p.Z, 3)
            Next
        End Using
    End Sub

    ' RenroRa MillTurn Pocketing: the form shows Work Setup and Polar Interpolation, and the grouped pocket with
    ' the sub spindle and the head picked there gives a mill-turn pocket operation on them, cutting at its depth.
    <Fact>
    Public Sub MillTurnPocketingMakesAnOperationOnThePickedSpindleAndHead()
        Using window As New EspritHost.HostWindow()
            window.Show()
            Dim document = OpenPocket(window)
            PickMenu(window.Machining, "RenroRa MillTurn Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Assert.True(Field(form, "boxWorkSetup").Visible)
            Dim tabs = CType(Field(form, "tabMillPocketing"), TabControl)
            tabs.SelectedTab = tabs.TabPages("tabPocket_Strategy")
            Assert.True(Field(form, "boxPolarInterpolation").Visible)
            tabs.SelectedTab = tabs.TabPages("tabPocket_General")
            Choose(form, "ToolName", "EM10")
            Choose(form, "cboxSpindleName", "Sub")
            Choose(form, "cboxHeadID", "Head- 1")
            Field(form, "Stepover").Text = "5"
            form.ExecuteTheProcess()

            Dim operation = document.Operations(1)
            Dim technology As EspritTechnology.TechLatheMillPocket2 = operation.Technology
            Assert.Equal(EspritConstants.espTechnologyType.espTechLatheMillPocket2, technology.TechnologyType)
            Assert.Equal((2, 1), (technology.SpindleID, technology.HeadID))
            Assert.All(FeedMoveEnds(operation), Sub(p) Assert.Equal(-9.8, p.Z, 3))
        End Using
    End Sub

    ' A mill-turn command in a document that holds a mill operation is refused with a message, and no form docks.
    <Fact>
    Public Sub MillTurnPocketingIsRefusedWhereAMillOperationExists()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)
            document.Group.Add(document.FeatureChains.Cast(Of Esprit.FeatureChain)().OrderByDescending(Function(c) c.Area).First())

            Dim messages = MessagesWhile(Sub() PickMenu(window.Machining, "RenroRa MillTurn Pocketing"))

            Assert.Equal({"Mill Operations are present, cannot process Turn operation"}, messages)
            Assert.Empty(window.ProjectManager.TabPages)
            Assert.Equal(1, document.Operations.Count)
        End Using
    End Sub

    ' A new mill-turn pocket with the spindle and head left unpicked is refused with a message; nothing is
    ' made and the form stays docked for the correction.
    <Fact>
    Public Sub MillTurnPocketingIsRefusedWithoutSpindleAndHead()
        Using window As New EspritHost.HostWindow()
            Dim document = OpenPocket(window)
            PickMenu(window.Machining, "RenroRa MillTurn Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Choose(form, "ToolName", "EM10")

            Dim messages = MessagesWhile(Sub() form.ExecuteTheProcess())

            Assert.Equal({"Spindle or Head are not well defined"}, messages)
            Assert.Equal(0, document.Operations.Count)
            Assert.Same(form, DockedForm(Of frm2dMillPocket)(window))
        End Using
    End Sub

    ' Rename (GraphicsCollection.OnModify): a RenroRa operation renamed in the tree gives its technology the
    ' new operation name, by which a rebuild finds it.
    <Fact>
    Public Sub RenamingAnOperationInTheTreeRenamesItsTechnologysOperation()
        Using window As New EspritHost.HostWindow()
            Dim document = MakePocket(window)
            Dim node = window.Tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Operations").Nodes(0)

            GetType(TreeView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).
                Invoke(window.Tree, {New NodeLabelEditEventArgs(node, "Pocket A")})

            Dim technology As EspritTechnology.TechMillPocket2 = document.Operations(1).Technology
            Assert.Equal("Pocket A", technology.OperationName)
        End Using
    End Sub

    ' The toolbar: each RenroRa button raises the command of the menu item its screen tip names (in an empty
    ' document, where the commands ask for a selection or find nothing).
    <Fact>
    Public Sub EachToolbarButtonRaisesTheCommandOfItsMenuItem()
        Using window As New EspritHost.HostWindow()
            Dim host As New EspritHost.Host(window, NewFolder())
            Dim raised As New List(Of String), fromMenu As New List(Of String), fromBar As New List(Of String)
            AddHandler CType(host.Application.AddIn, EspritCommands.AddInClass).OnCommand, Sub(cookie, id) raised.Add($"{cookie}:{id}")
            Dim bar = window.ToolBarPanel.Controls.OfType(Of ToolStrip)().Single(Function(t) t.Name = "RenroRa")

            Answering(Sub(box) box.Close(),
                      Sub()
                          For Each item In window.Machining.DropDownItems.OfType(Of ToolStripMenuItem)()
                              item.PerformClick()
                              fromMenu.Add(raised.Last())
                              bar.Items.OfType(Of ToolStripButton)().Single(Function(b) b.ToolTipText = item.Text).PerformClick()
                              fromBar.Add(raised.Last())
                          Next
                      End Sub)

            Assert.Equal(20, raised.Count)
            Assert.Equal(10, fromMenu.Distinct().Count())
            Assert.Equal(fromMenu, fromBar)
        End Using
    End Sub

    ' The 2-axis form's Save and Open of its parameters (its menu under the light bulb): a stepover changed
    ' after a save comes back when the saved file is opened; the file is named in the form's file dialogs.
    <Fact>
    Public Sub OpeningSavedParametersBringsBackTheSavedValues()
        Using window As New EspritHost.HostWindow()
            OpenPocket(window)
            PickMenu(window.Machining, "RenroRa Pocketing")
            Dim form = DockedForm(Of frm2dMillPocket)(window)
            Dim menu = CType(form.GetType().GetProperty("ContextMenuStrip2", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), ContextMenuStrip)
            Dim file = NewFolder() & "pocket.prc"
            Field(form, "Stepover").Text = "5"

            Answering(Sub(dialog) NameFile(dialog, file), Sub() PickItem(menu, "Save..."))
            Field(form, "Stepover").Text = "2"
            Answering(Sub(dialog) NameFile(dialog, file), Sub() PickItem(menu, "Open..."))

            Assert.Equal("5", Field(form, "Stepover").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Opens a part of 60 x 40 x 10 with a step 30 wide up to 20 (two blocks in one STL) and the tool table
    ''' in the host, and groups the part's free-form feature.
    ''' </summary>
    Private Shared Function OpenSteppedPart(window As EspritHost.HostWindow) As Esprit.Document
        Dim folder = NewFolder()
        WriteBlock(folder & "part.stl", 60, 40, 10)
        WriteBlock(folder & "part.stl", 30, 40, 20, append:=True)
        Return OpenPart(window, folder, folder & "part.stl")
    End Function

    Private Shared Sub PickItem(menu As ToolStrip, text As String)
        menu.Items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = text).PerformClick()
    End Sub

    ''' <summary>Runs the action, answering each modal window it opens (a message or file dialog) with answer.</summary>
    Private Shared Sub Answering(answer As Action(Of Form), action As Action)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each modal In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                           answer(modal)
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>The texts of the message boxes the action shows, each closed as it shows.</summary>
    Private Shared Function MessagesWhile(action As Action) As List(Of String)
        Dim messages As New List(Of String)
        Answering(Sub(box)
                      messages.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                      box.Close()
                  End Sub, action)
        Return messages
    End Function

    ''' <summary>Names the file in a file dialog and presses its Save or Open button.</summary>
    Private Shared Sub NameFile(dialog As Form, fileName As String)
        Dim controls = dialog.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)().Prepend(c))
        controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        controls.OfType(Of Button)().First(Function(b) b.Text.EndsWith("Save") OrElse b.Text.EndsWith("Open")).PerformClick()
    End Sub

End Class
