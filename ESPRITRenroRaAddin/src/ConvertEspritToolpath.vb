' Exports milling toolpaths to compact binary files in the application's temp directory and
' reports the file name, tool radius and corner radius for each exported operation. The two Output
' functions find each operation, either directly or by ID, and read its tool through
' Utilities_General.MillToolParameters. They then pass it to SaveToolpathToFile.
' SaveToolpathToFile holds one BinaryWriter at a time in a field and sends each toolpath item to
' the Output helpers, which append records and share m_PreviousPoint and m_NumRecords. A start
' point must be written before any move or arc, because moves are coded against the previous
' point.
Imports EspritGeometry
Imports EspritGeometryBase

Public Class ConvertEspritToolpath

#Region " Class Member Variables "
    Dim m_Document As Esprit.Document
    Dim m_Operation As Esprit.Operation
    Dim m_FileName As String
    ''' <summary>
    ''' Writer for the file being built; it is opened and closed inside SaveToolpathToFile, so the
    ''' Output helpers work only during that call.
    ''' </summary>
    Dim m_binWriter As System.IO.BinaryWriter

    ''' <summary>
    ''' Last point written; OutputMove writes only the coordinates that differ from it, and
    ''' OutputArc3 takes its start height from its Z.
    ''' </summary>
    Dim m_PreviousPoint As EspritGeometry.ComPoint
    ''' <summary>
    ''' Counts the records in the current file; it is patched into the header once the file is
    ''' complete.
    ''' </summary>
    Dim m_NumRecords As Integer
#End Region

#Region " Output Component Toolpath "
    ''' <summary>
    ''' Fills three parallel arrays indexed alike, so entry i of each describes the same operation.
    ''' Returns True with the arrays cleared when Operations is Nothing or empty, since UBound of an
    ''' empty array is -1. A Nothing operation, missing tool, failed tool lookup or failed save
    ''' returns False without clearing the arrays.
    ''' </summary>
    Function OutputToolpathToFiles(ByRef myApplication As Esprit.Application, _
                                   ByRef Operations() As Esprit.Operation, _
                                   ByRef ToolRadius() As Double, _
                                   ByRef ToolCornerRadius() As Double, _
                                   ByRef ToolPathFiles() As String) As Boolean
        'Return:  True - Success
        '         False - Error

        'Export the toolpath
        If Operations Is Nothing Then
            ToolRadius = Nothing
            ToolCornerRadius = Nothing
            ToolPathFiles = Nothing
            OutputToolpathToFiles = True
            Exit Function
        End If

        ' Stays False unless the loop finishes, because every failure jumps past the success
        ' assignment to CleanUp.
        OutputToolpathToFiles = False

        m_Document = myApplication.Document

        'Retrieve some parameters
        Dim NC_TempDir As String

        Dim SaveFile As String
        Dim NumSettings As Integer

        Dim Idx As Integer
        Dim Op As Esprit.Operation
        Dim ToolName As String
        Dim ToolDiameter As Double
        Dim CornerRadius As Double
        Dim NC_ToolNumber As Integer
        Dim SpindleDirection As EspritConstants.espSpindleDirection

        NC_TempDir = myApplication.TempDir

        ' All files of one call share a GUID prefix appended directly to TempDir, e.g.
        ' <TempDir><guid>_0, then <TempDir><guid>_1.
        SaveFile = NC_TempDir & System.Guid.NewGuid.ToString() & "_"

        NumSettings = 0
        For Idx = 0 To UBound(Operations)
            Op = Operations(Idx)

            If Op Is Nothing Then GoTo CleanUp

            ToolName = Utilities_API.GetOperationTool(Op)
            If ToolName = Nothing Then GoTo CleanUp

            If Not Utilities_General.MillToolParameters(m_Document, ToolName, ToolDiameter, CornerRadius, NC_ToolNumber, SpindleDirection, "-666") Then GoTo CleanUp

            ' The name built here is also stored in ToolPathFiles below, so the reported path is
            ' the file just written.
            If Not SaveToolpathToFile(m_Document, Op, SaveFile & Format$(NumSettings, "")) Then
                GoTo CleanUp
            End If

            ' The first entry uses ReDim without Preserve, which discards any arrays the caller
            ' passed in; later entries grow by one and keep earlier values.
            If NumSettings = 0 Then
                ReDim ToolPathFiles(NumSettings)
                ReDim ToolRadius(NumSettings)
                ReDim ToolCornerRadius(NumSettings)
            Else
                ReDim Preserve ToolPathFiles(NumSettings)
                ReDim Preserve ToolRadius(NumSettings)
                ReDim Preserve ToolCornerRadius(NumSettings)
            End If
            ToolPathFiles(NumSettings) = SaveFile & Format$(NumSettings, "")
            ' The diameter is halved, so a 10.0 diameter is reported as 5.0.
            ToolRadius(NumSettings) = 0.5 * ToolDiameter
            ToolCornerRadius(NumSettings) = CornerRadius

            ' After this step NumSettings equals Idx + 1, because every failure leaves the loop;
            ' result index i therefore matches input index i.
            NumSettings = NumSettings + 1
        Next Idx

        'Clear the results if no operations were exported
        If NumSettings = 0 Then
            ToolRadius = Nothing
            ToolCornerRadius = Nothing
            ToolPathFiles = Nothing
        End If

        OutputToolpathToFiles = True

CleanUp:

    End Function

    ''' <summary>
    ''' Runs the same export, but looks each operation up by its ID in the document; an ID that
    ''' finds no operation ends the export with False.
    ''' </summary>
    Function OutputToolpathToFiles_ID(ByRef myApplication As Esprit.Application, _
                                      ByRef OpIDs() As String, _
                                      ByRef ToolRadius() As Double, _
                                      ByRef ToolCornerRadius() As Double, _
                                      ByRef ToolPathFiles() As String) As Boolean
        'Return:  True - Success
        '         False - Error

        'Export the toolpath
        If OpIDs Is Nothing Then
            ToolRadius = Nothing
            ToolCornerRadius = Nothing
            ToolPathFiles = Nothing
            OutputToolpathToFiles_ID = True
            Exit Function
        End If

        OutputToolpathToFiles_ID = False

        m_Document = myApplication.Document

        'Retrieve some parameters
        Dim SaveFile As String
        Dim NumSettings As Integer

        Dim Idx As Integer
        Dim Op As Esprit.Operation
        Dim ToolName As String
        Dim ToolDiameter As Double
        Dim CornerRadius As Double
        Dim NC_ToolNumber As Integer
        Dim SpindleDirection As EspritConstants.espSpindleDirection

        ' The temp directory is prepended here, so the files are created in the temp
        ' directory.
        SaveFile = myApplication.TempDir & System.Guid.NewGuid.ToString() & "_"

        NumSettings = 0
        For Idx = 0 To UBound(OpIDs)
            Op = Utilities_API.GetOperationByID(m_Document, Format$(OpIDs(Idx), ""))

            If Op Is Nothing Then GoTo CleanUp

            ToolName = Utilities_API.GetOperationTool(Op)
            If ToolName = Nothing Then GoTo CleanUp

            If Not Utilities_General.MillToolParameters(m_Document, ToolName, ToolDiameter, CornerRadius, NC_ToolNumber, SpindleDirection, "-666") Then GoTo CleanUp

            If Not SaveToolpathToFile(m_Document, Op, SaveFile & Format$(NumSettings, "")) Then
                GoTo CleanUp
            End If

            If NumSettings = 0 Then
                ReDim ToolPathFiles(NumSettings)
                ReDim ToolRadius(NumSettings)
                ReDim ToolCornerRadius(NumSettings)
            Else
                ReDim Preserve ToolPathFiles(NumSettings)
                ReDim Preserve ToolRadius(NumSettings)
                ReDim Preserve ToolCornerRadius(NumSettings)
            End If
            ToolPathFiles(NumSettings) = SaveFile & Format$(NumSettings, "")
            ToolRadius(NumSettings) = 0.5 * ToolDiameter
            ToolCornerRadius(NumSettings) = CornerRadius

            NumSettings = NumSettings + 1
        Next Idx

        'Clear the results if no operations were exported
        If NumSettings = 0 Then
            ToolRadius = Nothing
            ToolCornerRadius = Nothing
            ToolPathFiles = Nothing
        End If

        OutputToolpathToFiles_ID = True

CleanUp:

    End Function

#End Region

#Region " Toolpath "
    ''' <summary>
    ''' The file layout is a 2-byte version (0), a 4-byte record count written first as 0 and
    ''' patched at the end, then the move records. Returns False when no record was produced, e.g.
    ''' when no item has one of the five handled types.
    ''' </summary>
    Public Function SaveToolpathToFile(ByRef myDocument As Esprit.Document, _
                                       ByRef Op As Esprit.Operation, _
                                       ByVal FileName As String) As Boolean

        'Return:  True - Success
        '         False - Error

        'Export the tool path data - convert est toolpath data to external coord normal format

        Dim Item As Esprit.ToolPathItem
        Dim Reply As Short
        Dim SaveIndex As Integer

        SaveToolpathToFile = True

        m_NumRecords = 0

        m_Operation = Op
        m_FileName = FileName

        m_Document = myDocument

        m_binWriter = New System.IO.BinaryWriter(System.IO.File.OpenWrite(FileName))

        'This is a binary version number
        Reply = 0
        m_binWriter.Write(Reply)

        'Initial number of records
        m_binWriter.Write(m_NumRecords)

        'Loop through all tool path items in the active operation
        For SaveIndex = 1 To Op.ToolPath.Count

            'Retrieve tool path item
            Item = Op.ToolPath.ItemCopy(SaveIndex)

            'Process non-portable output for all items
            Select Case Item.Type
                ' Item types other than these five write nothing and leave the result unchanged.
                Case EspritConstants.espToolPathItemType.espToolPathStartPoint
                    SaveToolpathToFile = OutputStartPoint(Item.Data)
                Case EspritConstants.espToolPathItemType.espToolPathSeg3
                    SaveToolpathToFile = OutputSeg3(Item.Data)
                Case EspritConstants.espToolPathItemType.espToolPathArc3
                    ' Arcs take their geometry from the ElementData Double array described in
                    ' OutputArc3; the other types use Data.
                    SaveToolpathToFile = OutputArc3(Item.ElementData)
                Case EspritConstants.espToolPathItemType.espToolPathRapid
                    SaveToolpathToFile = OutputRapid(Item.Data)
                Case EspritConstants.espToolPathItemType.espToolPathEndPoint
                    SaveToolpathToFile = OutputEndPoint(Item.Data)
            End Select

            If Not SaveToolpathToFile Then
                'Close the file
                m_binWriter.Close()
                Exit For
            End If
        Next SaveIndex

        'Check for number of records exported
        If m_NumRecords = 0 Then
            ' The file is still closed below and keeps its placeholder count of 0.
            SaveToolpathToFile = False
        Else
            'Fill in the number of records - first record is a version header
            'Set file pointer to beginning of file
            m_binWriter.Seek(2, System.IO.SeekOrigin.Begin)
            ' The Short version takes bytes 0-1, so the count sits at offset 2; BinaryWriter
            ' writes both little-endian.
            m_binWriter.Write(m_NumRecords)
        End If

        'Close the file
        m_binWriter.Close()

    End Function

    ''' <summary>
    ''' Only the end is written; the segment's start is taken to be the previous point already in
    ''' the file.
    ''' </summary>
    Private Function OutputSeg3(ByVal Segment As ComSegment) As Boolean
        'Return:  True - Success
        '         False - Error
        OutputSeg3 = OutputMove(Segment.EndPoint, Utilities_General.LINEARMOVE)
    End Function

    ''' <summary>
    ''' Writes all three coordinates, giving OutputMove and OutputArc3 the previous point they
    ''' compare against.
    ''' </summary>
    Private Function OutputStartPoint(ByVal Point As ComPoint) As Boolean
        'Return:  True - Success
        '         False - Error
        OutputStartPoint = OutputPoint(Point, Utilities_General.RAPIDMOVE)
    End Function

    Private Function OutputRapid(ByVal Segment As ComSegment) As Boolean
        'Return:  True - Success
        '         False - Error
        OutputRapid = OutputMove(Segment.EndPoint, Utilities_General.RAPIDMOVE)
    End Function

    Private Function OutputEndPoint(ByVal Point As ComPoint) As Boolean
        'Return:  True - Success
        '         False - Error
        OutputEndPoint = OutputMove(Point, Utilities_General.RAPIDMOVE)
    End Function

    ''' <summary>
    ''' Each record is the flag byte, with all three axis bits set, followed by X, Y and Z as 4-byte
    ''' Singles, 13 bytes in all.
    ''' </summary>
    Private Function OutputPoint(ByVal Point As ComPoint, ByVal Mask As Byte) As Boolean
        'Output a point with all coordinates.  The
        'Mask value identifies the type of move.

        'Return:  True - Success
        '         False - Error
        Dim moveMask As Byte

        OutputPoint = True

        moveMask = Mask Or Utilities_General.INCREMENTAL Or Utilities_General.XI Or Utilities_General.YI Or Utilities_General.ZI

        m_NumRecords = m_NumRecords + 1

        m_binWriter.Write(moveMask)
        m_binWriter.Write(Convert.ToSingle(Point.X))
        m_binWriter.Write(Convert.ToSingle(Point.Y))
        m_binWriter.Write(Convert.ToSingle(Point.Z))

        'reset previous point
        m_PreviousPoint = Point

    End Function

    ''' <summary>
    ''' Sets an axis bit only for each coordinate that Utilities_Math.Different reports as changed
    ''' from m_PreviousPoint, and writes just those values. E.g. moving from (0,0,5) to (10,0,5)
    ''' sets only XI and writes the byte plus 10, 5 bytes in all. If nothing differs, no record is
    ''' written and the previous point is kept.
    ''' </summary>
    Private Function OutputMove(ByVal Point As ComPoint, ByVal Mask As Byte) As Boolean
        'Output the coordinates of a point that changed.  The
        'Mask value identifies the type of move.

        'Return:  True - Success
        '         False - Error
        Dim ModalMask As Byte
        Dim MoveMask As Byte

        OutputMove = True

        'Flag whether a point is output
        ModalMask = 0

        If Utilities_Math.Different(m_PreviousPoint.X, Point.X) Then
            ModalMask = ModalMask Or Utilities_General.XI
        End If
        If Utilities_Math.Different(m_PreviousPoint.Y, Point.Y) Then
            ModalMask = ModalMask Or Utilities_General.YI
        End If
        If Utilities_Math.Different(m_PreviousPoint.Z, Point.Z) Then
            ModalMask = ModalMask Or Utilities_General.ZI
        End If

        If ModalMask <> 0 Then

            MoveMask = ModalMask Or Mask Or Utilities_General.INCREMENTAL

            m_NumRecords = m_NumRecords + 1

            m_binWriter.Write(MoveMask)           'move
            ' Values follow in X, Y, Z order, so a reader must test the bits in that same order.
            If (MoveMask And Utilities_General.XI) <> 0 Then m_binWriter.Write(Convert.ToSingle(Point.X))
            If (MoveMask And Utilities_General.YI) <> 0 Then m_binWriter.Write(Convert.ToSingle(Point.Y))
            If (MoveMask And Utilities_General.ZI) <> 0 Then m_binWriter.Write(Convert.ToSingle(Point.Z))

            'reset previous point
            m_PreviousPoint = Point

        End If

    End Function

    ''' <summary>
    ''' Turns an arc into one move record followed by its radius. Z from ArcPoints is replaced: the
    ''' start takes the previous point's height and the end adds the offset, e.g. previous Z 5 with
    ''' offset -2 ends at Z 3.
    ''' </summary>
    Private Function OutputArc3(ByRef ElementData() As Double) As Boolean
        'Arc elements
        'data(0-2) = centre, data(3) = radius, data(4-6) = axis, data(7-9) = normal
        'data(10) = start angle, data(11) = sweep angle, data(12) = Z offset

        'Return:  True - Success
        '         False - Error
        Dim F As Double
        Dim StartAngle As Double
        Dim SweepAngle As Double
        Dim ZOffset As Double
        Dim Center As EspritGeometry.ComPoint
        Dim Axis As EspritGeometry.ComPoint, Normal As EspritGeometry.ComPoint
        Dim StartPoint As EspritGeometry.ComPoint, EndPoint As EspritGeometry.ComPoint
        Dim Ret As Boolean
        Dim RecordsBefore As Integer

        F = ElementData(3)
        StartAngle = ElementData(10)
        SweepAngle = ElementData(11)
        ZOffset = ElementData(12)

        Center = New EspritGeometry.ComPointClass
        Axis = New EspritGeometry.ComPointClass
        Normal = New EspritGeometry.ComPointClass
        StartPoint = New EspritGeometry.ComPointClass
        EndPoint = New EspritGeometry.ComPointClass

        Center.X = ElementData(0)
        Center.Y = ElementData(1)
        Center.Z = ElementData(2)

        Axis.X = ElementData(4)
        Axis.Y = ElementData(5)
        Axis.Z = ElementData(6)
        Normal.X = ElementData(7)
        Normal.Y = ElementData(8)
        Normal.Z = ElementData(9)

        Utilities_Math.ArcPoints(Center, F, StartAngle, SweepAngle, Axis, Normal, StartPoint, EndPoint)

        'Set Z = height
        StartPoint.Z = m_PreviousPoint.Z
        EndPoint.Z = StartPoint.Z + ZOffset

        ' Kept so the radius is appended only when OutputMove actually wrote a record.
        RecordsBefore = m_NumRecords

        ' StartAngle above SweepAngle selects ARCCW, otherwise ARCCCW; angles 90 and 45 give
        ' ARCCW. Both add RI to flag that a radius follows.
        If StartAngle > SweepAngle Then
            'Clockwise motion
            Ret = OutputMove(EndPoint, Utilities_General.ARCCW Or Utilities_General.RI)
        Else
            'Counter clockwise motion
            Ret = OutputMove(EndPoint, Utilities_General.ARCCCW Or Utilities_General.RI)
        End If

        ' The radius trails the coordinates of the same record; if the end point matched the
        ' previous point, neither the move nor the radius is written.
        If m_NumRecords > RecordsBefore Then m_binWriter.Write(Convert.ToSingle(F))

        OutputArc3 = Ret

    End Function
#End Region

End Class
