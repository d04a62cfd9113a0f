' Moves data between the ESPRIT document, Windows forms and files. Form state goes out through
' SaveFormToFile as tab-aligned text whose mark-delimited fields InitializeFormWithFile parses
' back, so the two must change together. SaveGeometryToFile gathers the named feature chains on
' hidden temporary layers, aligns them and hands them to OutputGeometry. OutputGeometry writes a
' DXF file through OutputArc, OutputLine and OutputPolyline, which append RENRORA extended data
' via OutputCustomFeatureData and advance a per-chain index passed ByRef. Other routines write a
' binary STL box, Boost serialization XML fragments and text dumps of operations and technology
' parameters, and print text files; the module field tsize sets the column step for all XML
' indentation.
Imports System
Imports System.IO
Imports System.IO.Path
Imports System.Reflection
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Esprit

Imports EspritConstants
Imports EspritTechnology
Imports EspritGeometry
Imports EspritSolids
Imports EspritFeatures
Imports EspritProperties
Imports EspritTools

Module Utilities_IO

    ''' <summary>
    ''' Column step per XML nesting level: TAB(CShort(k * tsize)) puts level k at column 5k, so
    ''' level 2 starts at column 10 and the count in the PROFILE header, at level 7, at column 35.
    ''' Every XML writer here shares it, so changing it reindents all of them together.
    ''' </summary>
    Dim tsize As Integer = 5

    '*****************************************
    Public Function ReadSingle(ByRef binReader As System.IO.BinaryReader) As Single
        ' ***************************************************************************************************************************
        '                                       READ A SINGLE FROM BINARY FILE
        ' ***************************************************************************************************************************

        Try
            ' A failed read, including reading past the end of the stream, shows the message and
            ' leaves the function's default 0 as the result, so a caller cannot tell a failed read
            ' from a stored zero.
            ReadSingle = binReader.ReadSingle()
        Catch ex As Exception
            MsgBox("error in ReadSingle", , " RenroRa")
        End Try

    End Function
    '*****************************************
    Public Function ReadShort(ByRef binReader As System.IO.BinaryReader) As Int16
        ' ***************************************************************************************************************************
        '                                       READ A SHORT FROM BINARY FILE
        ' ***************************************************************************************************************************

        Try
            ' Fails the same way as ReadSingle: message box, then a result of 0.
            ReadShort = binReader.ReadInt16()
        Catch ex As Exception
            MsgBox("error in ReadShort", , " RenroRa")
        End Try

    End Function
    '*****************************************
    Public Function ReadInteger(ByRef binReader As System.IO.BinaryReader) As Integer
        ' ***************************************************************************************************************************
        '                                       READ AN INTEGER FROM BINARY FILE
        ' ***************************************************************************************************************************

        Try
            ' Reads four bytes; on failure the message is shown and 0 is returned, as in the other
            ' readers.
            ReadInteger = binReader.ReadInt32()
        Catch ex As Exception
            MsgBox("error in ReadInteger", , " RenroRa")
        End Try

    End Function
    '*****************************************
    Public Sub ReadBytes(ByRef binReader As System.IO.BinaryReader, ByRef obytes() As Byte)
        ' ***************************************************************************************************************************
        '                                       READ ARRAY OF BYTES FROM BINARY FILE
        '               Returns with array filled with as many bytes as it holds
        ' ***************************************************************************************************************************

        Try
            ' The array's current length sets the request, so a 4-element array asks for 4 bytes.
            ' BinaryReader.ReadBytes returns a new array, which replaces the caller's through
            ' ByRef and is shorter when the stream ends first, so callers should check the length
            ' they get back. An array that is Nothing makes UBound throw inside the Try, which
            ' gives the message and leaves obytes unchanged.
            obytes = binReader.ReadBytes(UBound(obytes) + 1)
        Catch ex As Exception
            MsgBox("error in ReadBytes", , " RenroRa")
        End Try

    End Sub
    ''' <summary>
    ''' Shows an open dialog until the user picks a name ending in suffix or gives up. Returns the
    ''' full path, or an empty string when the dialog or the retry prompt is cancelled.
    ''' </summary>
    Public Function GetOpenFile(ByVal suffix As String) As String
        ' **************************************************************************************************************************
        '                                       SET FILTER AND DIRECTORY PARAMETERS AND GET FILE
        '               obtains name of the file to open in a Windows subprogram
        '               Returns with a string containing the file's name and ending in the suffix specified by the caller
        ' **************************************************************************************************************************
        Dim openFileDialog1 As New OpenFileDialog()
        ' Stays empty unless a name passes the ending test, so an empty result is how callers
        ' learn the user cancelled.
        Dim filnam As String = ""
        ' Pass the suffix without the dot: "xml" gives the pattern *.xml. The second filter, All
        ' files, lets the user pick any name, which is why the loop below checks the ending
        ' itself.
        Dim filtr As String = "*." + suffix
        Dim lengt As Integer
        Dim idot As Integer
        openFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory
        openFileDialog1.Filter = "parameter files (" + filtr + ")|" + filtr + "|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back when the dialog closes, so
        ' the next call, which starts from GetCurrentDirectory, opens in the same folder again
        ' rather than where the user browsed.
        openFileDialog1.RestoreDirectory = True
        ' Each pass shows the dialog again, so after a rejected name and Retry the user picks
        ' anew. Cancelling the dialog ends the loop with filnam still empty.
        Do While openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK
            lengt = openFileDialog1.FileName.Length
            ' LastIndexOf finds the last occurrence, and the name is accepted only when that
            ' occurrence sits at the very end. For example, suffix "xml" in "a.xml" gives 2 = 5 -
            ' 3.
            idot = openFileDialog1.FileName.LastIndexOf(suffix)
            ' The comparison is case sensitive, so "a.XML" fails for suffix "xml". Only the
            ' trailing characters are compared, so "dataxml" also passes for "xml", because its
            ' last "xml" is at 4 = 7 - 3.
            If idot = lengt - suffix.Length Then
                filnam = openFileDialog1.FileName
                Exit Do
            Else
                If MsgBox(" Filename must end in " + suffix, MsgBoxStyle.RetryCancel, " RenroRa Warning") = MsgBoxResult.Cancel Then Exit Do
            End If
        Loop

        Return filnam
    End Function
    Public Sub DeleteFile(File As String)
        ' Any failure, such as a missing file or one held open elsewhere, is swallowed, so the
        ' caller gets no signal and the file may still exist afterwards.
        Try
            My.Computer.FileSystem.DeleteFile(File)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Save-side twin of GetOpenFile with the same filter, folder and ending rules. Returns an
    ''' empty string when the user cancels.
    ''' </summary>
    Public Function GetSaveFile(ByVal suffix As String) As String
        ' **************************************************************************************************************************
        '                                       SET FILTER AND DIRECTORY PARAMETERS AND GET FILE
        '               obtains name of the file to save in a Windows subprogram
        '               Returns with a string containing the file's name and ending in the suffix specified by the caller
        ' **************************************************************************************************************************
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim filnam As String = ""
        Dim filtr As String = "*." + suffix
        Dim lengt As Integer
        Dim idot As Integer
        saveFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory
        saveFileDialog1.Filter = "parameter files (" + filtr + ")|" + filtr + "|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        Do While saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK
            lengt = saveFileDialog1.FileName.Length
            ' Same ending test as GetOpenFile. "out.xml" has length 7 and its last "xml" at 4 = 7
            ' - 3, so it is accepted. In "out.xml.txt" the last "xml" is at 4 while 11 - 3 = 8, so
            ' it is rejected and Retry or Cancel is offered.
            idot = saveFileDialog1.FileName.LastIndexOf(suffix)
            If idot = lengt - suffix.Length Then
                filnam = saveFileDialog1.FileName
                Exit Do
            Else
                If MsgBox(" Filename must end in " + suffix, MsgBoxStyle.RetryCancel, " RenroRa Warning") = MsgBoxResult.Cancel Then Exit Do
            End If
        Loop

        Return filnam

    End Function
    ''' <summary>
    ''' Writes the form as tab-aligned text for InitializeFormWithFile, creating or overwriting
    ''' FileName. The layout is three header lines, then one line per control accepted by
    ''' Utilities_Form.BasicControl, then four blocks for the island, island key, operation and
    ''' operation ID list boxes. Each block is a count line, a name line and the items. mark wraps
    ''' every field that the reader locates by splitting.
    ''' </summary>
    Public Sub SaveFormToFile(ByRef FormControls As Control(), TechType As String, FileName As String, Optional mark As String = "#")
        ' **************************************************************************************************************************
        '                           SAVE FORM TO A FILE WHICH STORES VALUES FOR RE-CALL
        '                           
        ' **************************************************************************************************************************
        Dim FID As Integer = FreeFile()

        Dim j As Integer
        Dim objControl As Control
        Dim tmp As String
        Dim island_name As String
        Dim island_key_name As String
        Dim operation_name As String
        Dim operation_ID_name As String
        ' Each of these holds the last control seen in that role, so if two controls share a tag
        ' only the later one in FormControls is written. They stay Nothing when no control
        ' matches, which selects the count-0 output below.
        Dim islbox As ListBox = Nothing
        Dim islkeybox As ListBox = Nothing
        Dim opbox As ListBox = Nothing
        Dim opIDbox As ListBox = Nothing
        '   ***************************************************************** 
        '               open the file and print initial comments
        '   ***************************************************************** 

        FileOpen(FID, FileName, OpenMode.Output)
        ' The reader accepts a file only if its first line contains Format(InternalID), so this
        ' line must stay first. This line and the two after it carry no mark, so the reader passes
        ' over them.
        PrintLine(FID, TAB(5), " Renrora version", TAB(30), InternalID, TAB(50), TechType)
        PrintLine(FID, TAB(5), " Date", TAB(30), DateValue(Now()), TAB(50), TimeValue(Now()))
        PrintLine(FID, TAB(10), "NAME", TAB(35), "COLOR", TAB(45), "VALUE")

        '   ***************************************************************** 
        '               loop through controls ... not islands, key, op or opID parameters
        '   ***************************************************************** 
        For j = 0 To UBound(FormControls)
            objControl = FormControls(j)
            tmp = objControl.Text
            ' Empty text and the text "666" are both stored as "---", so the value field is never
            ' blank. The reader turns "---" back into an empty string, so a saved "666" comes back
            ' empty.
            If tmp = "" Or tmp = "666" Then tmp = "---"
            If Utilities_Form.BasicControl(FormControls(j)) Then
                ' The mark-wrapped color index from GetColorIndex sits between name and value, so
                ' the reader splits the line into exactly three pieces: name, color and value.
                ' With the default mark a line reads like "txtDepth   #3#   0.5". For the same
                ' reason the mark must not appear in a control's name or text.
                PrintLine(FID, TAB(5), objControl.Name, TAB(36), mark & Format(GetColorIndex(objControl.BackColor)) & mark, TAB(45), tmp)
            ElseIf Utilities_Form.IslandControl(FormControls(j)) Then
                ' The assignment narrows Control to ListBox, so a control accepted here or
                ' carrying one of the tags below must be a ListBox, or the conversion throws.
                islbox = FormControls(j)
            ElseIf objControl.Tag = "Island_Key" Then
                islkeybox = FormControls(j)
            ElseIf objControl.Tag = "Operation" Then
                opbox = FormControls(j)
            ElseIf objControl.Tag = "Operation_ID" Then
                opIDbox = FormControls(j)
            End If
            objControl = Nothing
        Next
        '   ***************************************************************** 
        '               output island list box if it exists
        '   ***************************************************************** 
        PrintLine(FID)
        If Not (islbox Is Nothing) Then
            ' The count line holds a single mark, so the reader splits it into two pieces and
            ' matches the trimmed label "Island count:". Label and colon must stay identical on
            ' both sides. The box name follows on the next line, then one item per line.
            PrintLine(FID, TAB(5), "Island count: ", TAB(30), mark & Format((islbox.Items.Count)))
            PrintLine(FID, TAB(10), islbox.Name)
            For Each island_name In islbox.Items
                PrintLine(FID, TAB(10), island_name)
            Next
        Else
            ' With no box a count of 0 is written and the placeholder sentence takes the box-name
            ' slot. The reader passes that sentence on as the list box name and reads no items.
            PrintLine(FID, TAB(5), "Island count: ", TAB(30), mark & "0")
            PrintLine(FID, TAB(10), "No Island exists ")
        End If
        '   ***************************************************************** 
        '               output island key list box if it exists
        '   ***************************************************************** 
        If Not (islkeybox Is Nothing) Then
            ' Same layout as the island block; the reader matches the label "Island Key count:".
            PrintLine(FID, TAB(5), "Island Key count: ", TAB(30), mark & Format((islkeybox.Items.Count)))
            PrintLine(FID, TAB(10), islkeybox.Name)
            For Each island_key_name In islkeybox.Items
                PrintLine(FID, TAB(10), island_key_name)
            Next
        Else
            ' The island placeholder text is reused here; the reader only ever uses it as a name.
            PrintLine(FID, TAB(5), "Island Key count: ", TAB(30), mark & "0")
            PrintLine(FID, TAB(10), "No Island exists ")
        End If
        '   ***************************************************************** 
        '               output operation key list box if it exists
        '   ***************************************************************** 
        PrintLine(FID)
        If Not (opbox Is Nothing) Then
            ' Same layout, with the label "Operation count:".
            PrintLine(FID, TAB(5), "Operation count: ", TAB(30), mark & Format((opbox.Items.Count)))
            PrintLine(FID, TAB(10), opbox.Name)
            For Each operation_name In opbox.Items
                PrintLine(FID, TAB(10), operation_name)
            Next
        Else
            PrintLine(FID, TAB(5), "Operation count: ", TAB(30), mark & "0")
            PrintLine(FID, TAB(10), "No Operation exists ")
        End If

        '   ***************************************************************** 
        '               output operation_ID list box if it exists
        '   ***************************************************************** 
        PrintLine(FID)
        If Not (opIDbox Is Nothing) Then
            ' This block must stay last: the reader ends its loop on reaching it, so anything
            ' written after it would be ignored.
            PrintLine(FID, TAB(5), "OperationID count: ", TAB(30), mark & Format((opIDbox.Items.Count)))
            PrintLine(FID, TAB(10), opIDbox.Name)
            For Each operation_ID_name In opIDbox.Items
                PrintLine(FID, TAB(10), operation_ID_name)
            Next
        Else
            PrintLine(FID, TAB(5), "OperationID count: ", TAB(30), mark & "0")
            PrintLine(FID, TAB(10), "No Operation exists ")
        End If

        FileClose(FID)
    End Sub

    ''' <summary>
    ''' Reverses SaveFormToFile. Each line with three mark-separated pieces sets one control through
    ''' SetFormControl, and each count line loads the list box named on the following line through
    ''' SetListBoxControl. Returns False only when the file cannot be read or has no lines, and True
    ''' otherwise, including when the version check fails. The box names found go to the two
    ''' synchronize calls at the end, which that early exit skips.
    ''' </summary>
    Public Function InitializeFormWithFile(ByRef Document As Esprit.Document, ByRef FormControls As Control(), TechType As String, IncludeIslands As Boolean, FileName As String, Optional mark As String = "#") As Boolean
        ' **************************************************************************************************************************
        '                           impose a form based on the contents of a file
        '                           
        ' **************************************************************************************************************************
        Dim i As Integer
        Dim j As Integer
        Dim contents() As String = Nothing ' contains contents of the file
        Dim name As String
        Dim box_line As String = Nothing
        Dim islbox_name As String = Nothing
        Dim islkeybox_name As String = Nothing
        Dim op_name As String = Nothing
        Dim opID_name As String = Nothing
        Dim words() As String
        Dim counter As String
        Dim islands() As String
        Dim islkeys() As String
        Dim ops() As String
        Dim opIDs() As String

        '   ***************************************************************** 
        '               read entire contents of the file
        '   ***************************************************************** 
        Try
            ' The whole file is loaded at once. Any exception here, such as a missing file, a
            ' locked file or a bad path, yields False without a message.
            contents = System.IO.File.ReadAllLines(FileName)
        Catch ex As Exception
            InitializeFormWithFile = False
            Exit Function
        End Try
        '   ***************************************************************** 
        '               make sure the file is not empty
        '   ***************************************************************** 
        If contents.Count() = 0 Then
            InitializeFormWithFile = False
            Exit Function
        End If
        InitializeFormWithFile = True
        '   ***************************************************************** 
        '               step through contents of file
        '   ***************************************************************** 
        For i = 0 To contents.Count() - 1
            name = contents(i)
            '   ***************************************************************** 
            '               the first line of the file must carry the version identifier
            '   ***************************************************************** 
            If i = 0 And Not (name.Contains(Format(InternalID))) Then
                MsgBox(" This is not a Renrora Technology file", , " Renrora Warning")
                Exit Function
            End If
            ' Lines without the mark are skipped here: the date line, the column titles, the list
            ' box names and the items. The list readers below pick names and items by position
            ' instead.
            If Not name.Contains(mark) Then
                Continue For
            End If

            ' A control line "name #c# value" gives three pieces and a count line "label #n" gives
            ' two; any other number of pieces is ignored.
            words = name.Split(mark)

            '   ***************************************************************** 
            '               for non-island parameters set the value of the form
            '   ***************************************************************** 
            If words.Count() = 3 Then
                ' After trimming, the value keeps its inner spaces. "---" is what the writer
                ' stores for empty text, so it is mapped back to "".
                counter = Trim(words(2))
                If counter = "---" Then
                    counter = ""
                End If
                ' The arguments are the controls, the name, the value, then the color piece, which
                ' is still the index text written by GetColorIndex.
                SetFormControl(FormControls, Trim(words(0)), counter, Trim(words(1)))
                '   ******************************************************************************************** 
                '               for the island box fill in the value of the listbox on the form
                '   ******************************************************************************************** 
            ElseIf words.Count() = 2 And Trim(words(0)) = "Island count:" Then
                islands = Nothing
                ' The box name always comes from the line after the count line. For a count of 0
                ' that is the writer's placeholder sentence.
                box_line = contents(i + 1)

                ' words(1) is text such as " 2". VB converts it to a number for this test, the
                ' ReDim and the loop bounds, so it must be a plain integer.
                If words(1) > 0 Then
                    ReDim islands(words(1) - 1)

                    For j = i + 2 To i + 1 + words(1)
                        islands(j - i - 2) = contents(j)
                    Next

                    i = j - 1
                End If

                islbox_name = Trim(box_line)
                ' The item lines were still consumed above, so the file position stays right; only
                ' the list is dropped. SetListBoxControl then receives Nothing, the same as for an
                ' empty box.
                If Not IncludeIslands Then
                    islands = Nothing
                End If
                SetListBoxControl(FormControls, islbox_name, islands)
                '   ******************************************************************************************** 
                '               for the island keys box fill in the value of the listbox on the form
                '   ******************************************************************************************** 
            ElseIf words.Count() = 2 And Trim(words(0)) = "Island Key count:" Then
                ' Same layout and skipping as the island block. IncludeIslands governs the keys
                ' too, so the two boxes are dropped together.
                islkeys = Nothing
                box_line = contents(i + 1)

                If words(1) > 0 Then
                    ReDim islkeys(words(1) - 1)

                    For j = i + 2 To i + 1 + words(1)
                        islkeys(j - i - 2) = contents(j)
                    Next

                    i = j - 1
                End If

                islkeybox_name = Trim(box_line)
                If Not IncludeIslands Then
                    islkeys = Nothing
                End If
                SetListBoxControl(FormControls, islkeybox_name, islkeys)
                '   ******************************************************************************************** 
                '               for the operation list box fill in the value of the listbox on the form
                '   ******************************************************************************************** 
            ElseIf words.Count() = 2 And Trim(words(0)) = "Operation count:" Then
                ops = Nothing
                box_line = contents(i + 1)

                If words(1) > 0 Then
                    ReDim ops(words(1) - 1)

                    ' Unlike the island blocks, i is not moved past the items. The outer loop then
                    ' visits each item line and skips it for lacking the mark, so operation names
                    ' must not contain the mark.
                    For j = i + 2 To i + 1 + words(1)
                        ops(j - i - 2) = contents(j)
                    Next
                End If

                op_name = Trim(box_line)
                SetListBoxControl(FormControls, op_name, ops)
                '   ******************************************************************************************** 
                '               for the operation_ID list box fill in the value of the listbox on the form
                '                  if this has been encountered then there are no more control variables to look at
                '   ******************************************************************************************** 
            ElseIf words.Count() = 2 And Trim(words(0)) = "OperationID count:" Then
                opIDs = Nothing
                box_line = contents(i + 1)

                If words(1) > 0 Then
                    ReDim opIDs(words(1) - 1)

                    For j = i + 2 To i + 1 + words(1)
                        opIDs(j - i - 2) = contents(j)
                    Next
                End If

                opID_name = Trim(box_line)
                SetListBoxControl(FormControls, opID_name, opIDs)
                ' Setting i past the upper bound ends the For loop at Next, because VB fixes the
                ' bound when the loop starts. Nothing after the OperationID block is ever read.
                i = contents.Count() + 666 ' there are no more control data to look at
            End If
        Next
        ' These run once, after parsing, with Nothing for any box whose count line never appeared.
        SynchronizeIslandBox(Document, FormControls, islbox_name)
        SynchronizeOperationBoxes(Document, FormControls, op_name, opID_name)


    End Function
    ''' <summary>
    ''' Appends DXF extended data to the entity just written. Group 1001 names RENRORA, the
    ''' application registered in OutputGeometry's APPID table, and a 1002 "{" … "}" pair brackets
    ''' five values. Two 1070 integers carry the segment index and a side flag, and three 1040 reals
    ''' carry the chain's MaxZ, MinZ and Depth. Nothing labels the values, so a reader depends on
    ''' this order.
    ''' </summary>
    Public Sub OutputCustomFeatureData(FileID As Integer, ByRef aFeature As FeatureChain, index As Integer, loopNumber As Integer, useCutSide As Boolean) 'This to be updated when Feature Planes work fine.
        ' **************************************************************************************************************************
        '                           set custom feature values
        '                           
        ' **************************************************************************************************************************
        '   ***************************************************************** 
        '               mark the beginning of a custom section (1001 marks a "new section")
        '   ***************************************************************** 
        PrintLine(FileID, 1001)
        PrintLine(FileID, "RENRORA")
        '   ***************************************************************** 
        '               mark the beginning of a subsection named as spcified (1002 marks a "new subsection")
        '               1070 marks an integer value 
        '   ***************************************************************** 
        PrintLine(FileID, 1002)
        PrintLine(FileID, "{")
        PrintLine(FileID, 1070)
        ' index is the caller's running count, written before the caller increments it, so the
        ' entities of one chain are numbered 0, 1, 2 in file order.
        PrintLine(FileID, index)
        PrintLine(FileID, 1070)
        ' Side flag: with useCutSide, 0 means CutSide is espLeft and 1 means any other side.
        ' Otherwise 0 means espMaterialOutside and 1 any other removal setting. SaveGeometryToFile
        ' passes False, so its files use the material rule.
        If (useCutSide) Then ' ambiguity cured when feature planes work fine
            If (aFeature.CutSide = espOffsetSide.espLeft) Then 'This to be updated when Feature Planes work fine.
                PrintLine(FileID, 0)
            Else
                PrintLine(FileID, 1)
            End If
        Else
            If (aFeature.MaterialRemoval = espMaterialRemoval.espMaterialOutside) Then
                PrintLine(FileID, 0)
            Else
                PrintLine(FileID, 1)
            End If

        End If
        PrintLine(FileID, 1040)
        ' These three come from the whole chain, so every entity of one chain repeats the same
        ' values.
        PrintLine(FileID, aFeature.MaxZ)
        PrintLine(FileID, 1040)
        PrintLine(FileID, aFeature.MinZ)
        PrintLine(FileID, 1040)
        PrintLine(FileID, aFeature.Depth)
        '       End sub-section
        PrintLine(FileID, 1002)
        PrintLine(FileID, "}")
    End Sub
    ''' <summary>
    ''' Writes one ARC entity using the angles passed in rather than the arc's own, which lets
    ''' OutputArc write two halves of a long arc. In DXF mode the center goes to groups 10/20/30,
    ''' the radius to 40 and the start and end angles to 50/51, followed by the custom data.
    ''' Otherwise a labeled text block follows the same entity header lines. index goes up by one in
    ''' both modes.
    ''' </summary>
    Public Sub OutputArcData(FileID As Integer, LoopID As String, ByRef Center As ComPoint, startAngle As Double, endAngle As Double, radius As Double, ByRef aFeature As FeatureChain, ByRef index As Integer, loopNumber As Integer, useCutSide As Boolean, typeDXF As Boolean)
        ' **************************************************************************************************************************
        '                           output arc information
        '                           
        ' **************************************************************************************************************************

        '   ***************************************************************** 
        '   output string containing arc information (group code 0 identifies feature type)
        '   ***************************************************************** 
        PrintLine(FileID, 0)
        PrintLine(FileID, "ARC")
        '   ***************************************************************** 
        '   assign group layer for each feature (group code 8 identifies the layer)
        '   ***************************************************************** 
        PrintLine(FileID, 8)
        PrintLine(FileID, LoopID)
        ' Group 62 is the DXF color number; each entity written in this file gets 0.
        PrintLine(FileID, 62)
        PrintLine(FileID, 0)
        If typeDXF Then ' DXF output
            PrintLine(FileID, 10)
            PrintLine(FileID, Center.X)
            PrintLine(FileID, 20)
            PrintLine(FileID, Center.Y)
            PrintLine(FileID, 30)
            PrintLine(FileID, Center.Z)
            PrintLine(FileID, 40)
            PrintLine(FileID, radius)
            PrintLine(FileID, 50)
            PrintLine(FileID, startAngle)
            PrintLine(FileID, 51)
            PrintLine(FileID, endAngle)
            OutputCustomFeatureData(FileID, aFeature, index, loopNumber, useCutSide)
        Else
            PrintLine(FileID, "Arc")
            PrintLine(FileID, TAB(5), "Center:")
            PrintLine(FileID, TAB(7), "X ", Center.X)
            PrintLine(FileID, TAB(7), "Y ", Center.Y)
            PrintLine(FileID, TAB(7), "Z ", Center.Z)
            PrintLine(FileID, TAB(5), "Radius:")
            PrintLine(FileID, TAB(7), "R ", radius)
            PrintLine(FileID, TAB(5), "StartAngle:")
            PrintLine(FileID, TAB(7), "a0 ", startAngle)
            PrintLine(FileID, TAB(5), "EndAngle:")
            PrintLine(FileID, TAB(7), "a0 ", endAngle)
        End If
        ' The increment reaches the caller through ByRef, so a split arc uses two consecutive
        ' index values.
        index = index + 1
        ' **************************************************************************************************************************
        '                           end of information output
        '                           
        ' **************************************************************************************************************************
    End Sub
    ''' <summary>
    ''' Writes one ESPRIT arc as DXF entities. Arcs with Wz strictly between -0.99999 and 0.99999
    ''' become chords through OutputPolyline. The rest get their angles from AdjustAngles and go out
    ''' as one ARC entity, or as two halves when the span exceeds 180.
    ''' </summary>
    Public Sub OutputArc(FileID As Integer, LoopID As String, ByRef Arc As Esprit.Arc, ByRef aFeature As FeatureChain, ByRef index As Integer, tol As Double, loopNumber As Integer, useCutSide As Boolean, Optional typeDXF As Boolean = True)
        ' **************************************************************************************************************************
        '                     output arcs from a feature chain
        '                           
        ' **************************************************************************************************************************


        Dim maxang As Double
        Dim tStart As Double
        Dim tEnd As Double
        Dim counter As Integer
        Dim deltheta As Double
        Dim points() As Esprit.Point
        Dim rat As Double

        '   ***************************************************************** 
        '               Non-antisymmetric arcs (represents all non-circular arcs) are tricky
        '               create a polyline to represent these in DXF
        '               this introduces the max chord geometric tolerance error
        '   ***************************************************************** 
        If Arc.Wz < 0.99999 And Arc.Wz > -0.99999 Then
            ' A chord over angle θ strays from the arc by R(1 - cos(θ/2)). Keeping that within tol
            ' gives θ ≤ 2·acos(1 - tol/R). With R = 10 and tol = 0.01, rat = 0.999 and maxang ≈
            ' 0.0894 rad.
            rat = 1 - tol / Arc.Radius
            ' When tol exceeds twice the radius, rat falls below -1 and Acos would return NaN.
            ' Clamping gives maxang = 2π instead.
            If rat < -1 Then rat = -1
            maxang = 2 * Acos(rat)
            deltheta = Arc.Length / Arc.Radius
            ' In the example, a quarter arc of length 15.708 gives deltheta ≈ 1.571 rad, and 1.571
            ' / 0.0894 ≈ 17.6 rounds to 18, so 19 chords. Convert.ToInt32 rounds to nearest, and
            ' the +1 keeps every chord under maxang even when the quotient rounds down.
            counter = Convert.ToInt32(deltheta / maxang) + 1
            ' points holds counter + 1 entries, both ends included, spaced evenly by length along
            ' the arc, so OutputPolyline writes counter LINE entities.
            ReDim points(counter)
            For i = 0 To counter
                points(i) = Arc.PointAlong(Arc.Length * i / counter)
            Next
            OutputPolyline(FileID, LoopID, points, aFeature, index, loopNumber, useCutSide, typeDXF)
            Exit Sub
        End If
        ' AdjustAngles fills tStart and tEnd through its ByRef arguments. The test below compares
        ' their difference with 180, the degree measure that DXF groups 50/51 use.
        AdjustAngles(Arc, tStart, tEnd)

        '   ***************************************************************** 
        '               if the difference between angles is greater than 180 then it
        '               it is suspected that that arc currently "points up"
        '               this causes trouble with the output so split it into two along
        '               the middle of the spanned angles
        '   ***************************************************************** 
        If tEnd - tStart > 180 Then
            '   ***************************************************************** 
            '                   if the arc currently "points up" then split it into two using middle range angle
            '   ***************************************************************** 
            If Arc.Direction = espClockDirection.espClockCW Then
                ' Example: tStart = 30 and tEnd = 270 span 240, so the midpoint 150 splits them.
                ' The clockwise branch writes 30–150 then 150–270, while the other branch writes
                ' 150–270 first. Each half is a full ARC entity with its own custom data and
                ' index.
                OutputArcData(FileID, LoopID, Arc.CenterPoint, tStart, 0.5 * (tStart + tEnd), Arc.Radius, aFeature, index, loopNumber, useCutSide, typeDXF)
                OutputArcData(FileID, LoopID, Arc.CenterPoint, 0.5 * (tStart + tEnd), tEnd, Arc.Radius, aFeature, index, loopNumber, useCutSide, typeDXF)
                '   ***************************************************************** 
                '                   if the arc currently "points down" then split it into two using middle range angle
                '   ***************************************************************** 
            Else
                OutputArcData(FileID, LoopID, Arc.CenterPoint, 0.5 * (tStart + tEnd), tEnd, Arc.Radius, aFeature, index, loopNumber, useCutSide, typeDXF)
                OutputArcData(FileID, LoopID, Arc.CenterPoint, tStart, 0.5 * (tStart + tEnd), Arc.Radius, aFeature, index, loopNumber, useCutSide, typeDXF)
            End If
            '   ***************************************************************** 
            '               if the difference between angles is less than 180 then
            '               output the arc
            '   ***************************************************************** 
        Else
            ' Spans of 180 or less go out as a single ARC entity.
            OutputArcData(FileID, LoopID, Arc.CenterPoint, tStart, tEnd, Arc.Radius, aFeature, index, loopNumber, useCutSide, typeDXF)
        End If

    End Sub
    ''' <summary>
    ''' Writes a segment as one LINE entity on the given layer, with the start point in groups
    ''' 10/20/30 and the end point in 11/21/31, then the custom data. Text mode writes labeled
    ''' coordinates instead. index advances by one either way, so numbering stays in step with arcs
    ''' of the same chain.
    ''' </summary>
    Public Sub OutputLine(FileID As Integer, LoopID As String, ByRef Line As Segment, ByRef aFeature As FeatureChain, ByRef index As Integer, loopNumber As Integer, useCutSide As Boolean, Optional typeDXF As Boolean = True)
        '   ***************************************************************** 
        '               output string containing line information
        '   ***************************************************************** 
        PrintLine(FileID, 0)
        PrintLine(FileID, "LINE")
        PrintLine(FileID, 8)
        PrintLine(FileID, LoopID)
        PrintLine(FileID, 62)
        PrintLine(FileID, 0)
        With Line
            If typeDXF Then ' output DXF data for this line segment
                PrintLine(FileID, 10)
                PrintLine(FileID, .XStart)
                PrintLine(FileID, 20)
                PrintLine(FileID, .YStart)
                PrintLine(FileID, 30)
                PrintLine(FileID, .ZStart)
                PrintLine(FileID, 11)
                PrintLine(FileID, .XEnd)
                PrintLine(FileID, 21)
                PrintLine(FileID, .YEnd)
                PrintLine(FileID, 31)
                PrintLine(FileID, .ZEnd)
                OutputCustomFeatureData(FileID, aFeature, index, loopNumber, useCutSide)
            Else ' output RenroRa feature chain information
                PrintLine(FileID, "Line")
                PrintLine(FileID, TAB(5), "Start:")
                PrintLine(FileID, TAB(7), "X ", .XStart)
                PrintLine(FileID, TAB(7), "Y ", .YStart)
                PrintLine(FileID, TAB(7), "Z ", .ZStart)
                PrintLine(FileID, TAB(7), "End:")
                PrintLine(FileID, TAB(7), "X ", .XEnd)
                PrintLine(FileID, TAB(7), "Y ", .YEnd)
                PrintLine(FileID, TAB(7), "Z ", .ZEnd)
            End If
            index = index + 1
        End With
    End Sub
    ''' <summary>
    ''' Turns n points into n - 1 LINE entities joining neighbours, each with its own custom data
    ''' and index, so a 19-chord arc uses 19 index values. In text mode only the entity header lines
    ''' are written for each piece, and the index still advances.
    ''' </summary>
    Public Sub OutputPolyline(FileID As Integer, LoopID As String, ByRef points() As Esprit.Point, ByRef aFeature As FeatureChain, ByRef index As Integer, loopNumber As Integer, useCutSide As Boolean, Optional typeDXF As Boolean = True)
        Dim pt1 As Esprit.Point
        Dim pt2 As Esprit.Point
        For i = 1 To points.Count - 1
            '   ***************************************************************** 
            '                   output string containing line information
            '   ***************************************************************** 
            PrintLine(FileID, 0)
            PrintLine(FileID, "LINE")
            PrintLine(FileID, 8)
            PrintLine(FileID, LoopID)
            PrintLine(FileID, 62)
            PrintLine(FileID, 0)
            If typeDXF Then '   dxf file output
                pt1 = points(i - 1)
                PrintLine(FileID, 10)
                PrintLine(FileID, pt1.X)
                PrintLine(FileID, 20)
                PrintLine(FileID, pt1.Y)
                PrintLine(FileID, 30)
                PrintLine(FileID, pt1.Z)
                pt1 = Nothing
                pt2 = points(i)
                PrintLine(FileID, 11)
                PrintLine(FileID, pt2.X)
                PrintLine(FileID, 21)
                PrintLine(FileID, pt2.Y)
                PrintLine(FileID, 31)
                PrintLine(FileID, pt2.Z)
                pt2 = Nothing
                OutputCustomFeatureData(FileID, aFeature, index, loopNumber, useCutSide)
            End If
            index = index + 1
        Next
    End Sub
    ''' <summary>
    ''' Opens a Boost serialization XML archive holding one collection: the boost_serialization
    ''' root, an outer params with class_id 0, an inner params with class_id 1, then the element
    ''' count and item_version. ncount must equal the number of OutputVML_value calls that follow.
    ''' OutputXML_footer closes both params elements and the root.
    ''' </summary>
    Public Sub OutputXML_header(FileID As Integer, ncount As Integer)
        ' **************************************************************************************************************************
        '               output header information
        '                           
        ' **************************************************************************************************************************
        PrintLine(FileID, "<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "UTF-8" + Chr(34) + " standalone=" + Chr(34) + "yes" + Chr(34) + " ?>")
        PrintLine(FileID, "<!DOCTYPE boost_serialization>")
        PrintLine(FileID, "<boost_serialization signature=" + Chr(34) + "serialization::archive" + Chr(34) + " version=" + Chr(34) + "5" + Chr(34) + ">")
        PrintLine(FileID, "<params class_id=" + Chr(34) + "0" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(1 * tsize)), "<params class_id=" + Chr(34) + "1" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        ' The "General Number" format writes the count without thousands separators, for example
        ' 1200 rather than 1,200.
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<count>" + Format(ncount, "General Number") + "</count>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<item_version>0</item_version>")

    End Sub
    ''' <summary>
    ''' Closes in the reverse order of OutputXML_header. The inner params closes at column tsize,
    ''' the same column where it was opened.
    ''' </summary>
    Public Sub OutputXML_footer(FileID As Integer)
        PrintLine(FileID, TAB(CShort(tsize)), "</params>")
        PrintLine(FileID, "</params>")
        PrintLine(FileID, "</boost_serialization>")

    End Sub
    ''' <summary>
    ''' Writes one name/value item of the collection. Only the first item carries the class_id
    ''' attributes, since a Boost XML archive declares a class once, so callers pass first = True
    ''' exactly once, right after the header. name and value are written verbatim without XML
    ''' escaping, so they must not contain &lt; or &amp;. type goes into the which element.
    ''' </summary>
    Public Sub OutputVML_value(first As Boolean, FileID As Integer, name As String, type As Integer, value As String)
        ' **************************************************************************************************************************
        '               output a (name, value) pair
        '                           
        ' **************************************************************************************************************************
        If first Then
            PrintLine(FileID, TAB(CShort(2 * tsize)), "<item class_id=" + Chr(34) + "2" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        Else
            PrintLine(FileID, TAB(CShort(2 * tsize)), "<item>")
        End If
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<first>" + name + "</first>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<second>")
        PrintLine(FileID, TAB(CShort(4 * tsize)), "<which>" + Format(type) + "</which>")

        PrintLine(FileID, TAB(CShort(4 * tsize)), "<value>" + value + "</value>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "</second>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "</item>")
    End Sub
    ''' <summary>
    ''' Writes a minimal DXF file: a TABLES section declaring two layers per chain and the RENRORA
    ''' application, then an ENTITIES section. Part chains from SS come before heap chains from
    ''' SS_Heap, and loop numbers carry on across both. Returns False without opening the file when
    ''' neither set has content, and True once the file is closed.
    ''' </summary>
    Public Function OutputGeometry(ByRef SS As Esprit.SelectionSet, ByRef SS_Heap As Esprit.SelectionSet, FileID As Integer, ByRef FileName As String, tol As Double, typeDXF As Boolean, useCutSide As Boolean) As Boolean
        ' **************************************************************************************************************************
        '                                               write the DXF file containing geometry information
        '               arcs and lines are written along with their FID
        '               geometry information contained in features, includes FID in the custom data field with row 1002
        '               - *}* denotes end of each subset of data containing custom information
        '               - *{* denotes start of each subset of data containing custom information
        ' **************************************************************************************************************************

        Dim myFeatChain As FeatureChain
        Dim oFeature As ComFeature
        Dim myArc As Esprit.Arc
        Dim i As Integer
        Dim index As Integer
        Dim numSS As Integer = 0
        Dim numSS_Heap As Integer = 0
        Dim LoopLayerName As String
        Dim LoopNumber As Integer
        Dim obj As GraphicObject
        Dim counter As Integer
        Dim SegmentInFeatureChain As Integer
        Dim customProp As EspritProperties.CustomProperty

        Dim myLine As Segment
        ' *****************************************************************
        '               assume everything goes OK, but check if false
        ' *****************************************************************
        OutputGeometry = False
        If Not (SS Is Nothing) Then numSS = SS.Count
        ' A heap set that is not Nothing counts as one entry here however many chains it holds.
        ' This count feeds the emptiness check below.
        If Not (SS_Heap Is Nothing) Then numSS_Heap = 1
        If numSS <= 0 And numSS_Heap <= 0 Then Exit Function
        LoopNumber = 0

        ' FileID must be a free file number from the caller, such as SaveGeometryToFile's
        ' FreeFile(). Output mode truncates an existing file.
        FileOpen(FileID, FileName, OpenMode.Output)

        ' **************************************************************************************************************************
        '                           begin to write data
        '                           
        ' **************************************************************************************************************************

        ' *****************************************************************
        '                   write opening header data
        ' *****************************************************************
        PrintLine(FileID, 0)
        PrintLine(FileID, "SECTION")
        PrintLine(FileID, 2)
        PrintLine(FileID, "TABLES")

        ' *****************************************************************
        '                   create a layer for each feature chain
        ' *****************************************************************
        PrintLine(FileID, 0)
        PrintLine(FileID, "TABLE")
        PrintLine(FileID, 2)
        PrintLine(FileID, "LAYER")
        PrintLine(FileID, 70)
        ' Group 70 holds the table's entry count, here twice the combined item count of both sets.
        ' It matches the two LAYER entries written per chain below when every item is a feature
        ' chain.
        PrintLine(FileID, (numSS + If(SS_Heap Is Nothing, 0, SS_Heap.Count)) * 2)

        ' The heap set's chains follow the part chains and carry the numbering on.
        For Each LoopSet As Esprit.SelectionSet In {SS, SS_Heap}
            ' Loop numbers carry on from SS into SS_Heap. With 3 part chains and 2 heap chains,
            ' layers 0–2 belong to parts and 3–4 to the heap. The ENTITIES loops rebuild the same
            ' numbers by counting chains in the same order.
            If LoopSet Is Nothing Then Continue For
            For i = 1 To LoopSet.Count
                obj = LoopSet(i)
                If obj.GraphicObjectType = espGraphicObjectType.espFeatureChain Then
                    PrintLine(FileID, 0)
                    PrintLine(FileID, "LAYER")
                    PrintLine(FileID, 2)
                    ' Both layers are declared for every chain, because a part chain's segments
                    ' may go to either one depending on their custom property.
                    PrintLine(FileID, "PART-LOOP-" & Convert.ToString(LoopNumber))
                    PrintLine(FileID, 0)
                    PrintLine(FileID, "LAYER")
                    PrintLine(FileID, 2)
                    PrintLine(FileID, "MATERIAL-LOOP-" & Convert.ToString(LoopNumber))
                    LoopNumber = LoopNumber + 1
                Else
                    Continue For
                End If
            Next
        Next

        PrintLine(FileID, 0)
        PrintLine(FileID, "ENDTAB")
        PrintLine(FileID, 0)
        PrintLine(FileID, "TABLE")
        PrintLine(FileID, 2)
        ' The extended data of each entity names RENRORA in group 1001, and this table registers
        ' that application name once for the file.
        PrintLine(FileID, "APPID")
        PrintLine(FileID, 70)
        PrintLine(FileID, 1)
        PrintLine(FileID, 0)
        PrintLine(FileID, "APPID")
        PrintLine(FileID, 2)
        PrintLine(FileID, "RENRORA")
        PrintLine(FileID, 0)
        PrintLine(FileID, "ENDTAB")
        PrintLine(FileID, 0)
        PrintLine(FileID, "ENDSEC")

        PrintLine(FileID, 0)
        PrintLine(FileID, "SECTION")
        PrintLine(FileID, 2)
        PrintLine(FileID, "ENTITIES")

        ' Restarting at 0 and incrementing before use makes LoopNumber - 1 equal the table's
        ' numbering for each chain. Items that are not chains are skipped here just as in the
        ' table, so the two counts stay aligned.
        LoopNumber = 0
        For i = 1 To SS.Count
            obj = SS(i)
            If obj.GraphicObjectType = espGraphicObjectType.espFeatureChain Then
                LoopNumber = LoopNumber + 1
                myFeatChain = obj
                ' oFeature is the same chain object seen as ComFeature; its items are read for a
                ' custom property below.
                oFeature = obj
                ' index restarts for each chain, so the custom data numbers each chain's entities
                ' from 0.
                index = 0
                For counter = 1 To myFeatChain.Count
                    LoopLayerName = "PART-LOOP-" & Convert.ToString(LoopNumber - 1)
                    obj = myFeatChain(counter)
                    customProp = Nothing
                    ' *****************************************************************
                    '               Error may occur in accessing parameters by ID
                    ' *****************************************************************
                    On Error Resume Next
                    ' User_4 is read separately for each segment. Under On Error Resume Next, a
                    ' segment without it, or any failure in the lookup, leaves customProp Nothing
                    ' and keeps the segment on the part layer.
                    customProp = oFeature(counter).CustomProperties.ItemByEnumeration(espReservedCustomPropertyType.espReservedCustomProperty_User_4)
                    On Error GoTo 0
                    ' *****************************************************************
                    '               need to test if graphic has material marking on it and if so
                    '               adjust FLAG to indicate material
                    ' *****************************************************************
                    If Not (customProp Is Nothing) Then
                        If customProp.VariableType = espPropertyType.espBoolVar Then
                            If customProp.Value = True Then

                                ' Only a Boolean property whose value is True moves the segment.
                                ' The choice is made per segment, so one chain can be split across
                                ' its two layers.
                                LoopLayerName = "MATERIAL-LOOP-" & Convert.ToString(LoopNumber - 1)


                            End If
                        End If
                    End If
                    ' *****************************************************************
                    '               select the type of object based on the type marker
                    '               types are 4=span(line), 5=arc, 6=path (spline or feature chain), 7=stock
                    ' *****************************************************************
                    SegmentInFeatureChain = obj.GraphicObjectType

                    ' A segment of any other type is reported in a message box and not written,
                    ' and index does not advance for it.
                    Select Case SegmentInFeatureChain
                        Case 5
                            myArc = obj
                            OutputArc(FileID, LoopLayerName, myArc, myFeatChain, index, tol, LoopNumber - 1, useCutSide, typeDXF)
                        Case 4
                            myLine = obj
                            OutputLine(FileID, LoopLayerName, myLine, myFeatChain, index, LoopNumber - 1, useCutSide, typeDXF)
                        Case Else
                            MsgBox(" *** unknown creature in a feature chain ", , " RenroRa")
                    End Select
                Next
            End If
        Next

        If Not SS_Heap Is Nothing Then
            For i = 1 To SS_Heap.Count

                obj = SS_Heap(i)
                If obj.GraphicObjectType = espGraphicObjectType.espFeatureChain Then
                    LoopNumber = LoopNumber + 1
                    myFeatChain = obj
                    oFeature = obj
                    index = 0
                    For counter = 1 To myFeatChain.Count
                        ' Heap chains skip the property test, so every one of their segments goes
                        ' to the chain's MATERIAL layer.
                        LoopLayerName = "MATERIAL-LOOP-" & Convert.ToString(LoopNumber - 1)
                        obj = myFeatChain(counter)

                        ' *****************************************************************
                        '               select the type of object based on the type marker
                        '               types are 4=span(line), 5=arc, 6=path (spline or feature chain), 7=stock
                        ' *****************************************************************
                        SegmentInFeatureChain = obj.GraphicObjectType

                        Select Case SegmentInFeatureChain
                            Case 5
                                myArc = obj
                                OutputArc(FileID, LoopLayerName, myArc, myFeatChain, index, tol, LoopNumber - 1, useCutSide, typeDXF)
                            Case 4
                                myLine = obj
                                OutputLine(FileID, LoopLayerName, myLine, myFeatChain, index, LoopNumber - 1, useCutSide, typeDXF)
                            Case Else
                                MsgBox(" *** unknown creature in a feature chain ", , " RenroRa")
                        End Select
                    Next
                End If
            Next
        End If

        '*****************************************************************
        '                       write closing data
        ' *****************************************************************
        PrintLine(FileID, 0)
        ' ENDSEC closes the ENTITIES section opened above, and EOF is the last group pair of the
        ' file.
        PrintLine(FileID, "ENDSEC")
        PrintLine(FileID, 0)
        PrintLine(FileID, "EOF")
        FileClose(FileID)

        ' **************************************************************************************************************************
        '                           end of data output
        '                           
        ' **************************************************************************************************************************

        OutputGeometry = True
    End Function
    ''' <summary>
    ''' Collects the chains named in List, as part chains, and in Heap, as heap chains. Each is
    ''' aligned to a plane copied from its own work coordinate plane, and the result is written with
    ''' OutputGeometry. Returns True without touching the document when both arrays are Nothing or
    ''' GeometryFile is empty, and False when a chain fails the ParallelWorkPlane test against
    ''' Plane. Otherwise it returns OutputGeometry's result; the temporary plane, layers and
    ''' selection sets are removed on both exits that create them.
    ''' </summary>
    Public Function SaveGeometryToFile(ByRef myDocument As Esprit.Document, ByRef Plane As Esprit.Plane, List As String(), Heap As String(), GeometryFile As String, tol As Double) As Boolean
        ' **************************************************************************************************************************
        '                           write geometry to a file
        '                           parameter [list] contains chain names of part loops
        '                           parameter [Heap] contains chain names of tool loops
        '               [GeometryFile] contains file to which the data will be saved 
        ' **************************************************************************************************************************
        Dim fname As String
        Dim fid_str As String
        Dim i As Integer
        Dim mySelSet1 As Esprit.SelectionSet
        Dim mySelSet2 As Esprit.SelectionSet
        Dim Feature As Esprit.FeatureChain
        Dim NewPlane As Esprit.Plane
        Dim PartLayer As Esprit.Layer
        Dim ToolLayer As Esprit.Layer
        Dim obj As Esprit.GraphicObject
        Dim p As Integer
        Dim listcount As Integer
        Dim heapcount As Integer
        Dim mySelSet3 As Esprit.SelectionSet
        Dim scheck As Integer
        Dim counter As Integer
        Dim bool As Boolean
        ' *****************************************************************
        '               no data to output
        ' *****************************************************************
        SaveGeometryToFile = True
        ' The empty branch leaves the True set above as the result.
        If (List Is Nothing And Heap Is Nothing) Or GeometryFile = "" Then

        Else
            ' *****************************************************************
            '               get names of the list and heap
            ' *****************************************************************
            fname = Nothing
            fid_str = Nothing

            ' New GUIDs as names keep the temporary plane, layers and sets from clashing with
            ' anything already in the document. The cleanup finds them again by those names.
            NewPlane = myDocument.Planes.Add(Guid.NewGuid().ToString)
            PartLayer = AddLayer(myDocument, Guid.NewGuid().ToString)
            ToolLayer = AddLayer(myDocument, Guid.NewGuid().ToString)
            mySelSet1 = AddSelectionSet(myDocument, Guid.NewGuid().ToString)
            mySelSet2 = AddSelectionSet(myDocument, Guid.NewGuid().ToString)
            mySelSet3 = AddSelectionSet(myDocument, Guid.NewGuid().ToString)

            ' Hidden layers keep the chains out of view while they are moved and aligned.
            PartLayer.Visible = False
            ToolLayer.Visible = False
            listcount = 0
            heapcount = 0
            ' The counts are upper bounds, not lengths. With List of 3 names (UBound 2) and Heap
            ' of 2 (UBound 1), heapcount becomes 2 below and the loop runs i = 0 to 4. i = 0..2
            ' reads List, and i = 3 and 4 read Heap(0) and Heap(1) through i - listcount - 1.
            If Not (List Is Nothing) Then listcount = UBound(List)
            If Not (Heap Is Nothing) Then heapcount = UBound(Heap)
            ' The extra one is needed only when both arrays exist. With a single array the loop
            ' runs from 0 to that array's UBound.
            If Not (List Is Nothing) And Not (Heap Is Nothing) Then heapcount = heapcount + 1
            For i = 0 To listcount + heapcount
                ' bool picks the destination: True sends the chain to mySelSet1 as a part chain,
                ' and False sends it to mySelSet2 as a heap chain.
                bool = True
                If List Is Nothing Then
                    ' *****************************************************************
                    '               unpack the names when only a Heap is available
                    ' *****************************************************************
                    UnPackFeatureName(Heap(i), fname, fid_str)
                    bool = False
                ElseIf Heap Is Nothing Then
                    ' *****************************************************************
                    '               unpack the names when only a List is available
                    ' *****************************************************************
                    UnPackFeatureName(List(i), fname, fid_str)
                Else
                    If i > listcount Then
                        ' *****************************************************************
                        '               unpack the names from the Heap
                        ' *****************************************************************
                        UnPackFeatureName(Heap(i - listcount - 1), fname, fid_str)
                        bool = False
                    Else
                        ' *****************************************************************
                        '               unpack the names from the List
                        ' *****************************************************************
                        UnPackFeatureName(List(i), fname, fid_str)
                    End If
                End If
                ' *****************************************************************
                '               Feature chains may be identified by either ID or name
                ' *****************************************************************
                Feature = GetFeatureChainByKey(fid_str, myDocument)
                If Feature Is Nothing Then
                    Feature = GetFeatureChainByName(fname, myDocument)
                    If Feature Is Nothing Then
                        Continue For
                    End If
                End If
                SynchronizeFeaturePlanes(Feature)
                If Not Plane Is Nothing Then
                    ' One chain whose work plane fails this test aborts the whole save after
                    ' removing the temporaries. Chains already collected are not written.
                    If Not ParallelWorkPlane(Plane, Feature) Then
                        SaveGeometryToFile = False
                        RemoveSelectionSet(myDocument, mySelSet3.Name)
                        RemoveSelectionSet(myDocument, mySelSet1.Name)
                        RemoveSelectionSet(myDocument, mySelSet2.Name)
                        RemoveLayer(myDocument, PartLayer.Name)
                        RemoveLayer(myDocument, ToolLayer.Name)
                        myDocument.Planes.Remove(NewPlane.Name)
                        Exit Function
                    End If
                End If
                If bool Then
                    mySelSet1.Add(Feature)
                Else
                    mySelSet2.Add(Feature)
                End If
            Next

            ' *****************************************************************
            '               do I really have to do this ??? something funny here
            '               with graph check to identify ... ChangeLayer should take string or object ???
            ' *****************************************************************
            mySelSet1.ChangeLayer(PartLayer, True)
            mySelSet2.ChangeLayer(ToolLayer, True)

            ' scheck is the number of chains collected and stops the walk once that many are
            ' found. The two sets are cleared so they can be refilled with the aligned objects.
            scheck = mySelSet1.Count + mySelSet2.Count
            mySelSet1.Clear()
            mySelSet2.Clear()
            counter = 0
            ' The walk runs from the last graphic object down to the first and stops as soon as
            ' counter reaches scheck.
            For p = myDocument.GraphicsCollection.Count To 1 Step -1
                obj = myDocument.GraphicsCollection.Item(p)
                If obj.Layer.Name = PartLayer.Name Then
                    Feature = obj
                    mySelSet3.Clear()
                    mySelSet3.Add(obj)
                    ' NewPlane is overwritten for each chain from that chain's own work plane, and
                    ' IsView is set False before the one-item set is aligned to it.
                    ConvertESPToPlane(Feature.WorkCoordinate.Plane, NewPlane)
                    NewPlane.IsView = False
                    mySelSet3.AlignPlane(NewPlane, espAlignPlaneMode.espAlignPlane)
                    myDocument.Refresh()

                    ' *****************************************************************
                    '               copy the new plane
                    ' *****************************************************************
                    mySelSet1.Add(mySelSet3(1))
                    counter = counter + 1
                    If counter = scheck Then Exit For

                    ' *****************************************************************
                    '               from the original design plane of the feature
                    '               copy the new plane
                    ' *****************************************************************
                ElseIf obj.Layer.Name = ToolLayer.Name Then
                    Feature = obj
                    mySelSet3.Clear()
                    mySelSet3.Add(obj)
                    ConvertESPToPlane(Feature.WorkCoordinate.Plane, NewPlane)
                    NewPlane.IsView = False
                    mySelSet3.AlignPlane(NewPlane, espAlignPlaneMode.espAlignPlane)
                    myDocument.Refresh()
                    ' Heap chains are aligned the same way and read back into the heap set.
                    mySelSet2.Add(mySelSet3(1))
                    counter = counter + 1
                    If counter = scheck Then Exit For
                End If
            Next

            '               output the geometry file then  remove the temporary selection set from the document
            SaveGeometryToFile = OutputGeometry(mySelSet1, mySelSet2, FreeFile(), GeometryFile, tol, True, False)
            ' Cleanup runs whatever OutputGeometry returned, removing the three sets, both layers
            ' and the plane.
            RemoveSelectionSet(myDocument, mySelSet3.Name)
            RemoveSelectionSet(myDocument, mySelSet1.Name)
            RemoveSelectionSet(myDocument, mySelSet2.Name)
            RemoveLayer(myDocument, PartLayer.Name)
            RemoveLayer(myDocument, ToolLayer.Name)
            myDocument.Planes.Remove(NewPlane.Name)
        End If

    End Function
    ''' <summary>
    ''' Writes one binary STL facet: the normal, then three vertices, each as three 4-byte Singles,
    ''' then a 2-byte attribute of 0, 50 bytes in all. Doubles are narrowed to Single, so
    ''' coordinates keep about seven significant digits.
    ''' </summary>
    Public Sub OutputFacet(ByRef binWriter As System.IO.BinaryWriter, n0 As ComPoint, v0 As ComPoint, v1 As ComPoint, v2 As ComPoint)
        ' *****************************************************************
        '               output a triangular facet 
        '               with normal and 3 points and the attribute (zero)
        ' *****************************************************************
        OutputPoint(binWriter, n0)
        OutputPoint(binWriter, v0)
        OutputPoint(binWriter, v1)
        OutputPoint(binWriter, v2)
        binWriter.Write(Convert.ToInt16(0))

    End Sub
    Public Sub OutputPoint(ByRef binWriter As System.IO.BinaryWriter, pt As ComPoint)
        ' *****************************************************************
        '               output x,y,z components of a point
        ' *****************************************************************
        binWriter.Write(Convert.ToSingle(pt.X))
        binWriter.Write(Convert.ToSingle(pt.Y))
        binWriter.Write(Convert.ToSingle(pt.Z))
    End Sub
    ''' <summary>
    ''' Writes the axis-aligned box between Min and Max as a 12-triangle binary STL: 80 header
    ''' bytes, the facet count, then two triangles per face. The file holds 84 + 12 × 50 = 684
    ''' bytes. Returns False when any exception occurs while opening or writing.
    ''' </summary>
    Public Function SaveBoxToFile(Min As ComPoint, Max As ComPoint, BoxFile As String) As Boolean
        ' **************************************************************************************************************************
        '                           write geometry to a Box (stl file)
        '               BoxFile will be ended in .stl.
        '               (stl format is outlined at http://en.wikipedia.org/wiki/STL_%28file_format%29#Binary_STL )
        ' **************************************************************************************************************************
        ' *****************************************************************
        '               default assume that the transfter is OK
        '               if file output is successful, binWriter will close the stream for extra safety
        ' *****************************************************************
        SaveBoxToFile = True
        Try
            ' *****************************************************************
            '               header characters and number of facets
            '               ulong (unsigned long) in BinaryWriter = uint32 = UInt32 in all cases
            ' *****************************************************************
            Dim str As Char = "0"c
            Dim counter As Integer
            Dim binWriter As BinaryWriter = New BinaryWriter(File.OpenWrite(BoxFile))
            ' Each Char "0" becomes one byte under BinaryWriter's default UTF-8 encoding, so these
            ' 80 writes fill the header exactly.
            For counter = 1 To 80
                binWriter.Write(str)
            Next
            ' The count must match the OutputFacet calls below: 12, two triangles for each of six
            ' faces. It is written as a 4-byte Int32 in the format's unsigned 32-bit slot.
            binWriter.Write(Convert.ToInt32(12))

            ' *****************************************************************
            '               create the complete list of points
            '  need to create 8 vertices and declare them Facet(s) several times each
            ' *****************************************************************
            Dim P000 As ComPoint = New ComPointClass
            Dim P100 As ComPoint = New ComPointClass
            Dim P110 As ComPoint = New ComPointClass
            Dim P010 As ComPoint = New ComPointClass
            Dim P001 As ComPoint = New ComPointClass
            Dim P101 As ComPoint = New ComPointClass
            Dim P111 As ComPoint = New ComPointClass
            Dim P011 As ComPoint = New ComPointClass

            ' Each vertex takes Min or Max on each axis as its trailing comment shows. The normals
            ' point outward only when Min is below Max on every axis.
            P000.SetXyz(Min.X, Min.Y, Min.Z) ' 0 0 0
            P100.SetXyz(Max.X, Min.Y, Min.Z) ' 1 0 0
            P110.SetXyz(Max.X, Max.Y, Min.Z) ' 1 1 0
            P010.SetXyz(Min.X, Max.Y, Min.Z) ' 0 1 0

            P001.SetXyz(Min.X, Min.Y, Max.Z) ' 0 0 1
            P101.SetXyz(Max.X, Min.Y, Max.Z) ' 1 0 1
            P111.SetXyz(Max.X, Max.Y, Max.Z) ' 1 1 1
            P011.SetXyz(Min.X, Max.Y, Max.Z) ' 0 1 1

            '   ********************************************************************************
            '               create the list of Normals
            '  need to create 6 Normals (directions) and declare them Facet(s) several times each
            ' *****************************************************************
            Dim V_m1_0_0 As ComPoint = New ComPointClass
            Dim V_0_m1_0 As ComPoint = New ComPointClass
            Dim V_p1_0_0 As ComPoint = New ComPointClass
            Dim V_0_p1_0 As ComPoint = New ComPointClass
            Dim V_0_0_m1 As ComPoint = New ComPointClass
            Dim V_0_0_p1 As ComPoint = New ComPointClass

            ' These are the unit outward directions of the faces; the face comments below show
            ' which face uses each.
            V_m1_0_0.SetXyz(0, -1, 0) ' this direction is 0 -1 0
            V_0_m1_0.SetXyz(1, 0, 0) ' this direction is 1 0 0
            V_p1_0_0.SetXyz(0, 1, 0) ' this direction is 0 1 0
            V_0_p1_0.SetXyz(-1, 0, 0) ' this direction is -1 0 0
            V_0_0_m1.SetXyz(0, 0, -1) ' this direction is 0 0 -1
            V_0_0_p1.SetXyz(0, 0, 1) ' this direction is 0 0 1

            '       face y = min
            OutputFacet(binWriter, V_m1_0_0, P000, P100, P101)
            OutputFacet(binWriter, V_m1_0_0, P000, P101, P001)
            '       face x = max
            OutputFacet(binWriter, V_0_m1_0, P100, P110, P111)
            OutputFacet(binWriter, V_0_m1_0, P100, P111, P101)
            '       face y = max
            OutputFacet(binWriter, V_p1_0_0, P110, P010, P011)
            OutputFacet(binWriter, V_p1_0_0, P110, P011, P111)
            '       face x = min
            OutputFacet(binWriter, V_0_p1_0, P010, P000, P001)
            OutputFacet(binWriter, V_0_p1_0, P010, P001, P011)
            '       face z = min
            OutputFacet(binWriter, V_0_0_m1, P000, P010, P110)
            OutputFacet(binWriter, V_0_0_m1, P000, P110, P100)
            '       face z = max
            OutputFacet(binWriter, V_0_0_p1, P001, P101, P111)
            OutputFacet(binWriter, V_0_0_p1, P001, P111, P011)
            binWriter.Close()
        Catch e As Exception
            SaveBoxToFile = False
        End Try

    End Function
    ''' <summary>
    ''' Writes one text file per operation through OutputOperation, named from the prefix, an
    ''' underscore, the 1-based position and .txt. Prefix "ops" gives ops_1.txt, ops_2.txt and so
    ''' on. A document that is Nothing writes nothing.
    ''' </summary>
    Public Sub OutputAllOperations(ByRef myDocument As Esprit.Document, FilePrefix As String)

        Dim i As Integer
        Dim Operation As Esprit.Operation
        If Not (myDocument Is Nothing) Then
            For i = 1 To myDocument.Operations.Count()
                Operation = myDocument.Operations(i)
                OutputOperation(Operation, FilePrefix + "_" + Convert.ToString(i) + ".txt")
            Next
        End If

    End Sub
    ''' <summary>
    ''' Dumps an operation's rebuild and suppress flags, then each technology parameter's name and
    ''' value in 1-based document order. The file is overwritten.
    ''' </summary>
    Public Sub OutputOperation(ByRef Operation As Esprit.Operation, file As String)
        Dim FID As Integer = FreeFile()
        Dim sj As Integer
        Dim technology As EspritTechnology.Technology
        Dim Tech_Parameter As EspritTechnology.Parameter

        technology = Operation.Technology
        FileOpen(FID, file, OpenMode.Output)
        PrintLine(FID, TAB(2), "Operation: ", Operation.Name, " # Parameters: ", Format(technology.Count))
        PrintLine(FID, TAB(5), "NeedsPartialRebuild ", TAB(35), Operation.NeedsPartialRebuild)
        PrintLine(FID, TAB(5), "NeedsRebuild ", TAB(35), Operation.NeedsRebuild)
        PrintLine(FID, TAB(5), "Rebuildable ", TAB(35), Operation.Rebuildable)
        PrintLine(FID, TAB(5), "SuppressRebuildOnModify ", TAB(35), Operation.SuppressRebuildOnModify)
        PrintLine(FID, TAB(5), "Suppress ", TAB(35), Operation.Suppress)
        PrintLine(FID, " ")
        PrintLine(FID, " ")
        PrintLine(FID, " ")

        For sj = 1 To technology.Count
            Tech_Parameter = technology(sj)
            PrintLine(FID, TAB(2), Tech_Parameter.Name, TAB(45), Tech_Parameter.Value)
        Next
        FileClose(FID)
    End Sub
    ''' <summary>
    ''' Unlike OutputOperation, lists parameters in the order from SortTechnologyParameters and adds
    ''' each caption. A header gives the technology type and the current date and time. The default
    ''' path is at the root of drive C.
    ''' </summary>
    Public Sub OutputTechnologyParameters(ByRef Tech As EspritTechnology.Technology, Optional file As String = "c:\TechnologyParameters.txt")
        Dim FID As Integer = FreeFile()
        Dim sj As Integer
        Dim Tech_Index As Integer()
        Dim Tech_Parameter As EspritTechnology.Parameter
        '   *************************************************************** 
        '               get an alphabetically sorted list of parameter indices
        '       *************************************************************** 

        Tech_Index = SortTechnologyParameters(Tech)

        FileOpen(FID, file, OpenMode.Output)
        PrintLine(FID, " ")
        PrintLine(FID, "Output Technology Parameters with tech type: ", TechnologyTypeToString(Tech.TechnologyType))
        PrintLine(FID, " ")
        PrintLine(FID, TAB(5), " Date", TAB(30), DateValue(Now()), TAB(50), TimeValue(Now()))
        PrintLine(FID, " ")
        '   *************************************************************** 
        '               output name, value and caption for each parameter
        '       *************************************************************** 

        For sj = 0 To UBound(Tech_Index)
            ' Tech_Index holds 1-based Tech indices, so they index Tech directly.
            Tech_Parameter = Tech(Tech_Index(sj))
            PrintLine(FID, Tech_Parameter.Name)
            PrintLine(FID, TAB(5), "Value: ", Format((Tech_Parameter.Value)))
            PrintLine(FID, TAB(5), "Caption: ", Tech_Parameter.Caption)
            PrintLine(FID, " ")
        Next
        FileClose(FID)
    End Sub
    ''' <summary>
    ''' Lists each control's name and tag, the two fields SaveFormToFile reads to sort controls into
    ''' roles. Controls that are Nothing produce no file.
    ''' </summary>
    Public Sub OutputFormControls(ByRef Controls As Control(), File As String)
        Dim FID As Integer
        Dim sj As Integer
        If (Controls Is Nothing) Then Exit Sub
        FID = FreeFile()
        FileOpen(FID, File, OpenMode.Output)

        For sj = 0 To UBound(Controls)
            PrintLine(FID, " ")
            PrintLine(FID, TAB(2), "Control Name: ", Controls(sj).Name, " Tag: ", Controls(sj).Tag)
        Next
        FileClose(FID)
    End Sub
    ''' <summary>
    ''' Selection sort by name: each pass scans every unused parameter for the smallest name and
    ''' appends its 1-based index, so n parameters cost about n² comparisons. The returned array is
    ''' 0-based while its values are Tech indices from 1. Names Feed, Depth and Angle at 1, 2 and 3
    ''' give {3, 2, 1}. With no parameters it returns an empty array, and callers loop zero times.
    ''' </summary>
    Public Function SortTechnologyParameters(ByRef Tech As EspritTechnology.Technology) As Integer()
        '   *************************************************************** 
        '               sort parameter names alphabetically
        '               returns list of indices utilized for facilitated searching
        '       *************************************************************** 
        Dim MinName As String 'MinName is the currently minimum name in the sort
        Dim MinIndex As Integer 'MinIndex is index of the name currently at the front of the sort
        Dim List() As Integer ' list of indices that is returned
        Dim Done() As Boolean ' if index has been used in list then set Done TRUE
        Dim ind As Integer
        Dim counter As Integer
        ReDim Done(Tech.Count - 1)
        ReDim List(Tech.Count - 1)
        ind = 0
        For counter = 0 To UBound(List)
            Done(counter) = False ' set all parameters to be done yet
        Next

        '   *************************************************************** 
        '               find minimum parameter name on the next loop
        '               add that parameter to the list
        '               continue until all parameters are exhausted
        '       *************************************************************** 
        Do
            ' MinIndex starts negative so that a pass finding no unused name leaves it below 0,
            ' which ends the Do loop.
            MinIndex = -666
            MinName = "zzzzzzzz"
            For counter = 0 To UBound(List)
                '   *************************************************************** 
                '               find the minimum parameter in the list that has not yet been treated
                '                   MinName is initialized with a big name, however
                '*************************************************************** 
                If Not (Done(counter)) Then
                    If Tech.Item(counter + 1).Name < MinName Then
                        MinName = Tech.Item(counter + 1).Name
                        MinIndex = counter + 1 'index into the technology object
                    End If
                End If
            Next counter
            '   *************************************************************** 
            '               make sure there is a parameter to be added
            ' *************************************************************** 
            If (MinIndex >= 0) Then
                List(ind) = MinIndex
                ' Done is 0-based while MinIndex is 1-based, hence the -1.
                Done(MinIndex - 1) = True
                ind = ind + 1
            End If

        Loop While (MinIndex >= 0)
        SortTechnologyParameters = List
    End Function
    ''' <summary>
    ''' Opens a Boost XML archive for a single operation object. It writes component, px with
    ''' class_name RenroRa2xOperation and object_id _0, RenroRaOperation, Base and Component, then
    ''' two nested params and the count. Each level is indented one tsize step further, from column
    ''' 5 for px to column 35 for the count. OutputXML_footer_PROFILE must follow the params items
    ''' to close all of these.
    ''' </summary>
    Public Sub OutputXML_header_PROFILE(FileID As Integer, ncount As Integer)
        ' **************************************************************************************************************************
        '               output header information
        '                           
        ' **************************************************************************************************************************
        PrintLine(FileID, "<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "UTF-8" + Chr(34) + " standalone=" + Chr(34) + "yes" + Chr(34) + " ?>")
        PrintLine(FileID, "<!DOCTYPE boost_serialization>")
        PrintLine(FileID, "<boost_serialization signature=" + Chr(34) + "serialization::archive" + Chr(34) + " version=" + Chr(34) + "5" + Chr(34) + ">")
        PrintLine(FileID, "<component class_id=" + Chr(34) + "0" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "1" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(tsize)), "<px class_id=" + Chr(34) + "2" + Chr(34) + " class_name=" + Chr(34) + "RenroRa2xOperation" + Chr(34) + " tracking_level=" + Chr(34) + "1" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + " object_id=" + Chr(34) + "_0" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<RenroRaOperation class_id=" + Chr(34) + "3" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "1" + Chr(34) + ">")
        ' **************************************************************************************************************************
        '               base information
        '                           
        ' **************************************************************************************************************************
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<Base class_id=" + Chr(34) + "4" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(4 * tsize)), "<Component class_id=" + Chr(34) + "5" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")

        PrintLine(FileID, TAB(CShort(5 * tsize)), "<params class_id=" + Chr(34) + "6" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(6 * tsize)), "<params class_id=" + Chr(34) + "7" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")

        ' ncount must equal the number of items written before the footer.
        PrintLine(FileID, TAB(CShort(7 * tsize)), "<count>" + Format(ncount, "General Number") + "</count>")
        PrintLine(FileID, TAB(CShort(7 * tsize)), "<item_version>0</item_version>")

    End Sub
    ''' <summary>
    ''' Closes both params lists and the Component, Base, RenroRaOperation, px and component
    ''' elements opened by OutputXML_header_PROFILE. The remaining fields are written in between
    ''' with fixed values.
    ''' </summary>
    Public Sub OutputXML_footer_PROFILE(FileID As Integer)
        PrintLine(FileID, TAB(CShort(6 * tsize)), "</params>")
        PrintLine(FileID, TAB(CShort(5 * tsize)), "</params>")
        ' The id, layerId and chainIds values are fixed literals, so every file written this way
        ' carries the same ones.
        PrintLine(FileID, TAB(CShort(5 * tsize)), "<id class_id=" + Chr(34) + "10" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + ">")
        PrintLine(FileID, TAB(CShort(6 * tsize)), "<id>59</id>")
        PrintLine(FileID, TAB(CShort(5 * tsize)), "</id>")


        PrintLine(FileID, TAB(CShort(5 * tsize)), "<layerId>")
        PrintLine(FileID, TAB(CShort(6 * tsize)), "<id>2</id>")
        PrintLine(FileID, TAB(CShort(5 * tsize)), "</layerId>")
        PrintLine(FileID, TAB(CShort(4 * tsize)), "</Component>")

        PrintLine(FileID, TAB(CShort(4 * tsize)), "<pRecords class_id=" + Chr(34) + "11" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "1" + Chr(34) + " > ")
        PrintLine(FileID, TAB(CShort(5 * tsize)), "<px class_id=" + Chr(34) + "-1" + Chr(34) + "></px>")
        PrintLine(FileID, TAB(CShort(4 * tsize)), "</pRecords>")

        PrintLine(FileID, TAB(CShort(4 * tsize)), "<needsRegen>1</needsRegen>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "</Base>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<sideMillOnly>1</sideMillOnly>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<overrideSideMillStepover>0</overrideSideMillStepover>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<overrideSlotDepth>0</overrideSlotDepth>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<overrideSlotFeedrate>0</overrideSlotFeedrate>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<overrideRampSpindleSpeed>0</overrideRampSpindleSpeed>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "</RenroRaOperation>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<chainIds class_id=" + Chr(34) + "13" + Chr(34) + " tracking_level=" + Chr(34) + "0" + Chr(34) + " version=" + Chr(34) + "0" + Chr(34) + " > ")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<count>1</count>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<item_version>0</item_version>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<item>")
        PrintLine(FileID, TAB(CShort(4 * tsize)), "<id>61</id>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "</item>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "</chainIds>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<previousOperationId>")
        PrintLine(FileID, TAB(CShort(3 * tsize)), "<id>-1</id>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "</previousOperationId>")
        PrintLine(FileID, TAB(CShort(2 * tsize)), "<stockSetting>0</stockSetting>")
        PrintLine(FileID, TAB(CShort(1 * tsize)), "</px>")
        PrintLine(FileID, "</component>")
        PrintLine(FileID, "</boost_serialization>")

    End Sub
    ''' <summary>
    ''' Prints a text file one page at a time. Printing opens the file and starts a PrintDocument,
    ''' whose PrintPage event calls pd_PrintPage once per page. Each call continues reading from
    ''' where the last stopped through the streamToPrint field. The reader is closed in Printing's
    ''' Finally after Print returns, so the handler works only during that call.
    ''' </summary>
    Class PrintAFile
        Private printFont As System.Drawing.Font
        Private streamToPrint As StreamReader
        ''' <summary>
        ''' Shared, so every instance sees the path from the most recent Printing call.
        ''' </summary>
        Private Shared filePath As String

        Private Sub pd_PrintPage(ByVal sender As Object, _
           ByVal ev As System.Drawing.Printing.PrintPageEventArgs)    'provide the PrintPage event handler
            Dim linesPerPage As Single = 0
            Dim yPos As Single = 0
            Dim count As Integer = 0
            Dim leftMargin As Single = ev.MarginBounds.Left
            Dim topMargin As Single = ev.MarginBounds.Top
            Dim line As String = Nothing

            ' Calculate the number of lines per page.
            linesPerPage = ev.MarginBounds.Height / _
               printFont.GetHeight(ev.Graphics)

            ' Now iterate through the file and print each line.
            While count < linesPerPage
                ' The loop test count < linesPerPage compares against a fraction. A margin height
                ' of 1000 over a line height of 16 gives 62.5, so counts 0 to 62 run and 63 lines
                ' go on that page.
                line = streamToPrint.ReadLine()
                If line Is Nothing Then
                    Exit While
                End If
                ' Each line sits one font height below the previous one, starting at the top
                ' margin.
                yPos = topMargin + (count * _
                   printFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, _
                   leftMargin, yPos, New StringFormat())
                count += 1
            End While

            ' Call printing again if lines are remaining 
            ' and set HasMorePages accordingly.
            If Not (line Is Nothing) Then
                ' A line still holding text means the page filled before the file ended, so
                ' another PrintPage call follows and reads on from the reader's position.
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
            End If
        End Sub


        ' prints the contents of the given text file
        Public Sub Printing(ByVal filename As String)

            Try
                filePath = filename
                ' Opening the reader inside the outer Try makes a missing or unreadable file end
                ' in a message box rather than an exception to the caller.
                streamToPrint = New StreamReader(filePath)
                Try
                    ' initialize the file font and create a  
                    ' new PrintDocument object.
                    printFont = New System.Drawing.Font("Arial", 10)
                    ' printFont must be set before Print, because pd_PrintPage uses it for every
                    ' line height and every draw.
                    Dim pd As New System.Drawing.Printing.PrintDocument()

                    ' add an event handler to the  
                    ' printpage event
                    AddHandler pd.PrintPage, _
                    AddressOf Me.pd_PrintPage
                    ' Start printing
                    pd.Print()
                Finally
                    ' Closing in Finally runs even when printing fails; the outer Catch then shows
                    ' the error text.
                    streamToPrint.Close()
                End Try

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

    End Class

End Module
