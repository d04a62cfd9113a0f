' Connects the RenroRa machining forms to the ESPRIT host as a COM add-in. OnConnection registers
' ten commands, each with its own user id, in the Machining menu and on a RenroRa toolbar, and
' AddIn_OnCommand sends each id to frm2dMillPocket or frm3AxisMillRough with a technology type.
' The TechnologyUtility events let the same forms take over editing, calculating and rebuilding
' RenroRa technologies, and Override tells the host when they have done so. AfterDocumentOpen
' points the event-bound fields at each newly active document. m_InEdit is shared with the forms,
' which receive Me, and it decides whether a calculation is skipped. When UseAppManager is true,
' ApplicationManager is given the application on connection and on document open, and is released
' on disconnection.
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Globalization
Imports System.Threading


<ClassInterface(ClassInterfaceType.None), GuidAttribute("bb19d61a-30eb-4068-b43d-c94428bf9912"), ProgId("ESPRITRenroRaAddin.Connect")> _
Partial Public Class Connect
    Implements Extensibility.IDTExtensibility2
    ''' <summary>
    ''' Host application, set from CallingApplication in OnConnection. It is declared WithEvents so
    ''' the document-open events reach the handlers below, and every command and rebuild path reads
    ''' the current document through EspritApp.Document.
    ''' </summary>
    Public WithEvents EspritApp As Esprit.Application
    ''' <summary>
    ''' Active document captured in EspritApp_AfterDocumentOpen. AddIn_OnCommand releases and clears
    ''' it after each command, so it is Nothing between a command and the next document open. The
    ''' two simulation test methods read it directly, so they need a document opened after the last
    ''' command.
    ''' </summary>
    Private WithEvents Document As Esprit.Document
    ''' <summary>
    ''' Host add-in object that supplies the cookie and command ids in OnConnection and raises
    ''' OnCommand when one of the registered menu items or toolbar buttons is used.
    ''' </summary>
    Private WithEvents AddIn As EspritCommands.AddIn
    ''' <summary>
    ''' Starts as a new TechnologyUtilityClass in OnConnection and is replaced by the document's own
    ''' utility on each document open. Reassigning a WithEvents field moves the OnEdit,
    ''' OnBeforeCalculation and OnBeforeRebuild handlers to the new object.
    ''' </summary>
    Private WithEvents MyTechnologyUtility As EspritTechnology.TechnologyUtility
    Private WithEvents MyOperations As Esprit.Operations
    ''' <summary>
    ''' Its OnModify event keeps the operation name stored in each RenroRa technology in step with
    ''' the operation's name in the document.
    ''' </summary>
    Private WithEvents myGraphicsCollection As Esprit.GraphicsCollection
    ''' <summary>
    ''' Parameter file path under the host's TempDir\USER folder. It is public so the forms can
    ''' reach it. OnConnection opens the file for Output and closes it at once, which leaves an
    ''' empty file in place at every connection.
    ''' </summary>
    Public m_SaveParameterFile As String
    ''' <summary>
    ''' Edit flag shared with the forms. TechnologyUtility_OnEdit sets it, and it is reset on
    ''' connection, on document open and at the start of each command.
    ''' </summary>
    Public m_InEdit As Boolean = False
    ''' <summary>
    ''' Cookie from AddIn.GetCookie. AddIn_OnCommand acts only when the incoming cookie matches it,
    ''' so commands registered by other add-ins are ignored.
    ''' </summary>
    Private MyCookie As Integer
    ''' <summary>
    ''' OnConnection declares a local array with the same name, so the registered command ids are
    ''' held in that local and not in this field.
    ''' </summary>
    Private MyCommand As Integer
    ''' <summary>
    ''' Selects between the ApplicationManager path and plain COM release in the connection,
    ''' shutdown and disconnection handlers.
    ''' </summary>
    Public UseAppManager As Boolean = True
    Private Sub GetSettings()
    End Sub
    ''' <summary>
    ''' Licence check of the add-in. No licence can be granted here, so the check refuses.
    ''' </summary>
    Private Function HasValidLicense() As Boolean
        Return False
    End Function
    Private Sub ReleaseComObjects()
        ' ReleaseComObject returns the remaining count, so the loop repeats until the wrapper
        ' holds no references at all. Document is Nothing before a document is opened and after
        ' each command, so it is released only when set, as OnCommand does.
        If Not (Document Is Nothing) Then
            Do While (System.Runtime.InteropServices.Marshal.ReleaseComObject(Document) > 0)
            Loop
        End If
        ' OnDisconnection calls this before ApplicationManager.ReleaseObjects and then clears
        ' ApplicationManager.Application. The application wrapper is therefore released to zero
        ' references before the manager lets go of its own objects.
        Do While (System.Runtime.InteropServices.Marshal.ReleaseComObject(ApplicationManager.Application) > 0)
        Loop
    End Sub

    Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete

    End Sub

    Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub

    ''' <summary>
    ''' Rebinds every document-level WithEvents field to the newly active document, so technology
    ''' and graphics events come from it and not from the previous one. m_InEdit is reset because an
    ''' edit started in another document must not block calculations in this one.
    ''' </summary>
    Private Sub EspritApp_AfterDocumentOpen(ByVal FileName As String) Handles EspritApp.AfterDocumentOpen
        'The document object refers only to the active document.
        Document = EspritApp.Document
        MyTechnologyUtility = Document.TechnologyUtility
        MyOperations = Document.Operations
        myGraphicsCollection = Document.GraphicsCollection
        m_InEdit = False
        If (UseAppManager) Then
            ' The manager is handed the application again before InitializeDocument, so it
            ' initializes against the host that raised this event.
            ApplicationManager.Application = EspritApp
            ApplicationManager.InitializeDocument(False)
        End If
    End Sub

    ''' <summary>
    ''' A new document goes through the same rebinding as an opened one. The empty file name is not
    ''' read by the handler.
    ''' </summary>
    Private Sub EspritApp_AfterNewDocumentOpen() Handles EspritApp.AfterNewDocumentOpen
        EspritApp_AfterDocumentOpen("")
    End Sub

    ''' <summary>
    ''' When ApplicationManager is in use this returns at once and leaves all cleanup to
    ''' OnDisconnection.
    ''' </summary>
    Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        If (UseAppManager) Then
            Return
        End If

        ' From here on, On Error Resume Next lets each remaining step run even if an earlier one
        ' raises an error.
        On Error Resume Next
        AddIn = Nothing
        Marshal.ReleaseComObject(AddIn)
        EspritApp = Nothing
        Marshal.ReleaseComObject(EspritApp)
    End Sub

    Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, _
                        ByRef custom As System.Array) _
                        Implements Extensibility.IDTExtensibility2.OnDisconnection
        ' With the manager, the document and application wrappers are released first, then the
        ' manager's own objects, then its application reference is cleared, in that order.
        If (UseAppManager) Then
            ReleaseComObjects()
            ApplicationManager.ReleaseObjects()
            ApplicationManager.Application = Nothing
        Else
            AddIn = Nothing
            Marshal.ReleaseComObject(AddIn)
            EspritApp = Nothing
            Marshal.ReleaseComObject(EspritApp)
        End If

    End Sub

    ''' <summary>
    ''' Steps run in this order: set the culture, bind the application and add-in, create the
    ''' parameter file, register the ten menu commands, then rebuild the toolbar. Command i (0 to 9)
    ''' is registered with user id i + 1, and that id is what AddIn_OnCommand branches on.
    ''' </summary>
    Sub OnConnection(ByVal CallingApplication As Object, _
                     ByVal ConnectMode As Extensibility.ext_ConnectMode, _
                     ByVal AddInInst As Object, _
                     ByRef custom As System.Array) _
                     Implements Extensibility.IDTExtensibility2.OnConnection

        'Set the CultureInfo to the desired culture to convert the resource strings correctly.

        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        'Set the UICulture to the desired culture to use the satellite resource dlls correctly.

        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        m_InEdit = False
        ' Until a document is opened this standalone utility receives the technology events.
        ' EspritApp_AfterDocumentOpen then swaps in the document's utility.
        MyTechnologyUtility = New EspritTechnology.TechnologyUtilityClass()

        If (UseAppManager) Then
            ApplicationManager.Application = CallingApplication
            EspritApp = CallingApplication
            AddIn = EspritApp.AddIn
            Dim LicenseValid As Boolean
            LicenseValid = HasValidLicense()
            GetSettings()
            ApplicationManager.InitializeDocument(False)

        Else
            EspritApp = CallingApplication
            AddIn = EspritApp.AddIn
        End If
        ' Local array of ten command ids, indices 0 to 9, filled by AddIn.AddCommand and reused
        ' for the toolbar buttons.
        Dim MyCommand(9) As Integer
        Dim MyPath As String
        Dim FileNum As Integer
        'Setup Parameter File Path
        FileNum = FreeFile()
        m_SaveParameterFile = EspritApp.TempDir + "USER\SavePreviousTechnology.prc"
        FileOpen(FileNum, m_SaveParameterFile, OpenMode.Output)
        Dim Index As Integer
        Dim MyItem As EspritMenus.Menu
        Dim Menus As EspritMenus.Menus
        Dim MenuItemText(9) As String
        Dim ModulePath As String
        Dim Pos As Long
        Dim Bitmaps(9) As String
        Dim TBar As Esprit.ToolBar
        FileClose(FileNum)

        ' The index of each caption is also its command id minus one: 0 to 3 are 2-axis mill, 4
        ' and 5 are 3-axis mill, and 6 to 9 are MillTurn.
        MenuItemText(0) = "RenroRa Pocketing"
        MenuItemText(1) = "RenroRa Rest Machining"
        MenuItemText(2) = "RenroRa Wrap Pocketing"
        MenuItemText(3) = "RenroRa Rotary Face Pocketing"
        MenuItemText(4) = "RenroRa Roughing"
        MenuItemText(5) = "RenroRa Remachining"
        MenuItemText(6) = "RenroRa MillTurn Pocketing"
        MenuItemText(7) = "RenroRa MillTurn Rest Machining"
        MenuItemText(8) = "RenroRa MillTurn Roughing"
        MenuItemText(9) = "RenroRa MillTurn Remachining"

        ' The cookie must be obtained before AddCommand, which takes it as its first argument.
        ' AddIn_OnCommand compares against the same value.
        MyCookie = AddIn.GetCookie()
        Menus = EspritApp.Menus
        ' Any error from here to the end of the method is skipped and execution continues with the
        ' next statement, so a missing menu or a toolbar failure does not stop the remaining
        ' registration.
        On Error Resume Next
        MyItem = Menus.Item("&Machining")
        With MyItem
            ' For each caption, any existing entry with the same text is removed first, so
            ' repeated connections replace the items and do not duplicate them.
            For Index = 0 To UBound(MyCommand)
                .Remove(MenuItemText(Index))
                ' A separator goes before indices 0, 4 and 6, which starts the 2-axis, 3-axis and
                ' MillTurn groups. It is added only when the menu's last item is not already a
                ' separator, so separators do not stack when the add-in reconnects.
                If (Index = 0 Or Index = 4 Or Index = 6) And (.Item(.Count).Type <> EspritConstants.espMenuItemType.espMenuItemNone) Then
                    .Add(EspritConstants.espMenuItemType.espMenuItemNone)
                End If
                ' The user id is Index + 1. For example, Index 4 ("RenroRa Roughing") is
                ' registered as id 5, and AddIn_OnCommand opens frm3AxisMillRough with
                ' espTechMill3DRough for that id.
                MyCommand(Index) = AddIn.AddCommand(MyCookie, Index + 1, MenuItemText(Index))
                .Add(EspritConstants.espMenuItemType.espMenuItemCommand, MenuItemText(Index), MyCommand(Index))
            Next
        End With
        MyItem = Nothing
        ' Finds the add-in's folder: InStrRev finds the last backslash and Left keeps everything
        ' up to and including it. A location ending in "\bin\Addin.dll" becomes a path ending in
        ' "\bin\", so the bitmap paths below resolve next to the assembly.
        ModulePath = System.Reflection.Assembly.GetExecutingAssembly.Location
        Pos = InStrRev(ModulePath, "\")
        If Pos > 0 Then
            ModulePath = Left(ModulePath, Pos)
        End If
        MyPath = ModulePath
        ' The MillTurn buttons (6 to 9) reuse the images of the matching mill buttons (0, 1, 4,
        ' 5).
        Bitmaps(0) = ModulePath & "Bitmaps\2AXIS_Pocket.bmp"
        Bitmaps(1) = ModulePath & "Bitmaps\2AXIS_Rest.bmp"
        Bitmaps(2) = ModulePath & "Bitmaps\Wrap.bmp"
        Bitmaps(3) = ModulePath & "Bitmaps\Face.bmp"
        Bitmaps(4) = ModulePath & "Bitmaps\3AXIS.bmp"
        Bitmaps(5) = ModulePath & "Bitmaps\3AXIS_Rest.bmp"
        Bitmaps(6) = ModulePath & "Bitmaps\2AXIS_Pocket.bmp"
        Bitmaps(7) = ModulePath & "Bitmaps\2AXIS_Rest.bmp"
        Bitmaps(8) = ModulePath & "Bitmaps\3AXIS.bmp"
        Bitmaps(9) = ModulePath & "Bitmaps\3AXIS_Rest.bmp"
        ' An existing RenroRa toolbar is emptied and refilled, and a new one is created only when
        ' none is found. Either way the bar holds just this add-in's buttons afterwards.
        TBar = Utilities_API.GetToolBar(EspritApp, "RenroRa")
        If Not (TBar Is Nothing) Then
            'Remove All Items On The Bar
            For Index = TBar.Count To 1 Step -1
                TBar.Remove(Index)
            Next
        Else
            TBar = EspritApp.ToolBars.Add("RenroRa")
        End If

        ' The ten-element array gives a Count of 10, so Index runs from 0 to 9, matching
        ' MenuItemText and Bitmaps.
        For Index = 0 To MyCommand.Count - 1
            ' Str puts a leading space before positive numbers, so Index 0 gives the caption
            ' "RenroRa  1" with two spaces.
            TBar.Add(EspritConstants.espToolBarControl.espToolBarControlButton, "RenroRa " & Str(Index + 1), MyCommand(Index))
            ' Toolbar items are 1-based, and the bar was emptied above, so after each Add the new
            ' button is item Index + 1. This pairing holds only because the bar starts empty.
            TBar.Item(Index + 1).Enabled = True
            TBar.Item(Index + 1).SetBitmap(Bitmaps(Index), Bitmaps(Index))
            TBar.Item(Index + 1).ScreenTip = MenuItemText(Index)
        Next
        TBar.AddSeparator()
        TBar.AddSeparator()
        TBar.Dock(0)

        Marshal.ReleaseComObject(MyItem)

        Menus = Nothing
        Marshal.ReleaseComObject(Menus)
    End Sub

    ''' <summary>
    ''' Handles a click on one of this add-in's commands. The steps are: check the cookie, check the
    ''' selection the command needs, refuse to mix mill and turn operations, set the tolerance, then
    ''' open the form with the technology type for that id. Ids 1, 3, 4 and 7 need grouped features.
    ''' Ids 2, 6, 8 and 10 need an operation in the group. Ids 5 and 9 check for geometry further
    ''' down.
    ''' </summary>
    Private Sub AddIn_OnCommand(ByVal Cookie As Integer, _
                                ByVal UserId As Integer) Handles AddIn.OnCommand

        Dim FeatureCount As Integer
        Dim MyTechnology As EspritTechnology.Technology
        m_InEdit = False
        If (Cookie = MyCookie) Then
            'check if we have grouped features
            Dim MillNotLicensed As Boolean
            Dim TurnNotLicensed As Boolean
            If (UserId = 1 Or UserId = 3 Or UserId = 4 Or UserId = 7) Then
                FeatureCount = Utilities_General.NumFeatureGrouped(EspritApp.Document)
                If (FeatureCount = 0) Then
                    MsgBox("Please select a feature ", MsgBoxStyle.OkOnly, "RenroRa Error")
                    Exit Sub
                End If
            ElseIf (UserId = 2) Then
                ' This check only confirms that the group yields an operation. The technology
                ' actually passed on comes from GetOperationByType on the whole document in the
                ' UserId 2 branch below.
                If Utilities_General.GetOperationFromGroup(EspritApp.Document) Is Nothing Then
                    MsgBox("Please select a RenroRa 2-Axis Pocket operation  ", MsgBoxStyle.OkOnly, "RenroRa Error")
                    Exit Sub
                End If
            ElseIf (UserId = 6) Then
                If (Utilities_General.GetOperationFromGroup(EspritApp.Document) Is Nothing) Then
                    MsgBox("Please select a RenroRa 3-Axis Roughing operation", MsgBoxStyle.OkOnly, "RenroRa Error")
                    Exit Sub
                End If
            ElseIf (UserId = 8) Then
                If Utilities_General.GetOperationFromGroup(EspritApp.Document) Is Nothing Then
                    MsgBox("Please select a RenroRa 2-Axis MillTurn Pocket operation  ", MsgBoxStyle.OkOnly, "RenroRa Error")
                    Exit Sub
                End If
            ElseIf (UserId = 10) Then
                If (Utilities_General.GetOperationFromGroup(EspritApp.Document) Is Nothing) Then
                    MsgBox("Please select a RenroRa 3-Axis MillTurn Roughing operation", MsgBoxStyle.OkOnly, "RenroRa Error")
                    Exit Sub
                End If
            End If
            ' Both flags come from the operations already in the document. Ids 1 to 6 are mill
            ' commands and are refused if a turn operation exists, and ids 7 to 10 are refused if
            ' a mill operation exists. For example, id 8 in a document holding a mill pocket gives
            ' DoesMillOperationExist true, so MillNotLicensed is False and the message at the
            ' second check is shown.
            MillNotLicensed = Not (Utilities_API.DoesMillOperationExist(EspritApp.Document))
            TurnNotLicensed = Not Utilities_API.DoesTurnOperationExist(EspritApp.Document)
            If (TurnNotLicensed = False And UserId <= 6) Then
                MsgBox("Turn Operations are present, cannot process Mill operation", MsgBoxStyle.OkOnly, "RenroRa Error")
                Exit Sub
            End If

            If (MillNotLicensed = False And UserId > 6) Then
                MsgBox("Mill Operations are present, cannot process Turn operation", MsgBoxStyle.OkOnly, "RenroRa Error")
                Exit Sub
            End If

            ' The tolerance is set once, after all checks pass and before any form opens.
            Utilities_Math.SetTolerance(EspritApp)


            ' On the id 1, 3, 4, 5, 7 and 9 paths MyTechnology is still Nothing, so the form
            ' receives no existing technology.
            If (UserId = 1) Then
                Dim Ap As New frm2dMillPocket(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillPocket2, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 2) Then
                Dim MyMillOperation As Esprit.Operation
                MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechMillPocket2)
                If Not (MyMillOperation Is Nothing) Then
                    MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechMillPocket2)
                    If Not (MyTechnology Is Nothing) Then
                        Dim Tech As EspritTechnology.TechMillPocket2
                        Tech = TryCast(MyTechnology, EspritTechnology.TechMillPocket2)
                        If Not (Tech Is Nothing) Then
                            Dim Ap As New frm2dMillPocket(Me)
                            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMill2DRestMaterial, VMTechnology:=Tech, EditMode:=False, InEdit:=False)
                        End If
                    End If
                Else
                    MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechMill2DRestMaterial)
                    If Not (MyMillOperation Is Nothing) Then
                        MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechMill2DRestMaterial)
                        If Not (MyTechnology Is Nothing) Then
                            Dim RestMachining As EspritTechnology.TechMill2DRestMaterial
                            RestMachining = TryCast(MyTechnology, EspritTechnology.TechMill2DRestMaterial)
                            If Not (RestMachining Is Nothing) Then
                                Dim Ap As New frm2dMillPocket(Me)
                                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMill2DRestMaterial, VMTechnology:=RestMachining, EditMode:=False, InEdit:=False)
                            End If
                        End If
                    End If

                End If
            ElseIf (UserId = 3) Then
                Dim Ap As New frm2dMillPocket(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillWrapPocket, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 4) Then
                Dim Ap As New frm2dMillPocket(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillWrapFacePocket, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 5) Then
                ' The geometry helper collects what the roughing would use into a temporary named
                ' selection set. If it is not empty, that set is removed and the form opens. If it
                ' is empty, the host's CutAll command runs and the form is not opened.
                Dim myGeometry As Esprit.SelectionSet = Nothing
                Dim MyOperation As Esprit.Operation = Nothing
                Dim WorkPlaneId() As Utilities_General.WorkCoordinateIndex = Nothing
                Dim MyFeatureSet As Esprit.FeatureSet = Nothing
                myGeometry = Utilities_General.GetGeometryForOperation(EspritApp.Document, "vml_DUMMY_GEOMETRY_vml", MyOperation, WorkPlaneId, MyFeatureSet)
                If Not (myGeometry.Count = 0) Then
                    Utilities_API.RemoveSelectionSet(EspritApp.Document, "vml_DUMMY_GEOMETRY_vml")
                Else
                    EspritApp.RunCommand(EspritConstants.espCommands.espCmdCutAll)
                    Exit Sub
                End If
                Dim Ap As New frm3AxisMillRough(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMill3DRough, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 6) Then
                Dim touroperation As Esprit.Operation
                Dim TSelect As Esprit.SelectionSet = Nothing
                ' The roughing technology is opened with the type espTechMill2DRestMaterial.
                ' TechnologyUtility_OnEdit uses IsCustomTechnology to recognise this same
                ' combination when such an operation is edited later.
                touroperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechMill3DRough)
                If touroperation Is Nothing Then
                    Exit Sub
                End If
                MyTechnology = Utilities_API.GetTechnologyByType(touroperation, EspritConstants.espTechnologyType.espTechMill3DRough)
                If MyTechnology Is Nothing Then
                    Exit Sub
                End If
                Dim varMill3dRough As EspritTechnology.TechMill3DRough
                varMill3dRough = TryCast(MyTechnology, EspritTechnology.TechMill3DRough)
                Dim Ap As New frm3AxisMillRough(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMill2DRestMaterial, VMTechnology:=varMill3dRough, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 7) Then
                Dim Ap As New frm2dMillPocket(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillPocket2, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 8) Then
                ' Tries three existing operation types in turn: MillTurn pocket, MillTurn rest
                ' material, then MillTurn wrap-face pocket. The first one found opens with the
                ' type espTechLatheMillRestMaterial.
                Dim MyMillOperation As Esprit.Operation
                MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMillPocket2)
                If Not (MyMillOperation Is Nothing) Then
                    MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechLatheMillPocket2)
                    If Not (MyTechnology Is Nothing) Then
                        Dim PocketTech As EspritTechnology.TechLatheMillPocket2
                        PocketTech = TryCast(MyTechnology, EspritTechnology.TechLatheMillPocket2)
                        If Not (PocketTech Is Nothing) Then
                            Dim Ap As New frm2dMillPocket(Me)
                            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=PocketTech, EditMode:=False, InEdit:=False)
                        End If
                    End If
                Else
                    MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)
                    If Not (MyMillOperation Is Nothing) Then
                        MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)
                        If Not (MyTechnology Is Nothing) Then
                            Dim LatheRestTech As EspritTechnology.TechLatheMillRestMaterial
                            LatheRestTech = TryCast(MyTechnology, EspritTechnology.TechLatheMillRestMaterial)
                            If Not (LatheRestTech Is Nothing) Then
                                Dim Ap As New frm2dMillPocket(Me)
                                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=LatheRestTech, EditMode:=False, InEdit:=False)
                            End If
                        End If
                    Else
                        MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMillWrapFacePocket)
                        If Not (MyMillOperation Is Nothing) Then
                            MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechLatheMillWrapFacePocket)
                            If Not (MyTechnology Is Nothing) Then
                                Dim WrapFacePocketTech As EspritTechnology.TechLatheMillWrapFacePocket
                                WrapFacePocketTech = TryCast(MyTechnology, EspritTechnology.TechLatheMillWrapFacePocket)
                                If Not (WrapFacePocketTech Is Nothing) Then
                                    Dim Ap As New frm2dMillPocket(Me)
                                    Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=WrapFacePocketTech, EditMode:=False, InEdit:=False)
                                End If
                            End If

                        End If

                    End If
                End If

            ElseIf (UserId = 9) Then
                Dim myGeometry As Esprit.SelectionSet = Nothing
                Dim MyOperation As Esprit.Operation = Nothing
                Dim WorkPlaneId() As Utilities_General.WorkCoordinateIndex = Nothing
                Dim MyFeatureSet As Esprit.FeatureSet = Nothing
                ' Same geometry check as id 5, run before MillTurn 3-axis roughing.
                myGeometry = Utilities_General.GetGeometryForOperation(EspritApp.Document, "vml_DUMMY_GEOMETRY_vml", MyOperation, WorkPlaneId, MyFeatureSet)
                If Not (myGeometry.Count = 0) Then
                    Utilities_API.RemoveSelectionSet(EspritApp.Document, "vml_DUMMY_GEOMETRY_vml")
                Else
                    EspritApp.RunCommand(EspritConstants.espCommands.espCmdCutAll)
                    Exit Sub
                End If
                Dim Ap As New frm3AxisMillRough(Me)
                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMill3DRough, VMTechnology:=MyTechnology, EditMode:=False, InEdit:=False)
            ElseIf (UserId = 10) Then
                Dim MyMillOperation As Esprit.Operation = Nothing
                ' The first MillTurn 3-axis roughing operation is preferred, with an existing
                ' MillTurn rest-material operation as the fallback. Both open frm3AxisMillRough in
                ' rest-material mode.
                MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMill3DRough)
                If Not (MyMillOperation Is Nothing) Then
                    MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechLatheMill3DRough)
                    If Not (MyTechnology Is Nothing) Then
                        Dim varLatheMill3dRough As EspritTechnology.TechLatheMill3DRough
                        varLatheMill3dRough = TryCast(MyTechnology, EspritTechnology.TechLatheMill3DRough)
                        If Not (varLatheMill3dRough Is Nothing) Then
                            Dim Ap As New frm3AxisMillRough(Me)
                            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=varLatheMill3dRough, EditMode:=False, InEdit:=False)
                        End If
                    End If
                Else
                    MyMillOperation = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)
                    If Not (MyMillOperation Is Nothing) Then
                        MyTechnology = Utilities_API.GetTechnologyByType(MyMillOperation, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)
                        If Not (MyTechnology Is Nothing) Then
                            Dim LatheRestTech As EspritTechnology.TechLatheMillRestMaterial
                            LatheRestTech = TryCast(MyTechnology, EspritTechnology.TechLatheMillRestMaterial)
                            If Not (LatheRestTech Is Nothing) Then
                                Dim Ap As New frm3AxisMillRough(Me)
                                Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=LatheRestTech, EditMode:=False, InEdit:=False)
                            End If
                        End If
                    End If

                End If

            End If
        End If
        ' Reached after dispatch and also when the cookie does not match. The Exit Sub paths above
        ' return before it and leave Document as it was.
        If Not (Document Is Nothing) Then
            Marshal.ReleaseComObject(Document)
        End If
        Document = Nothing

    End Sub

    ''' <summary>
    ''' Takes over the host's edit of a RenroRa technology. The stored technology is mapped to a
    ''' process type, Override and m_InEdit are set, and the matching form opens with EditMode True.
    ''' Technologies that are not RenroRa return before Override is touched.
    ''' </summary>
    Private Sub TechnologyUtility_OnEdit(ByVal Technology As Object, ByVal TechEditType As EspritConstants.espTechEditType, _
                            ByRef Override As Boolean, ByRef ResultCode As Long) Handles MyTechnologyUtility.OnEdit
        Dim MyProcessType As EspritConstants.espTechnologyType
        Dim MyTechnology As EspritTechnology.Technology = CType(Technology, EspritTechnology.Technology)
        MyProcessType = Utilities_API.GetMappedTechnologyType(MyTechnology)

        ' The mapped type is computed before this check, but it is only used once the technology
        ' is known to be RenroRa.
        If Not (Utilities_API.IsRenroraTechnology(MyTechnology)) Then
            Return
        End If
        ' Override tells the host this RenroRa technology is handled here. It is set only after
        ' the RenroRa check above, so other technologies keep the host's handling.
        Override = True
        m_InEdit = True
        If (MyProcessType = EspritConstants.espTechnologyType.espTechMillPocket2) Then
            Dim Tech As EspritTechnology.TechMillPocket2
            Dim Ap As frm2dMillPocket
            ' The Object parameter is assigned to a typed variable through late-bound conversion.
            ' A technology whose mapped type does not match its real class would raise an
            ' InvalidCastException here.
            Tech = Technology
            Ap = New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillPocket2, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMill2DRestMaterial) Then
            Dim Tech As EspritTechnology.TechMill2DRestMaterial
            Dim Ap As frm2dMillPocket
            Tech = Technology
            Ap = New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMill2DRestMaterial, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillPocket2) Then
            Dim Ap As New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillPocket2, VMTechnology:=MyTechnology, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillRestMaterial) Then
            Dim Ap As New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, VMTechnology:=MyTechnology, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMill3DRough) Then
            Dim Tech As EspritTechnology.TechMill3DRough
            Dim Ap As frm3AxisMillRough
            Tech = Technology
            Ap = New frm3AxisMillRough(Me)
            ' A 3-axis rough technology created by the rest-machining command (UserId 6) is
            ' recognised here and reopened in rest-material mode, so an edit shows the same mode
            ' it was created in.
            If (Utilities_API.IsCustomTechnology(MyTechnology, EspritConstants.espTechnologyType.espTechMill2DRestMaterial)) Then
                MyProcessType = EspritConstants.espTechnologyType.espTechMill2DRestMaterial
            End If

            Ap.Process(TechType:=MyProcessType, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMill3DRough) Then
            Dim Tech As EspritTechnology.TechLatheMill3DRough
            Dim Ap As frm3AxisMillRough
            Tech = Technology
            Ap = New frm3AxisMillRough(Me)
            ' The MillTurn counterpart of the check above, for technologies created by UserId 10.
            If (Utilities_API.IsCustomTechnology(MyTechnology, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)) Then
                MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillRestMaterial
            End If
            Ap.Process(TechType:=MyProcessType, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillWrapPocket) Then
            Dim Tech As EspritTechnology.TechMillWrapPocket
            Dim Ap As frm2dMillPocket
            Tech = Technology
            Ap = New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillWrapPocket, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillWrapFacePocket) Then
            Dim Tech As EspritTechnology.TechMillWrapFacePocket
            Dim Ap As frm2dMillPocket
            Tech = Technology
            Ap = New frm2dMillPocket(Me)
            Ap.Process(TechType:=EspritConstants.espTechnologyType.espTechMillWrapFacePocket, VMTechnology:=Tech, EditMode:=True, InEdit:=m_InEdit)
        End If
        Override = True


    End Sub

    ''' <summary>
    ''' Handles OnBeforeCalculation for RenroRa technologies. Each branch gives the form the
    ''' operation to rebuild, and Override is set at the end.
    ''' </summary>
    Private Sub DoRebuild(ByVal Operation As Esprit.Operation, ByRef Override As Boolean) Handles MyTechnologyUtility.OnBeforeCalculation
        ' Runs before the host calculates an operation. For a RenroRa technology it puts the
        ' operation to rebuild into the document group, which hands it to the form, and asks the
        ' form to rebuild it. Override is set so the host does not calculate it itself.
        Dim Index As Integer = 0
        Dim MyProcessType As EspritConstants.espTechnologyType
        Dim MyTechnology As EspritTechnology.Technology
        Dim ChainOperation As Esprit.Operation
        MyTechnology = Operation.Technology
        MyProcessType = Utilities_API.GetMappedTechnologyType(MyTechnology)
        If Not (Utilities_API.IsRenroraTechnology(MyTechnology)) Then Exit Sub
        ' m_InEdit is set by TechnologyUtility_OnEdit and cleared when the form it opens exits or
        ' is cancelled (and by OnConnection, document open and OnCommand). While it is set,
        ' every RenroRa calculation returns here with Override set and no rebuild.
        If (m_InEdit = True) Then
            Override = True
            Exit Sub
        End If
        'clear The Group Go Between
        EspritApp.Document.Group.Clear()
        'use the group to create a window to pass information once to each module upon rebuild
        If (MyProcessType = EspritConstants.espTechnologyType.espTechMill3DRough) Then
            Dim varMill3dRough As New frm3AxisMillRough(Me)
            varMill3dRough.RebuildTheOperation(Utilities_API.GetOperationID(Operation))
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMill3DRough) Then
            Dim varLatheMill3dRough As New frm3AxisMillRough(Me)
            varLatheMill3dRough.RebuildTheOperation(Utilities_API.GetOperationID(Operation))
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillPocket2) Then
            Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
            MyTechMillPocket2 = Operation.Technology
            EspritApp.Document.Group.Add(Operation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMillPocket2, Utilities_API.GetOperationID(Operation))
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMill2DRestMaterial) Then
            Dim MyChildOperations() As Esprit.Operation = Nothing
            ' The ancestor chain is scanned from its highest index down to 1, and the first
            ' operation marked NeedsRebuild or NeedsPartialRebuild is rebuilt in place of this
            ' one. Index 0 is not examined. For example, with a chain [A, B, C] where only B is
            ' flagged, C is checked first and B is chosen.
            Utilities_API.GetAncestorOperationChain_2x(Operation, EspritApp.Document, MyChildOperations)
            ChainOperation = Nothing
            For Index = UBound(MyChildOperations) To 1 Step -1
                If (MyChildOperations(Index).NeedsRebuild) Or (MyChildOperations(Index).NeedsPartialRebuild) Then
                    ChainOperation = MyChildOperations(Index)
                    MyTechnology = ChainOperation.Technology
                    MyProcessType = MyTechnology.TechnologyType
                    Exit For
                End If
            Next
            If Not (ChainOperation Is Nothing) Then
                If (MyProcessType = EspritConstants.espTechnologyType.espTechMillPocket2) Then
                    Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
                    MyTechMillPocket2 = ChainOperation.Technology
                    EspritApp.Document.Group.Add(ChainOperation)
                    Dim Ap As New frm2dMillPocket(Me)
                    Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMillPocket2, Utilities_API.GetOperationID(ChainOperation))
                ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMill2DRestMaterial) Then
                    Dim MyTechMill2dRestMaterial As EspritTechnology.TechMill2DRestMaterial
                    MyTechMill2dRestMaterial = ChainOperation.Technology
                    EspritApp.Document.Group.Add(ChainOperation)
                    Dim Ap As New frm2dMillPocket(Me)
                    Ap.RebuildTheProcess(MyTechMill2dRestMaterial, EspritConstants.espTechnologyType.espTechMill2DRestMaterial, Utilities_API.GetOperationID(ChainOperation))
                End If
            Else
                ' No flagged operation in the chain. This operation's technology is rebuilt under
                ' the id of the first rest-material operation found, and only if that operation is
                ' flagged. Otherwise nothing is rebuilt, yet Override is still set.
                Dim MyTechMillPocket2 As EspritTechnology.TechMill2DRestMaterial
                MyTechMillPocket2 = Operation.Technology
                EspritApp.Document.Group.Add(Operation)
                Dim MyDocument As Esprit.Document
                MyDocument = EspritApp.Document
                Dim OtherOp As Esprit.Operation
                OtherOp = Utilities_API.GetOperationByType(MyDocument, EspritConstants.espTechnologyType.espTechMill2DRestMaterial)
                If Not (OtherOp Is Nothing) Then
                    If (OtherOp.NeedsRebuild) Or (OtherOp.NeedsPartialRebuild) Then
                        Dim Ap As New frm2dMillPocket(Me)
                        Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMill2DRestMaterial, Utilities_API.GetOperationID(OtherOp))
                    End If
                End If
            End If
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillPocket2) Then
            EspritApp.Document.Group.Add(Operation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(Operation.Technology, EspritConstants.espTechnologyType.espTechLatheMillPocket2, Utilities_API.GetOperationID(Operation))
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillRestMaterial) Then
            Dim MyChildOperations() As Esprit.Operation = Nothing
            ' Same chain scan as the 2-axis branch, but here the process type of the chosen
            ' operation comes from GetMappedTechnologyType.
            Utilities_API.GetAncestorOperationChain_2x(Operation, EspritApp.Document, MyChildOperations)
            ChainOperation = Nothing
            For Index = UBound(MyChildOperations) To 1 Step -1
                If (MyChildOperations(Index).NeedsRebuild) Or (MyChildOperations(Index).NeedsPartialRebuild) Then
                    ChainOperation = MyChildOperations(Index)
                    MyTechnology = ChainOperation.Technology
                    MyProcessType = Utilities_API.GetMappedTechnologyType(MyTechnology)
                    Dim OperationIndex As Integer
                    OperationIndex = Utilities_API.GetOperationID(ChainOperation)
                    Exit For
                End If
            Next
            If Not (ChainOperation Is Nothing) Then
                If (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillPocket2) Then
                    EspritApp.Document.Group.Add(ChainOperation)
                    Dim Ap As New frm2dMillPocket(Me)
                    Ap.RebuildTheProcess(ChainOperation.Technology, EspritConstants.espTechnologyType.espTechLatheMillPocket2, Utilities_API.GetOperationID(ChainOperation))
                ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechLatheMillRestMaterial) Then
                    EspritApp.Document.Group.Add(ChainOperation)
                    Dim Ap As New frm2dMillPocket(Me)
                    Ap.RebuildTheProcess(ChainOperation.Technology, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, Utilities_API.GetOperationID(ChainOperation))
                End If
            Else
                EspritApp.Document.Group.Add(Operation)
                Dim OtherOp As Esprit.Operation
                OtherOp = Utilities_API.GetOperationByType(EspritApp.Document, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial)
                If Not (OtherOp Is Nothing) Then
                    If (OtherOp.NeedsRebuild) Or (OtherOp.NeedsPartialRebuild) Then
                        Dim Ap As New frm2dMillPocket(Me)
                        Ap.RebuildTheProcess(Operation.Technology, EspritConstants.espTechnologyType.espTechLatheMillRestMaterial, Utilities_API.GetOperationID(OtherOp))
                    End If
                End If
            End If
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillWrapPocket) Then
            Dim MyTechMillWrapPocket As EspritTechnology.TechMillWrapPocket
            MyTechMillWrapPocket = Operation.Technology
            EspritApp.Document.Group.Add(Operation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(MyTechMillWrapPocket, EspritConstants.espTechnologyType.espTechMillWrapPocket, -666)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillWrapFacePocket) Then
            Dim MyTechMillWrapFacePocket As EspritTechnology.TechMillWrapFacePocket
            MyTechMillWrapFacePocket = Operation.Technology
            EspritApp.Document.Group.Add(Operation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(MyTechMillWrapFacePocket, EspritConstants.espTechnologyType.espTechMillWrapFacePocket, -666)

        End If
        ' Set for every RenroRa technology that gets this far, including one whose type matched no
        ' branch above.
        Override = True

    End Sub

    ''' <summary>
    ''' Rebuilds a RenroRa operation before the host does. The technology's stored OperationName
    ''' finds the operation, which is added to the group for the form. The group is cleared before
    ''' and after, so it holds only this operation during the rebuild and nothing afterwards.
    ''' </summary>
    Private Sub TechnologyUtility_OnBeforeRebuild(ByVal Technology As Object) Handles MyTechnologyUtility.OnBeforeRebuild
        Dim MyOperation As Esprit.Operation
        Dim myTech As EspritTechnology.Technology = CType(Technology, EspritTechnology.Technology)
        Dim MyProcessType As EspritConstants.espTechnologyType = myTech.TechnologyType
        If Not (Utilities_API.IsRenroraTechnology(myTech)) Then
            Exit Sub
        End If
        EspritApp.Document.Group.Clear()
        If (MyProcessType = EspritConstants.espTechnologyType.espTechMill3DRough) Then
            Dim MyTech3D As EspritTechnology.TechMill3DRough = CType(Technology, EspritTechnology.TechMill3DRough)
            MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTech3D.OperationName)
            If (MyOperation Is Nothing) Then Exit Sub
            EspritApp.Document.Group.Add(MyOperation)
            Dim Ap As New frm3AxisMillRough(Me)
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMillPocket2) Then
            Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
            MyTechMillPocket2 = Technology
            MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTechMillPocket2.OperationName)
            If (MyOperation Is Nothing) Then Exit Sub
            EspritApp.Document.Group.Add(MyOperation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMillPocket2, -666)
            ' After the form rebuilds the pocket, the rebuild flags are cleared and the operation
            ' is left rebuildable and unsuppressed, so the host does not rebuild it a second time.
            MyOperation.NeedsRebuild = False
            MyOperation.NeedsPartialRebuild = False
            MyOperation.Rebuildable = True
            MyOperation.SuppressRebuildOnModify = False
            MyOperation.Suppress = False
        ElseIf (MyProcessType = EspritConstants.espTechnologyType.espTechMill2DRestMaterial) Then
            Dim MyTechMillPocket2 As EspritTechnology.TechMill2DRestMaterial
            MyTechMillPocket2 = Technology
            MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTechMillPocket2.OperationName)
            If (MyOperation Is Nothing) Then Exit Sub
            EspritApp.Document.Group.Add(MyOperation)
            Dim Ap As New frm2dMillPocket(Me)
            Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMill2DRestMaterial, -666)
        End If
        EspritApp.Document.Group.Clear()

    End Sub
    ''' <summary>
    ''' Chooses the rebuild from IsCustomTechnology on a MillPocket2 technology, and treats it as
    ''' 3-axis roughing, 2-axis pocket or 2-axis rest material according to which custom type it
    ''' reports.
    ''' </summary>
    Private Sub TechnologyUtility_OnBeforeRebuild_ORIGINAL(ByVal Technology As Object)
        Dim MyOperation As Esprit.Operation
        Dim myTech As EspritTechnology.Technology = CType(Technology, EspritTechnology.Technology)
        Dim MyProcessType As EspritConstants.espTechnologyType = myTech.TechnologyType
        If Not (Utilities_API.IsRenroraTechnology(myTech)) Then
            Exit Sub
        End If
        EspritApp.Document.Group.Clear()
        If (MyProcessType = EspritConstants.espTechnologyType.espTechMillPocket2) Then
            If (Utilities_API.IsCustomTechnology(myTech, EspritConstants.espTechnologyType.espTechMill3DRough)) Then
                Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
                MyTechMillPocket2 = Technology
                MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTechMillPocket2.OperationName)
                If (MyOperation Is Nothing) Then Exit Sub
                EspritApp.Document.Group.Add(MyOperation)
                Dim Ap As New frm3AxisMillRough(Me)
            ElseIf (Utilities_API.IsCustomTechnology(myTech, EspritConstants.espTechnologyType.espTechMillPocket2)) Then
                Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
                MyTechMillPocket2 = Technology
                MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTechMillPocket2.OperationName)
                If (MyOperation Is Nothing) Then Exit Sub
                EspritApp.Document.Group.Add(MyOperation)
                Dim Ap As New frm2dMillPocket(Me)
                Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMillPocket2, -666)
                MyOperation.NeedsRebuild = False
                MyOperation.NeedsPartialRebuild = False
                MyOperation.Rebuildable = True
                MyOperation.SuppressRebuildOnModify = False
                MyOperation.Suppress = False
            ElseIf (Utilities_API.IsCustomTechnology(myTech, EspritConstants.espTechnologyType.espTechMill2DRestMaterial)) Then
                Dim MyTechMillPocket2 As EspritTechnology.TechMillPocket2
                MyTechMillPocket2 = Technology
                MyOperation = Utilities_API.GetOperationByName(EspritApp.Document, MyTechMillPocket2.OperationName)
                If (MyOperation Is Nothing) Then Exit Sub
                EspritApp.Document.Group.Add(MyOperation)
                Dim Ap As New frm2dMillPocket(Me)
                Ap.RebuildTheProcess(MyTechMillPocket2, EspritConstants.espTechnologyType.espTechMill2DRestMaterial, -666)
            End If

        End If
        EspritApp.Document.Group.Clear()
    End Sub

    Private Sub TechnologyUtility_OnShutdown(ByVal Technology As Object, ByVal ResultCode As Integer) Handles MyTechnologyUtility.OnShutdown
        Dim Index As Integer = 0
    End Sub

    Private Sub TechnologyUtility_OnInitializeComplete(ByVal Technology As Object) Handles MyTechnologyUtility.OnInitializeComplete
        Dim Index As Integer = 0
    End Sub

    Private Sub TechnologyUtility_Action(ByVal Technology As Object) Handles MyTechnologyUtility.Action
        Dim Index As Integer = 0
    End Sub

    ''' <summary>
    ''' GraphicsArray is read late-bound with 1-based indices. For each modified operation that
    ''' carries a RenroRa technology, the operation's current name is copied into the technology.
    ''' That stored name is what TechnologyUtility_OnBeforeRebuild later passes to
    ''' GetOperationByName.
    ''' </summary>
    Private Sub myGraphicsCollection_OnModify(ByVal GraphicsArray As Object) Handles myGraphicsCollection.OnModify
        Dim Index As Integer
        Dim MyMillOperation As Esprit.Operation
        Dim MyTechnology As EspritTechnology.Technology
        Dim MyObject As Esprit.GraphicObject
        For Index = 1 To GraphicsArray.count()
            MyObject = GraphicsArray(Index)
            If MyObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espOperationObject Then
                MyMillOperation = CType(MyObject, Esprit.Operation)
                MyTechnology = MyMillOperation.Technology
                If (Utilities_API.IsRenroraTechnology(MyTechnology)) Then
                    Utilities_API.SetOperationName(MyTechnology, MyMillOperation.Name)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds each document solid to the simulation, from 1 to Solids.Count, and then removes it
    ''' again. Str puts a leading space before the number, so solid 1 is added as "Solid 1".
    ''' </summary>
    Public Sub TestSimulateToSTL_FromMacro_original()

        Dim MySolid As Esprit.Solid = Nothing
        Dim mySimSolid As Esprit.SimulationSolid = Nothing
        Dim mySavedName As String = Nothing
        Dim MyResultCode As String = Nothing
        Dim FilePathString As String = "c:\SimulationTestSolid_"
        For Index = 1 To Document.Solids.Count
            MySolid = Document.Solids.Item(Index)
            mySimSolid = Document.Simulation.AddSolidModel("Solid" & (Str(Index)), EspritConstants.espSimSolidType.espSimSolidBody, MySolid)
            If (mySimSolid Is Nothing) Then Continue For
            mySimSolid.Tolerance = 0.01
            Document.Simulation.Stop()
            Document.Simulation.Pause()
            ' DoEvents lets pending window messages run after the simulation is stopped and
            ' paused. Remove(Simulation.Count) then takes out the entry just added, which is the
            ' last one.
            Windows.Forms.Application.DoEvents()
            Document.Simulation.Remove(Document.Simulation.Count)
            Document.Simulation.Stop()
        Next

    End Sub
    ''' <summary>
    ''' Same loop as the method above, but each simulation solid is saved to an STL file before it
    ''' is removed. FlushEvents runs before the solid is added and again after its tolerance is set.
    ''' </summary>
    Public Sub TestSimulateToSTL_FromMacro()
        Dim MySolid As Esprit.Solid
        Dim mySimSolid As Esprit.SimulationSolid = Nothing
        Dim mySavedName As String = Nothing
        Dim MyResultCode As String = Nothing
        Dim FilePathString As String = "c:\SimulationTestSolid_"
        For Index = 1 To Document.Solids.Count
            MySolid = Document.Solids.Item(Index)
            Document.FlushEvents()
            mySimSolid = Document.Simulation.AddSolidModel("Solid" & (Str(Index)), EspritConstants.espSimSolidType.espSimSolidBody, MySolid)
            If (mySimSolid Is Nothing) Then Continue For
            mySimSolid.Tolerance = 0.01
            Document.FlushEvents()
            Document.Simulation.Stop()
            Document.Simulation.Pause()
            Windows.Forms.Application.DoEvents()
            ' The file name is the FilePathString prefix, then the simulation solid's Name, then
            ' ".stl".
            mySavedName = FilePathString & mySimSolid.Name & ".stl"
            mySimSolid.SaveToStlFile(mySavedName, True)
            Document.Simulation.Remove(Document.Simulation.Count)
            Document.Simulation.Stop()
        Next

    End Sub
End Class
