Imports System.Runtime.InteropServices
Imports System.Reflection

Module ApplicationManager

    ' Properties
    ' //////////
    Friend Const AddInName As String = "ProjectName.Connect"
    Friend Const AppTitle As String = "ProjectName"

    Friend WithEvents Application As Esprit.Application
    Private AM_Document As Esprit.Document

    Friend DebugMode As Boolean

    ' Initialization
    ' //////////////
    Friend Sub InitializeDocument(Optional ByVal NewDocument As Boolean = False)
        AM_Document = Application.Document
        ' With no open document, AM_Document stays Nothing and the rest is skipped.
        If AM_Document Is Nothing Then
            Exit Sub
        Else
            With AM_Document
            End With
            If NewDocument Then
                ' You Create a new Document
            Else
                ' You load an existing document
            End If
        End If
    End Sub

    Friend Sub ReleaseObjects()
        AM_Document = Nothing
    End Sub

    ' EspritApplication Events
    ' ////////////////////////
    Private Sub Application_AfterTemplateOpen(ByVal FileName As String) Handles Application.AfterTemplateOpen, Application.AfterDocumentOpen
        ' New and opened documents both come here, so NewDocument is always False on this path.
        InitializeDocument()
    End Sub

    ''' <summary>
    ''' Uses AM_Document when an earlier new or open event has set it. The flag set below
    ''' stops the close raised during quit from releasing it.
    ''' </summary>
    Private Sub Application_BeforeQuit() Handles Application.BeforeQuit
        Dim Selection As Esprit.SelectionSet

        If AM_Document IsNot Nothing Then
            Selection = AM_Document.SelectionSets.Add(System.Guid.NewGuid.ToString)
            AM_Document.ActiveSelectionSet = Selection
        End If
        IgnoreDocumentClose = True
    End Sub

    Private IgnoreDocumentClose As Boolean
    Private Sub Application_AfterDocumentClose() Handles Application.AfterDocumentClose
        If IgnoreDocumentClose Then Exit Sub
        ReleaseObjects()
    End Sub

End Module
