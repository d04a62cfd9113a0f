' Converts a binary Renrora record file into tool path items inside an ESPRIT operation.
' CreateEspritTechnology opens the file, reads a short version and a record count, and then calls
' readRecord once per record. readRecord decodes a flag byte; the read* methods fill m_NextPoint,
' m_Feedrate, m_Radius or m_SpindleSpeed, and the Add* methods turn that state into tool path
' items inserted at m_istart. After each record the caller copies m_NextPoint into m_CurrentPoint,
' so every move runs from the previous record's target to the new one. For espPOCKET_5X operations
' the Add* methods hand over to the WrapIt_* methods, which wrap flat coordinates around a
' cylinder and emit cylindrical move items instead of plain segments and arcs.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Esprit
Imports EspritConstants
Imports EspritTools
Imports EspritGeometry

''' <summary>
''' All conversion state lives in fields shared by every method, so the methods only work in the
''' order CreateEspritTechnology drives them; m_NextPoint and m_Radius carry over from one record to
''' the next.
''' </summary>
Public Class ConvertRenroraRecords
    ''' <summary>
    ''' Open only while the Try block in CreateEspritTechnology runs; every read* method pulls its
    ''' bytes from it in file order.
    ''' </summary>
    Private m_binReader As System.IO.BinaryReader
    ''' <summary>
    ''' File number from FreeFile, used for the text trace that is written only when vmlDoPrint is
    ''' True.
    ''' </summary>
    Private m_FileID As Integer
    Private m_Document As Document
    ''' <summary>
    ''' Start of the move being added, which is the target of the previous record; preset on every
    ''' axis before the first record.
    ''' </summary>
    Private m_CurrentPoint(2) As Single
    ''' <summary>
    ''' Target of the current record; an axis whose flag bit is clear in a record keeps the value it
    ''' had after the record before.
    ''' </summary>
    Private m_NextPoint(2) As Single
    ''' <summary>
    ''' Last feedrate read; a feed property block is emitted only when a record brings a different
    ''' value.
    ''' </summary>
    Private m_Feedrate As Single
    ''' <summary>
    ''' Arc radius, kept between arc records when a record omits it.
    ''' </summary>
    Private m_Radius As Single
    ''' <summary>
    ''' True only while the first record is processed, which is when a rapid becomes the start point
    ''' item instead of a rapid segment.
    ''' </summary>
    Private m_FirstRecord As Boolean
    ''' <summary>
    ''' Tool path index where the next item is inserted; every insert advances it by one, so items
    ''' keep the order in which they are produced.
    ''' </summary>
    Private m_istart As Integer
    ''' <summary>
    ''' Tool values filled by MillToolParameters: the diameter feeds the cutting speed and the flute
    ''' count the feed per tooth.
    ''' </summary>
    Private m_ToolDiameter As Double
    Private m_CornerRadius As Double
    Private m_NumberOfFlutes As Integer
    ''' <summary>
    ''' Dwell written into every spindle speed property block.
    ''' </summary>
    Private m_Dwell As Double
    Private m_SpindleSpeed As Integer
    Private m_SpindleDirection As EspritConstants.espSpindleDirection
    Private m_WorkPlane As Plane
    ''' <summary>
    ''' Previous unwrapped rotation angle in radians from WrapIt_PointElement, used to keep
    ''' successive angles continuous; its starting value is below -1000, so the first angle is taken
    ''' as is.
    ''' </summary>
    Private m_LastAngle As Single
    ''' <summary>
    ''' Technology type of the target operation; espPOCKET_5X routes every move through the cylinder
    ''' wrapping methods.
    ''' </summary>
    Private m_OperationType As espTechnologyType
    Private m_AuxCode As Integer
    ''' <summary>
    ''' One of Absolute, Cylindrical or Polar; CreateEspritTechnology turns any other input into
    ''' Absolute.
    ''' </summary>
    Private m_OutputType As String
    ''' <summary>
    ''' When False, the tool direction vector in Absolute wrapped output is negated.
    ''' </summary>
    Private m_WrapOuterDiameter As Boolean
    Private m_WrapDiameter As Double
    ''' <summary>
    ''' Axis of the wrapping cylinder; only its direction is used, to build the rotation that turns
    ''' world X onto it.
    ''' </summary>
    Private m_WrapAxis As ComVector
    Private m_WrapPoint As ComPoint
    Private aPoint As ComPoint
    Private newPoint As ComPoint
    ''' <summary>
    ''' Gates every PrintLine call to the trace file.
    ''' </summary>
    Private vmlDoPrint As Boolean
    ''' <summary>
    ''' Reused item for start, end, rapid, linear and arc moves; its data is set to one of the
    ''' reused geometry objects below before each insert.
    ''' </summary>
    Private m_TP As ToolPathItem
    Private m_TPPoint As ComPoint
    Private m_TPArc As ComArc
    Private m_TPComplexArc As ComComplexArc
    Private m_TPSegment As ComSegment
    ''' <summary>
    ''' Reused item whose ElementData carries the numeric values of property blocks and wrapped
    ''' moves; it is sized for fifteen values before first use.
    ''' </summary>
    Private m_InsertTPI As ToolPathItem

    ''' <summary>
    ''' Fills NewOperation's tool path from RenroraFile and returns True on success or in batch
    ''' mode, and False when the named tool's parameters cannot be read. The wrap settings are
    ''' stored for the WrapIt_* methods and only matter for espPOCKET_5X operations.
    ''' </summary>
    Public Function CreateEspritTechnology(ByRef RenroraFile As String, ByRef NewOperation As Operation, ByRef WorkPlane As Plane, _
                                           ByVal ToolName As String, ByVal SpindleSpeed As Integer, ByVal Dwell As Double, _
                                           ByVal OutputType As String, ByVal WrapOuterDiameter As Boolean, ByVal WrapDiameter As Double, _
                                           ByRef WrapAxis As ComVector, ByRef WrapPoint As ComPoint) As Boolean
        Dim FileName As String
        Dim TotalNumberOfRecords As Integer
        Dim Version As Short

        m_Document = NewOperation.Document
        m_OperationType = Utilities_API.OperationType(NewOperation)
        m_AuxCode = Utilities_General.GetNewAuxCode(NewOperation)
        m_OutputType = "Absolute"
        If OutputType = "Cylindrical" Then
            m_OutputType = "Cylindrical"
        ElseIf OutputType = "Polar" Then
            m_OutputType = "Polar"
        End If
        m_Dwell = Dwell
        m_WrapOuterDiameter = WrapOuterDiameter
        m_WrapDiameter = WrapDiameter
        m_WrapAxis = New ComVector
        m_WrapPoint = New ComPoint
        aPoint = New ComPoint
        newPoint = New ComPoint
        m_WrapAxis = WrapAxis
        m_WrapPoint = WrapPoint
        vmlDoPrint = False
        ' The result stays False unless one of the two branches below runs to its end.
        CreateEspritTechnology = False


        ' Insertion starts one past the index returned by EmptyToolPath_array, and every later
        ' item goes directly after the one before it.
        m_istart = Utilities_General.EmptyToolPath_array(NewOperation) + 1


        ' In batch mode no file is read: the path is closed and flagged for a full rebuild so that
        ' it is generated later.
        If NewOperation.Document.Operations.BatchMode = True Then
            NewOperation.ToolPath.Close()
            NewOperation.NeedsRebuild = True
            NewOperation.NeedsPartialRebuild = False
            NewOperation.Rebuildable = True
            CreateEspritTechnology = True
        Else
            ' Interactive mode builds the path right now, so no rebuild is requested.
            NewOperation.NeedsRebuild = False
            NewOperation.NeedsPartialRebuild = False
            NewOperation.Rebuildable = True
            ' Reads diameter, corner radius, flute count and spindle direction of the named tool
            ' into fields; without them neither feed per tooth nor cutting speed can be computed,
            ' so the function returns False here.
            If Not Utilities_General.MillToolParameters(m_Document, ToolName, m_ToolDiameter, m_CornerRadius, m_NumberOfFlutes, m_SpindleDirection, "-666") Then
                Exit Function
            End If

            ' Starting point before the first record; a first record that is a rapid ignores it
            ' because it becomes the start point item, but any other first move starts from these
            ' values.
            m_CurrentPoint(0) = -6.0F
            m_CurrentPoint(1) = -6.0F
            m_CurrentPoint(2) = -6.0F
            m_Feedrate = 0.0
            m_Radius = 0.0
            m_SpindleSpeed = SpindleSpeed
            m_WorkPlane = WorkPlane
            ' Below -1000, so WrapIt_PointElement leaves the first wrapped angle unadjusted.
            m_LastAngle = -10000.0F

            m_TP = New ToolPathItem
            m_TPArc = New ComArc
            m_TPPoint = New ComPoint
            m_TPComplexArc = New ComComplexArc
            m_TPSegment = New ComSegment
            m_InsertTPI = New ToolPathItem
            ' Fifteen slots, enough for the fourteen values of a wrapped linear move.
            ReDim m_InsertTPI.ElementData(14)

            ' FileShare.ReadWrite lets the file be opened even while another process holds it open
            ' for writing.
            m_binReader = New BinaryReader(File.Open(RenroraFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Try
                vmlDoPrint = False
                m_FileID = FreeFile()
                FileName = "C:\RenroraRecordOutfile_TEST.txt"
                ' The header is a short version followed by an integer record count, read in that
                ' order before any record.
                Version = Utilities_IO.ReadShort(m_binReader)
                TotalNumberOfRecords = Utilities_IO.ReadInteger(m_binReader)
                ' When tracing is on, the trace file is opened and the header echoed before the
                ' records.
                If vmlDoPrint Then
                    FileOpen(m_FileID, FileName, OpenMode.Output)
                    PrintLine(m_FileID, "")
                    PrintLine(m_FileID, " Version: " & Format(Version, "") & _
                                      "    nRecords: " & Format(TotalNumberOfRecords, ""))
                    PrintLine(m_FileID, "")
                End If

                m_FirstRecord = True
                ' One record per pass; a count of zero goes straight to the end point, which then
                ' uses whatever m_NextPoint already holds.
                For i As Integer = 1 To TotalNumberOfRecords
                    readRecord(NewOperation)
                    m_FirstRecord = False
                    If vmlDoPrint Then PrintLastInfo(i)
                    ' The move just added ends at m_NextPoint, so it becomes the start of the next
                    ' move, and axes that the next record omits keep these values.
                    m_CurrentPoint(0) = m_NextPoint(0)
                    m_CurrentPoint(1) = m_NextPoint(1)
                    m_CurrentPoint(2) = m_NextPoint(2)
                Next

                ' The end point sits at the last record's target and must be inserted before the
                ' path is closed.
                AddEndPoint(NewOperation)
                NewOperation.ToolPath.Close()
            Finally
                ' Closes the reader even when a record read throws part way through the file.
                m_binReader.Close()
            End Try
            If vmlDoPrint Then
                FileClose(m_FileID)
            End If

            CreateEspritTechnology = True
        End If
    End Function
    ''' <summary>
    ''' Reads one flag byte and dispatches on it. With the INCREMENTAL bit set, the low two bits
    ''' pick the move type and further bits say which fields follow; otherwise the whole byte
    ''' identifies the record kind.
    ''' </summary>
    Public Sub readRecord(ByRef NewOperation As Operation)
        Dim acmd As Byte
        Dim achar As Byte
        Dim newSpindleSpeed As Integer

        achar = m_binReader.ReadByte()
        If vmlDoPrint Then PrintLine(m_FileID, "")
        ' The And result is nonzero when the bit is set, and VB converts it to True.
        If (achar And Utilities_General.INCREMENTAL) Then
            'Incremental record
            If vmlDoPrint Then PrintLine(m_FileID, "Read INCREMENTAL record")
            ' Masking with &H3 keeps only the two lowest bits; for example a flag byte of &H27
            ' gives acmd 3.
            acmd = (achar And &H3)
            Select Case acmd
                Case Utilities_General.RAPIDMOVE
                    readRapidMove(achar, NewOperation)
                    ' Only a rapid that is the very first record becomes the start point; every
                    ' later rapid adds a rapid segment.
                    If m_FirstRecord Then
                        AddStartPoint(NewOperation)
                    Else
                        AddRapidMove(NewOperation)
                    End If
                ' readLinearMove may insert a feed property block, and because that happens before
                ' AddLinearMove, the block precedes the segment it applies to.
                Case Utilities_General.LINEARMOVE
                    readLinearMove(achar, NewOperation)
                    AddLinearMove(NewOperation)
                Case Utilities_General.ARCCW
                    If vmlDoPrint Then PrintLine(m_FileID, "    ArcCW")
                    readArc(achar, NewOperation)
                    ' False selects the clockwise handling in AddArcMove.
                    AddArcMove(NewOperation, False)
                Case Utilities_General.ARCCCW
                    If vmlDoPrint Then PrintLine(m_FileID, "    ArcCCW")
                    readArc(achar, NewOperation)
                    AddArcMove(NewOperation, True)
            End Select

        Else
            'Nonincremental record - currently only spindle speed recognized
            If vmlDoPrint Then PrintLine(m_FileID, "Read nonINCREMENTAL record")
            ' newSpindleSpeed keeps the speed from before the read, so a property block is added
            ' only when the value really changes.
            If achar = Utilities_General.SPINDLESPEED Then
                newSpindleSpeed = m_SpindleSpeed
                readSpindleSpeed()
                If newSpindleSpeed <> m_SpindleSpeed Then
                    AddSpindleSpeed(NewOperation)
                End If
            Else
                ' Any other nonincremental byte is handled as a length-prefixed block that is read
                ' and discarded, which keeps the reader aligned on the next record.
                readCustomRecord()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rapids carry only coordinates, no feed.
    ''' </summary>
    Public Sub readRapidMove(ByVal achar As Byte, ByRef NewOperation As Operation)

        If vmlDoPrint Then PrintLine(m_FileID, "    Rapid Move")
        ReadNextPoint(achar)

    End Sub
    Public Sub readLinearMove(ByVal achar As Byte, ByRef NewOperation As Operation)
        Dim newfeed As Single

        If vmlDoPrint Then PrintLine(m_FileID, "    Linear Move")
        ReadNextPoint(achar)

        ' With the feed bit set a value is always read; a change inserts a feed block, while the
        ' same feed again adds nothing.
        If (achar And Utilities_General.FI) Then
            newfeed = Utilities_IO.ReadSingle(m_binReader)
            If newfeed <> m_Feedrate Then
                m_Feedrate = newfeed
                AddFeedrate(NewOperation)
            End If
            If vmlDoPrint Then PrintLine(m_FileID, "F " & Format(m_Feedrate, ""))
        End If

    End Sub
    ''' <summary>
    ''' Reads coordinates, then an optional radius, then an optional feed, in that order; a record
    ''' without the radius bit reuses the last m_Radius.
    ''' </summary>
    Public Sub readArc(ByVal achar As Byte, ByRef NewOperation As Operation)
        Dim newfeed As Single

        If vmlDoPrint Then PrintLine(m_FileID, "    Arc")
        ReadNextPoint(achar)

        If (achar And Utilities_General.RI) Then
            m_Radius = Utilities_IO.ReadSingle(m_binReader)
            If vmlDoPrint Then PrintLine(m_FileID, "R " & Format(m_Radius, ""))
        End If

        If (achar And Utilities_General.FI) Then
            newfeed = Utilities_IO.ReadSingle(m_binReader)
            If newfeed <> m_Feedrate Then
                m_Feedrate = newfeed
                AddFeedrate(NewOperation)
            End If
            If vmlDoPrint Then PrintLine(m_FileID, "F " & Format(m_Feedrate, ""))
        End If

    End Sub
    ''' <summary>
    ''' Overwrites m_SpindleSpeed; readRecord compares it with the value it saved before the call.
    ''' </summary>
    Public Sub readSpindleSpeed()
        m_SpindleSpeed = Utilities_IO.ReadInteger(m_binReader)
        If vmlDoPrint Then
            PrintLine(m_FileID, "    SPINDLESPEED")
            PrintLine(m_FileID, "SS " & Format(m_SpindleSpeed, ""))
        End If
    End Sub
    ''' <summary>
    ''' Reads a byte count and then exactly that many bytes; a count of zero gives an empty array
    ''' and reads nothing more.
    ''' </summary>
    Public Sub readCustomRecord()
        Dim nbytes As Integer
        Dim abytearray() As Byte

        nbytes = Utilities_IO.ReadInteger(m_binReader)
        ReDim abytearray(0 To nbytes - 1)
        Utilities_IO.ReadBytes(m_binReader, abytearray)

    End Sub
    ''' <summary>
    ''' Reads up to three singles in X, Y, Z order, one for each flag bit set; for example flags
    ''' with only XI and ZI set read two values and leave Y as it was.
    ''' </summary>
    Private Sub ReadNextPoint(ByVal achar As Byte)


        If (achar And Utilities_General.XI) Then
            m_NextPoint(0) = Utilities_IO.ReadSingle(m_binReader)
            If vmlDoPrint Then PrintLine(m_FileID, "X " & Format(m_NextPoint(0), ""))
        End If

        If (achar And Utilities_General.YI) Then
            m_NextPoint(1) = Utilities_IO.ReadSingle(m_binReader)
            If vmlDoPrint Then PrintLine(m_FileID, "Y " & Format(m_NextPoint(1), ""))
        End If

        If (achar And Utilities_General.ZI) Then
            m_NextPoint(2) = Utilities_IO.ReadSingle(m_binReader)
            If vmlDoPrint Then PrintLine(m_FileID, "Z " & Format(m_NextPoint(2), ""))
        End If

    End Sub
    ''' <summary>
    ''' Writes the record index and its target point to the trace file.
    ''' </summary>
    Public Sub PrintLastInfo(ByVal n As Integer)

        If vmlDoPrint Then
            PrintLine(m_FileID, " ")
            PrintLine(m_FileID, " **** " & Format(n, "") & "  Point (", _
                  Format(m_NextPoint(0), ""), Format(m_NextPoint(1), ""), Format(m_NextPoint(2), ""))
        End If

    End Sub

    ''' <summary>
    ''' Inserts the start point item at m_NextPoint, transformed into the work plane when there is
    ''' one; espPOCKET_5X operations use the wrapped start point instead.
    ''' </summary>
    Private Sub AddStartPoint(ByRef NewOperation As Operation)

        If m_OperationType = espTechnologyType.espPOCKET_5X Then
            WrapIt_StartPoint(NewOperation)
            Exit Sub
        End If

        If Not (m_WorkPlane Is Nothing) Then
            'Transform paint to work coordinate system
            Dim aPoint As New ComPoint
            aPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
            ' TransformPoint writes the work-plane result into m_TPPoint, which then becomes the
            ' item data.
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPPoint)
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            m_TPPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
        End If
        ' The non-wrapped methods pair AuxCode -1 with start points, -2 with end points, 1 with
        ' rapids and 0 with feed moves.
        m_TP.AuxCode = -1
        m_TP.data = m_TPPoint
        m_TP.Type = espToolPathItemType.espOpenSTARTPOINT
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub

    ''' <summary>
    ''' Counterpart of AddStartPoint for the final point; CreateEspritTechnology calls it once after
    ''' the last record.
    ''' </summary>
    Private Sub AddEndPoint(ByRef NewOperation As Operation)

        If m_OperationType = espTechnologyType.espPOCKET_5X Then
            WrapIt_EndPoint(NewOperation)
            Exit Sub
        End If

        If Not (m_WorkPlane Is Nothing) Then
            'Transform paint to work coordinate system
            Dim aPoint As New ComPoint
            aPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPPoint)
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            m_TPPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
        End If
        m_TP.AuxCode = -2
        m_TP.data = m_TPPoint
        m_TP.Type = espToolPathItemType.espOpenENDPOINT
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub

    ''' <summary>
    ''' Builds a segment from m_CurrentPoint to m_NextPoint; both ends go through the same work
    ''' plane transform so the segment stays in one coordinate system.
    ''' </summary>
    Private Sub AddRapidMove(ByRef NewOperation As Operation)

        If m_OperationType = espTechnologyType.espPOCKET_5X Then
            WrapIt_Rapid(NewOperation)
            Exit Sub
        End If

        If Not (m_WorkPlane Is Nothing) Then
            'Transform paint to work coordinate system
            Dim aPoint As New ComPoint
            aPoint.SetXyz(m_CurrentPoint(0), m_CurrentPoint(1), m_CurrentPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPSegment.StartPoint)
            aPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPSegment.EndPoint)
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            m_TPSegment.StartPoint.SetXyz(m_CurrentPoint(0), m_CurrentPoint(1), m_CurrentPoint(2))
            m_TPSegment.EndPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
        End If
        m_TP.AuxCode = 1
        m_TP.data = m_TPSegment
        m_TP.Type = espToolPathItemType.espRAPIDMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1

    End Sub
    ''' <summary>
    ''' Same geometry as a rapid but typed as a feed move; espPOCKET_5X operations pass m_OutputType
    ''' on to WrapIt_Linear.
    ''' </summary>
    Private Sub AddLinearMove(ByRef NewOperation As Operation)

        If m_OperationType = espTechnologyType.espPOCKET_5X Then
            WrapIt_Linear(NewOperation, m_OutputType)
            Exit Sub
        End If

        If Not (m_WorkPlane Is Nothing) Then
            'Transform paint to work coordinate system
            Dim aPoint As New ComPoint
            aPoint.SetXyz(m_CurrentPoint(0), m_CurrentPoint(1), m_CurrentPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPSegment.StartPoint)
            aPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, m_TPSegment.EndPoint)
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            m_TPSegment.StartPoint.SetXyz(m_CurrentPoint(0), m_CurrentPoint(1), m_CurrentPoint(2))
            m_TPSegment.EndPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
        End If
        m_TP.AuxCode = 0
        m_TP.data = m_TPSegment
        m_TP.Type = espToolPathItemType.espLINEARMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub
    ''' <summary>
    ''' Writes the segment in raw record coordinates, with no work plane transform and no wrapping
    ''' branch.
    ''' </summary>
    Private Sub AddLinearMove_original(ByRef NewOperation As Operation)


        m_TPSegment.StartPoint.SetXyz(m_CurrentPoint(0), m_CurrentPoint(1), m_CurrentPoint(2))
        m_TPSegment.EndPoint.SetXyz(m_NextPoint(0), m_NextPoint(1), m_NextPoint(2))
        m_TP.AuxCode = 0
        m_TP.data = m_TPSegment
        m_TP.Type = espToolPathItemType.espLINEARMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub
    ''' <summary>
    ''' Adds a planar arc from m_CurrentPoint to m_NextPoint with radius m_Radius. A Z change larger
    ''' than vmlTolerance_Zero turns it into a helix, and espPOCKET_5X operations break it into
    ''' wrapped chords instead.
    ''' </summary>
    Private Sub AddArcMove(ByRef NewOperation As Operation, ByVal CCW As Boolean)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single
        Dim CenterPoint As ComPoint

        If m_OperationType = espTechnologyType.espPOCKET_5X Then
            WrapIt_Arc(NewOperation, CCW)
            Exit Sub
        End If

        'Check for helical arc
        If Math.Abs(m_CurrentPoint(2) - m_NextPoint(2)) > Utilities_Math.vmlTolerance_Zero Then
            AddHelixMove(NewOperation, CCW)
            Exit Sub
        End If

        ' The clockwise branch passes the two end points swapped to the same center routine, since
        ' a clockwise arc from A to B has the same center as a counter-clockwise arc from B to A;
        ' the angles are still taken from the real start and end.
        If CCW Then
            Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)

            Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        Else
            Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
            Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        End If

        ' The center is computed in XY only (dimension 2), so it takes the end point's Z, which
        ' matches the start within tolerance here. Arc angles are measured in the plane spanned by
        ' U and V, so U and V follow the work plane axes; without a work plane they are world X
        ' and Y and the center stays in record coordinates.
        If Not (m_WorkPlane Is Nothing) Then
            Dim aPoint As New ComPoint
            CenterPoint = New ComPoint

            'Transform arc center point to work plane
            aPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_NextPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, CenterPoint)
            ArcCenter(0) = CenterPoint.X
            ArcCenter(1) = CenterPoint.Y
            ArcCenter(2) = CenterPoint.Z

            'Set UV vectors of arc
            m_TPArc.U.X = m_WorkPlane.Ux
            m_TPArc.U.Y = m_WorkPlane.Uy
            m_TPArc.U.Z = m_WorkPlane.Uz
            m_TPArc.V.X = m_WorkPlane.Vx
            m_TPArc.V.Y = m_WorkPlane.Vy
            m_TPArc.V.Z = m_WorkPlane.Vz
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            ArcCenter(2) = m_NextPoint(2)

            'Set UV vectors of arc
            m_TPArc.U.X = 1.0
            m_TPArc.U.Y = 0.0
            m_TPArc.U.Z = 0.0
            m_TPArc.V.X = 0.0
            m_TPArc.V.Y = 1.0
            m_TPArc.V.Z = 0.0
        End If
        'Set nonvector properties of arc
        m_TPArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), ArcCenter(2))
        m_TPArc.StartAngle = Angle0
        m_TPArc.EndAngle = Angle1
        m_TPArc.Radius = m_Radius

        m_TP.AuxCode = 0
        m_TP.data = m_TPArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1

    End Sub
    ''' <summary>
    ''' Emits a helix as one complex arc: it stays circular because both radii are m_Radius, the
    ''' center sits at the start Z, and DeltaZ is the climb, so going from Z 5 to Z 2 gives DeltaZ
    ''' -3.
    ''' </summary>
    Private Sub AddHelixMove(ByRef NewOperation As Operation, ByVal CCW As Boolean)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single
        Dim CenterPoint As ComPoint

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc
        If CCW Then
            Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
            Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        Else
            Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
            Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        End If

        ' Unlike the planar arc, the center here is transformed at the start Z, because DeltaZ is
        ' measured from the start.
        If Not (m_WorkPlane Is Nothing) Then
            Dim aPoint As New ComPoint
            CenterPoint = New ComPoint

            'Transform arc center point to work plane
            aPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_CurrentPoint(2))
            Utilities_Math.TransformPoint(m_Document, m_WorkPlane, aPoint, CenterPoint)
            ArcCenter(0) = CenterPoint.X
            ArcCenter(1) = CenterPoint.Y
            ArcCenter(2) = CenterPoint.Z

            'Set UV vectors of arc
            m_TPComplexArc.U.SetXyz(m_WorkPlane.Ux, m_WorkPlane.Uy, m_WorkPlane.Uz)
            m_TPComplexArc.V.SetXyz(m_WorkPlane.Vx, m_WorkPlane.Vy, m_WorkPlane.Vz)
        Else
            'WorkPlane is nothing (parent is nothing) -- use point as is
            ArcCenter(2) = m_CurrentPoint(2)

            'Set UV vectors of arc
            m_TPComplexArc.U.SetXyz(1.0, 0.0, 0.0)
            m_TPComplexArc.V.SetXyz(0.0, 1.0, 0.0)
        End If

        'Set nonvector properties of complex arc
        m_TPComplexArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), ArcCenter(2))
        m_TPComplexArc.DeltaZ = m_NextPoint(2) - m_CurrentPoint(2)
        m_TPComplexArc.StartParameter = Angle0
        m_TPComplexArc.EndParameter = Angle1
        m_TPComplexArc.MinorRadius = m_Radius
        m_TPComplexArc.MajorRadius = m_Radius

        m_TP.AuxCode = 0
        m_TP.data = m_TPComplexArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1

    End Sub

    ''' <summary>
    ''' Appends one item at the very end of the path with Add, then inserts an operation end item at
    ''' the insertion index.
    ''' </summary>
    Private Sub EndTechnology(ByRef NewOperation As Operation)

        m_TP.AuxCode = 0
        m_TP.data = Nothing
        m_TP.Type = CType(915, espToolPathItemType)
        NewOperation.ToolPath.Add(m_TP)

        m_TP.AuxCode = 0
        m_TP.data = Nothing
        m_TP.Type = espToolPathItemType.espOPERATIONEND
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub
    ''' <summary>
    ''' Inserts a four item property block: begin, the feedrate, the feed per tooth, and end. It
    ''' runs before the move that uses the new feed, so the block precedes that move.
    ''' </summary>
    Private Sub AddFeedrate(ByRef Op As Operation)

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espPROPERTIESBEGIN
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espFEEDRATEVALUE
        m_InsertTPI.ElementData(0) = m_Feedrate
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espFEEDRATEPERTOOTH
        ' Feed per tooth uses the spindle speed in force when the feed changes; a later speed
        ' change does not recompute it.
        m_InsertTPI.ElementData(0) = Utilities_Math.ComputeFeedRatePT(m_Feedrate, m_NumberOfFlutes, m_SpindleSpeed)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espPROPERTIESEND
        m_InsertTPI.data = Nothing
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

    End Sub

    ''' <summary>
    ''' Inserts a five item property block carrying the new spindle speed, the cutting speed and
    ''' m_Dwell, each insert advancing m_istart.
    ''' </summary>
    Private Sub AddSpindleSpeed(ByRef Op As Operation)

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espPROPERTIESBEGIN
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espSPINDLESPEED
        m_InsertTPI.ElementData(0) = m_SpindleSpeed
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espCUTSPEEDSPM
        ' Cutting speed is derived from tool diameter and spindle speed, with the document's unit
        ' system passed along.
        m_InsertTPI.ElementData(0) = Utilities_Math.ComputeCutSpeedSPM(m_ToolDiameter, m_SpindleSpeed, m_Document.SystemUnit)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espDWELL
        m_InsertTPI.ElementData(0) = m_Dwell
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espPROPERTIESEND
        m_InsertTPI.data = Nothing
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

    End Sub

    ''' <summary>
    ''' Wraps one flat point onto the cylinder of diameter m_WrapDiameter and returns seven values.
    ''' Slots 0 to 2 hold the wrapped position after the work plane transform. In non-Absolute mode
    ''' slot 3 is the wrap angle in degrees; in Absolute mode slots 3 to 5 are the radial tool
    ''' direction and slot 6 is an unwrapped rotation angle in radians. Absolute calls also update
    ''' m_LastAngle, so the order of calls matters.
    ''' </summary>
    Private Function WrapIt_PointElement(ByRef Point() As Single, Optional ByVal OutputType As String = "Absolute") As Single()
        Dim phi As Double
        Dim PlaneToWorld(0 To 15) As Single
        Dim WorldToPlane(0 To 15) As Single
        Dim WorkPlaneMatrix(0 To 15) As Single
        Dim axisVec(0 To 2) As Single
        Dim pointOut(2) As Single
        Dim axisLen, rotAngle As Single
        Dim Radius As Double
        Dim PointElement_out(6) As Single
        Dim PointElement_xyz(0 To 2) As Single
        Dim PointElement_ABC(0 To 2) As Single

        Radius = m_WrapDiameter / 2.0

        axisVec(0) = m_WrapAxis.X
        axisVec(1) = m_WrapAxis.Y
        axisVec(2) = m_WrapAxis.Z

        'Find optimal rotation vector from X-VECTOR to VectorB for 3 axis table
        Dim UnitXVector(0 To 2) As Single, testvector(0 To 2) As Single
        Dim testlength As Single
        UnitXVector(0) = 1.0
        UnitXVector(1) = 0.0
        UnitXVector(2) = 0.0
        ' The rotation turning world X onto the wrap axis is about X cross axis by the angle
        ' between them; for axis (0, 1, 0) that is a quarter turn about Z.
        Utilities_Math.Vec_Cross(UnitXVector, axisVec, testvector)
        testlength = Utilities_Math.Vec_Len(3, testvector)
        ' An axis along X gives a near-zero cross product, so Z is used instead, with an angle of
        ' zero, or of pi for an axis along negative X.
        If (testlength < 0.00001) Then
            testvector(0) = 0.0
            testvector(1) = 0.0
            testvector(2) = 1.0
        End If

        axisLen = Utilities_Math.Vec_Len(3, axisVec)
        Utilities_Math.Vec_Norm(3, testvector, testvector)
        rotAngle = System.Math.Acos(Utilities_Math.Vec_Dot(3, UnitXVector, axisVec) / axisLen)
        ' The two rotations use opposite angles, so applying one after the other returns a point
        ' to where it started.
        Utilities_Math.Trf_SetToRotation(PlaneToWorld, testvector, rotAngle)
        Utilities_Math.Trf_SetToRotation(WorldToPlane, testvector, -rotAngle)

        ' Without a work plane the last transform step is the identity.
        If Not (m_WorkPlane Is Nothing) Then
            Utilities_Math.Trf_FromPlaneToWorld(WorkPlaneMatrix, m_WorkPlane)
        Else
            Utilities_Math.Trf_SetToIdentity(WorkPlaneMatrix)
        End If


        ' After rotation, the flat Y is treated as arc length, phi = Y / radius, and Z is added to
        ' the radius as a height above the surface. For diameter 20 and a rotated point (x, 5, 0),
        ' phi is 0.5 rad, Y becomes about 4.794 and Z about 8.776.
        Utilities_Math.Trf_Apply(PlaneToWorld, Point, PointElement_xyz)
        'Transform point to cylindrical coordinates
        phi = PointElement_xyz(1) / Radius
        PointElement_xyz(1) = (PointElement_xyz(2) + Radius) * Math.Sin(phi)
        PointElement_xyz(2) = (PointElement_xyz(2) + Radius) * Math.Cos(phi)

        'Rotate back to problem (apply angle to plane coordinates
        Utilities_Math.Trf_Apply(WorldToPlane, PointElement_xyz, PointElement_ABC)
        Utilities_Math.Trf_Apply(WorkPlaneMatrix, PointElement_ABC, PointElement_out)

        ' Cylindrical and Polar both take this branch and get phi in degrees, so 0.5 rad gives
        ' about 28.65.
        If OutputType <> "Absolute" Then
            PointElement_out(3) = phi * 180.0 / Utilities_Math.vmlPI

            WrapIt_PointElement = PointElement_out
        Else
            ' The radial unit direction at phi goes through the same rotations, and the
            ' transformed origin is subtracted so the work plane's translation drops out and only
            ' a direction remains.
            Dim dotX, detX As Single

            PointElement_xyz(0) = 0.0
            PointElement_xyz(1) = Math.Sin(phi)
            PointElement_xyz(2) = Math.Cos(phi)
            ReDim pointOut(0 To 2)
            Utilities_Math.Trf_Apply(WorldToPlane, PointElement_xyz, PointElement_ABC)
            Utilities_Math.Trf_Apply(WorkPlaneMatrix, PointElement_ABC, pointOut)
            PointElement_xyz(0) = 0.0
            PointElement_xyz(1) = 0.0
            PointElement_xyz(2) = 0.0
            Utilities_Math.Trf_Apply(WorkPlaneMatrix, PointElement_xyz, PointElement_ABC)
            PointElement_out(3) = pointOut(0) - PointElement_ABC(0)
            PointElement_out(4) = pointOut(1) - PointElement_ABC(1)
            PointElement_out(5) = pointOut(2) - PointElement_ABC(2)
            ' On an inner diameter the tool faces the opposite way, so the direction is reversed.
            If Not m_WrapOuterDiameter Then
                PointElement_out(3) = -PointElement_out(3)
                PointElement_out(4) = -PointElement_out(4)
                PointElement_out(5) = -PointElement_out(5)
            End If

            Dim unitVector(0 To 2), VectorB(0 To 2) As Single
            ' Without a work plane, W is taken as world Z, matching the identity matrix used
            ' above.
            If Not (m_WorkPlane Is Nothing) Then
                unitVector(0) = m_WorkPlane.Wx
                unitVector(1) = m_WorkPlane.Wy
                unitVector(2) = m_WorkPlane.Wz
            Else
                unitVector(0) = 0.0
                unitVector(1) = 0.0
                unitVector(2) = 1.0
            End If
            ' Axis1 of the mill machine setup is crossed with the work plane W to get a second
            ' reference direction; the tool direction's components along W and along that vector
            ' give the rotation angle through Atan2.
            axisVec(0) = m_Document.MillMachineSetup.Axis1Ux
            axisVec(1) = m_Document.MillMachineSetup.Axis1Uy
            axisVec(2) = m_Document.MillMachineSetup.Axis1Uz

            Utilities_Math.Vec_Cross(axisVec, unitVector, VectorB)
            dotX = PointElement_out(3) * unitVector(0) + PointElement_out(4) * unitVector(1) + PointElement_out(5) * unitVector(2)
            detX = PointElement_out(3) * VectorB(0) + PointElement_out(4) * VectorB(1) + PointElement_out(5) * VectorB(2)

            Dim newAngle As Single
            newAngle = System.Math.Atan2(dotX, detX)
            ' Adds or subtracts whole turns while that brings newAngle closer to the last angle,
            ' so the rotary axis never jumps by a full turn. For a last angle of 3.0 and a new one
            ' of -3.0, adding 2 pi gives about 3.283, which is closer, and the loop stops there.
            If newAngle < m_LastAngle Then
                Do While (System.Math.Abs(newAngle - m_LastAngle) > System.Math.Abs(newAngle + 2.0 * Math.PI - m_LastAngle))
                    newAngle = newAngle + 2 * System.Math.PI
                Loop
            ElseIf (m_LastAngle > -1000.0 And newAngle > m_LastAngle) Then
                Do While (System.Math.Abs(newAngle - m_LastAngle) > System.Math.Abs(newAngle - 2.0 * Math.PI - m_LastAngle))
                    newAngle = newAngle - 2 * System.Math.PI
                Loop
            End If
            m_LastAngle = newAngle

            PointElement_out(6) = newAngle
            WrapIt_PointElement = PointElement_out
        End If


    End Function

    ''' <summary>
    ''' Inserts one wrapped rapid whose seven values are the Absolute wrap of m_NextPoint; the item
    ''' type is given as a number converted to espToolPathItemType.
    ''' </summary>
    Private Sub WrapIt_Rapid(ByRef NewOperation As Operation)
        Dim PointElement(0 To 6) As Single

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = CType(71, espToolPathItemType)

        PointElement = WrapIt_PointElement(m_NextPoint)

        m_InsertTPI.ElementData(0) = PointElement(0)
        m_InsertTPI.ElementData(1) = PointElement(1)
        m_InsertTPI.ElementData(2) = PointElement(2)
        m_InsertTPI.ElementData(3) = PointElement(3)
        m_InsertTPI.ElementData(4) = PointElement(4)
        m_InsertTPI.ElementData(5) = PointElement(5)
        m_InsertTPI.ElementData(6) = PointElement(6)

        NewOperation.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1
    End Sub

    ''' <summary>
    ''' Wrapped counterpart of AddStartPoint: the seven Absolute values of m_NextPoint go into
    ''' ElementData instead of a point object.
    ''' </summary>
    Private Sub WrapIt_StartPoint(ByRef NewOperation As Operation)
        Dim PointElement(0 To 6) As Single

        m_InsertTPI.AuxCode = -1
        m_InsertTPI.Type = espToolPathItemType.espOpenSTARTPOINT

        PointElement = WrapIt_PointElement(m_NextPoint)

        m_InsertTPI.ElementData(0) = PointElement(0)
        m_InsertTPI.ElementData(1) = PointElement(1)
        m_InsertTPI.ElementData(2) = PointElement(2)
        m_InsertTPI.ElementData(3) = PointElement(3)
        m_InsertTPI.ElementData(4) = PointElement(4)
        m_InsertTPI.ElementData(5) = PointElement(5)
        m_InsertTPI.ElementData(6) = PointElement(6)

        NewOperation.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

    End Sub

    ''' <summary>
    ''' Wrapped counterpart of AddEndPoint, with the same seven values taken from the final
    ''' m_NextPoint.
    ''' </summary>
    Private Sub WrapIt_EndPoint(ByRef NewOperation As Operation)
        Dim PointElement(0 To 6) As Single

        m_InsertTPI.AuxCode = -2
        m_InsertTPI.Type = espToolPathItemType.espOpenENDPOINT

        PointElement = WrapIt_PointElement(m_NextPoint)

        m_InsertTPI.ElementData(0) = PointElement(0)
        m_InsertTPI.ElementData(1) = PointElement(1)
        m_InsertTPI.ElementData(2) = PointElement(2)
        m_InsertTPI.ElementData(3) = PointElement(3)
        m_InsertTPI.ElementData(4) = PointElement(4)
        m_InsertTPI.ElementData(5) = PointElement(5)
        m_InsertTPI.ElementData(6) = PointElement(6)

        NewOperation.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1
    End Sub

    ''' <summary>
    ''' Inserts one wrapped linear move. Absolute and Polar both produce a non-circular move with
    ''' seven values for the start and seven for the end; Cylindrical produces a cylindrical move
    ''' holding X, angle in degrees and radius for each end, plus fixed start and end radius and
    ''' direction values.
    ''' </summary>
    Private Sub WrapIt_Linear(ByRef NewOperation As Operation, Optional ByVal OutputType As String = "Absolute")
        Dim PointElement(0 To 6) As Single

        m_InsertTPI.AuxCode = 0

        If OutputType <> "Cylindrical" Then
            m_InsertTPI.Type = espToolPathItemType.espCYCNONCIRCMOVE

            ' The start is wrapped before the end, so m_LastAngle carries from the start angle
            ' into the end angle and the end is brought to within half a turn of the start.
            PointElement = WrapIt_PointElement(m_CurrentPoint, "Absolute")
            m_InsertTPI.ElementData(0) = PointElement(0)
            m_InsertTPI.ElementData(1) = PointElement(1)
            m_InsertTPI.ElementData(2) = PointElement(2)
            m_InsertTPI.ElementData(3) = PointElement(3)
            m_InsertTPI.ElementData(4) = PointElement(4)
            m_InsertTPI.ElementData(5) = PointElement(5)
            m_InsertTPI.ElementData(6) = PointElement(6)
            PointElement = WrapIt_PointElement(m_NextPoint, "Absolute")
            ' End values go in slots 7 to 13, right after the seven start values.
            m_InsertTPI.ElementData(7) = PointElement(0)
            m_InsertTPI.ElementData(8) = PointElement(1)
            m_InsertTPI.ElementData(9) = PointElement(2)
            m_InsertTPI.ElementData(10) = PointElement(3)
            m_InsertTPI.ElementData(11) = PointElement(4)
            m_InsertTPI.ElementData(12) = PointElement(5)
            m_InsertTPI.ElementData(13) = PointElement(6)

        ElseIf OutputType = "Cylindrical" Then
            m_InsertTPI.Type = espToolPathItemType.espCYCYLINDRICALMOVE

            PointElement = WrapIt_PointElement(m_CurrentPoint, OutputType)
            'Normal point
            m_InsertTPI.ElementData(0) = PointElement(0)
            m_InsertTPI.ElementData(1) = PointElement(3)
            ' Radius is half the wrap diameter and is the same at both ends.
            m_InsertTPI.ElementData(2) = Me.m_WrapDiameter / 2.0         'Radius
            PointElement = WrapIt_PointElement(m_NextPoint, OutputType)
            m_InsertTPI.ElementData(6) = PointElement(0)
            m_InsertTPI.ElementData(7) = PointElement(3)
            m_InsertTPI.ElementData(8) = Me.m_WrapDiameter / 2.0         'Radius
            m_InsertTPI.ElementData(9) = Me.m_WrapDiameter / 2.0         'StartRadius
            m_InsertTPI.ElementData(10) = 1.0                           'StartDirection
            m_InsertTPI.ElementData(11) = 0.0                           'EndRadius
            m_InsertTPI.ElementData(12) = 0.0                           'EndDirection
            m_InsertTPI.ElementData(13) = 0.0                           'progressive cut
        End If

        NewOperation.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

    End Sub

    ''' <summary>
    ''' Breaks an arc into chords within vmlTolerance_Chord and emits each chord as a wrapped linear
    ''' move; the start and end Z are passed to GenerateArcLines as well.
    ''' </summary>
    Private Sub WrapIt_Arc(ByRef NewOperation As Operation, ByVal CCW As Boolean)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single
        Dim CircPoints(1) As EspritGeometry.ComPoint
        Dim i As Integer

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc

        If CCW Then
            Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
            Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        Else
            Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
            Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)
        End If

        Utilities_Math.GenerateArcLines(ArcCenter, m_Radius, Angle0, Angle1, m_CurrentPoint(2), m_NextPoint(2), Utilities_Math.vmlTolerance_Chord, CircPoints)


        ' The loop starts at index 1 and each chord runs from m_CurrentPoint, which begins at the
        ' arc start and then follows the chord ends; after the loop both points sit at the last
        ' chord end, ready for the caller's copy.
        For i = 1 To UBound(CircPoints)
            m_NextPoint(0) = CircPoints(i).X
            m_NextPoint(1) = CircPoints(i).Y
            m_NextPoint(2) = CircPoints(i).Z

            Me.WrapIt_Linear(NewOperation, m_OutputType)
            m_CurrentPoint(0) = m_NextPoint(0)
            m_CurrentPoint(1) = m_NextPoint(1)
            m_CurrentPoint(2) = m_NextPoint(2)
        Next

    End Sub

    ''' <summary>
    ''' Adds a clockwise planar arc in record coordinates with world X and Y as U and V; a Z change
    ''' beyond vmlTolerance_Zero sends it to AddHelixCWMove_Linear instead.
    ''' </summary>
    Private Sub AddArcCWMove(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single

        'Check for helical arc
        If Math.Abs(m_CurrentPoint(2) - m_NextPoint(2)) > Utilities_Math.vmlTolerance_Zero Then
            AddHelixCWMove_Linear(NewOperation)
            Exit Sub
        End If

        Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Set nonvector properties of arc
        'Set UV vectors of arc
        m_TPArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_NextPoint(2))
        m_TPArc.StartAngle = Angle0
        m_TPArc.EndAngle = Angle1
        m_TPArc.Radius = m_Radius
        m_TPArc.U.X = 1.0
        m_TPArc.U.Y = 0.0
        m_TPArc.U.Z = 0.0
        m_TPArc.V.X = 0.0
        m_TPArc.V.Y = 1.0
        m_TPArc.V.Z = 0.0

        m_TP.AuxCode = 0
        m_TP.data = m_TPArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub
    ''' <summary>
    ''' Counter-clockwise version of AddArcCWMove; helical cases go to AddHelixCCWMove_Linear.
    ''' </summary>
    Private Sub AddArcCCWMove(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single

        'Check for helical arc
        If Math.Abs(m_CurrentPoint(2) - m_NextPoint(2)) > Utilities_Math.vmlTolerance_Zero Then
            AddHelixCCWMove_Linear(NewOperation)
            Exit Sub
        End If

        Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Set nonvector properties of arc
        'Set UV vectors of arc
        m_TPArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_NextPoint(2))
        m_TPArc.StartAngle = Angle0
        m_TPArc.EndAngle = Angle1
        m_TPArc.Radius = m_Radius
        m_TPArc.U.X = 1.0
        m_TPArc.U.Y = 0.0
        m_TPArc.U.Z = 0.0
        m_TPArc.V.X = 0.0
        m_TPArc.V.Y = 1.0
        m_TPArc.V.Z = 0.0

        m_TP.AuxCode = 0
        m_TP.data = m_TPArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub

    ''' <summary>
    ''' Approximates a clockwise helix with chord points from GenerateArcLines and adds each chord
    ''' through AddLinearMove, so the work plane transform and espPOCKET_5X routing apply to every
    ''' chord.
    ''' </summary>
    Private Sub AddHelixCWMove_Linear(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc
        Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Generate helical curve with linear steps
        Dim ArcPoints(0) As EspritGeometry.ComPoint
        Utilities_Math.GenerateArcLines(ArcCenter, m_Radius, Angle0, Angle1, m_CurrentPoint(2), m_NextPoint(2), Utilities_Math.vmlTolerance_Chord, ArcPoints)
        Dim iarc As Integer

        ' Each pass moves m_NextPoint to the next chord point and, once the segment is added,
        ' copies it into m_CurrentPoint so the next chord starts there.
        For iarc = 1 To UBound(ArcPoints)
            m_NextPoint(0) = ArcPoints(iarc).X
            m_NextPoint(1) = ArcPoints(iarc).Y
            m_NextPoint(2) = ArcPoints(iarc).Z
            AddLinearMove(NewOperation)
            m_CurrentPoint(0) = m_NextPoint(0)
            m_CurrentPoint(1) = m_NextPoint(1)
            m_CurrentPoint(2) = m_NextPoint(2)
        Next
    End Sub
    ''' <summary>
    ''' Counter-clockwise counterpart of AddHelixCWMove_Linear, passing the end points to the center
    ''' routine in their natural order.
    ''' </summary>
    Private Sub AddHelixCCWMove_Linear(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single
        Dim iarc As Integer

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc

        Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Generate helical curve with linear steps
        Dim ArcPoints(1) As EspritGeometry.ComPoint


        Utilities_Math.GenerateArcLines(ArcCenter, m_Radius, Angle0, Angle1, m_CurrentPoint(2), m_NextPoint(2), Utilities_Math.vmlTolerance_Chord, ArcPoints)

        For iarc = 1 To UBound(ArcPoints)
            m_NextPoint(0) = ArcPoints(iarc).X
            m_NextPoint(1) = ArcPoints(iarc).Y
            m_NextPoint(2) = ArcPoints(iarc).Z
            AddLinearMove(NewOperation)
            m_CurrentPoint(0) = m_NextPoint(0)
            m_CurrentPoint(1) = m_NextPoint(1)
            m_CurrentPoint(2) = m_NextPoint(2)
        Next

    End Sub

    ''' <summary>
    ''' Writes a counter-clockwise helix as one complex arc in record coordinates with world X and Y
    ''' as U and V; no work plane transform is applied.
    ''' </summary>
    Private Sub AddHelixCCWMove(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc

        Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Set nonvector properties of complex arc
        'Set UV vectors of arc
        m_TPComplexArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_CurrentPoint(2))
        m_TPComplexArc.DeltaZ = m_NextPoint(2) - m_CurrentPoint(2)
        m_TPComplexArc.StartParameter = Angle0
        m_TPComplexArc.EndParameter = Angle1
        m_TPComplexArc.MinorRadius = m_Radius
        m_TPComplexArc.MajorRadius = m_Radius
        m_TPComplexArc.U.SetXyz(1.0, 0.0, 0.0)
        m_TPComplexArc.V.SetXyz(0.0, 1.0, 0.0)

        m_TP.AuxCode = 0
        m_TP.data = m_TPComplexArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub
    ''' <summary>
    ''' Clockwise counterpart of AddHelixCCWMove; the end points are swapped only for the center
    ''' computation.
    ''' </summary>
    Private Sub AddHelixCWMove(ByRef NewOperation As Operation)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single

        'Elliptical arcs are only valid in plane of construction
        'Z must be the same at the start and end point for a valid arc

        Utilities_Math.ComputeCenter_CCW(2, m_NextPoint, m_CurrentPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        'Set nonvector properties of complex arc
        'Set UV vectors of arc
        m_TPComplexArc.CenterPoint.SetXyz(ArcCenter(0), ArcCenter(1), m_CurrentPoint(2))
        m_TPComplexArc.DeltaZ = m_NextPoint(2) - m_CurrentPoint(2)
        m_TPComplexArc.StartParameter = Angle0
        m_TPComplexArc.EndParameter = Angle1
        m_TPComplexArc.MinorRadius = m_Radius
        m_TPComplexArc.MajorRadius = m_Radius
        m_TPComplexArc.U.SetXyz(1.0, 0.0, 0.0)
        m_TPComplexArc.V.SetXyz(0.0, 1.0, 0.0)

        m_TP.AuxCode = 0
        m_TP.data = m_TPComplexArc
        m_TP.Type = espToolPathItemType.espARCMOVE
        NewOperation.ToolPath.Insert(m_istart, m_TP)
        m_istart = m_istart + 1
    End Sub


    ''' <summary>
    ''' Calls Remove on the operation with a fixed argument and then closes its tool path.
    ''' </summary>
    Private Sub SimpleModifyExistingToolPath(ByRef NewOperation As Operation)

        NewOperation.Remove(11)
        NewOperation.ToolPath.Close()

    End Sub

    ''' <summary>
    ''' Inserts a fixed path: a start point at Z 10, rapids over to (-1, 1) and down to Z 5, a feed
    ''' down to Z 0, a non-circular move 10 along X, two linear moves, a rapid back up to Z 10 and
    ''' the end point.
    ''' </summary>
    Private Sub CreateDummyTestPath_long(ByRef Op As Operation)
        Dim Point() As Single
        Dim BottomPoint() As Single
        Dim TopPoint() As Single
        Dim tpi As ToolPathItem
        Dim z1, z0, zc As Double

        Op.Name = Op.Name & "...edit"
        tpi = New ToolPathItem
        Dim ComArc As New ComArc
        Dim ComPoint As New ComPoint
        Dim ComSegment As New ComSegment
        z1 = 10.0
        z0 = 5.0
        zc = 0.0

        ReDim Point(1)
        ReDim TopPoint(1)
        ReDim BottomPoint(1)
        TopPoint(0) = -1
        TopPoint(1) = 1
        BottomPoint(0) = -1
        BottomPoint(1) = -1

        ComPoint.SetXyz(0.0, 0.0, z1)
        tpi.AuxCode = -1
        tpi.data = ComPoint
        tpi.Type = espToolPathItemType.espOpenSTARTPOINT
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(0, 0, z1)
        ComSegment.EndPoint.SetXyz(TopPoint(0), TopPoint(1), z1)
        tpi.AuxCode = 1         'Rapid moves
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espRAPIDMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0), TopPoint(1), z1)
        ComSegment.EndPoint.SetXyz(TopPoint(0), TopPoint(1), z0)
        tpi.AuxCode = 1         'Rapid moves
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espRAPIDMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0), TopPoint(1), z0)
        ComSegment.EndPoint.SetXyz(TopPoint(0), TopPoint(1), zc)
        tpi.AuxCode = 0
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espLINEARMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0), TopPoint(1), zc)
        ComSegment.EndPoint.SetXyz(TopPoint(0) + 10, TopPoint(1), zc)
        tpi.AuxCode = 0
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espCYCNONCIRCMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0) + 10, TopPoint(1), zc)
        ComSegment.EndPoint.SetXyz(TopPoint(0) + 10, TopPoint(1) + 10, zc)
        tpi.AuxCode = 0
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espLINEARMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0) + 10, TopPoint(1) + 10, zc)
        ComSegment.EndPoint.SetXyz(TopPoint(0) + 20, TopPoint(1) + 20, zc)
        tpi.AuxCode = 0
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espLINEARMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ' The retract starts where the last linear move ended, at (19, 21).
        BottomPoint(0) = TopPoint(0) + 20
        BottomPoint(1) = TopPoint(1) + 20

        ComSegment.StartPoint.SetXyz(BottomPoint(0), BottomPoint(1), zc)
        ComSegment.EndPoint.SetXyz(BottomPoint(0), BottomPoint(1), z1)
        tpi.AuxCode = 1
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espRAPIDMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1
        ComPoint.SetXyz(BottomPoint(0), BottomPoint(1), z1)
        tpi.AuxCode = -2
        tpi.data = ComPoint
        tpi.Type = espToolPathItemType.espOpenENDPOINT
        Op.ToolPath.Insert(m_istart, tpi)


        tpi = Nothing
        ComArc = Nothing
        ComPoint = Nothing
        ComSegment = Nothing
    End Sub
    ''' <summary>
    ''' Drives the wrapped methods directly: a start point 50 above (100, 5), a rapid down to Z 0,
    ''' one Absolute wrapped linear move to (0, 5), a rapid back up to 50 and the end point.
    ''' </summary>
    Private Sub CreateDummyTestPath_WrapContour(ByRef Op As Operation)
        Dim DepthZ As Double = 100.0
        Dim StartPoint(0 To 2) As Double
        Dim EndPoint(0 To 2) As Double

        StartPoint(0) = DepthZ
        StartPoint(1) = 5.0
        StartPoint(2) = 0.0
        EndPoint(0) = 0.0
        EndPoint(1) = 5.0
        EndPoint(2) = 0.0

        'Enter engage moves
        m_NextPoint(0) = StartPoint(0)
        m_NextPoint(1) = StartPoint(1)
        m_NextPoint(2) = 50.0
        WrapIt_StartPoint(Op)
        m_NextPoint(0) = StartPoint(0)
        m_NextPoint(1) = StartPoint(1)
        m_NextPoint(2) = StartPoint(2)
        WrapIt_Rapid(Op)
        ' m_CurrentPoint is set by hand because WrapIt_Linear reads it as the start of the move.
        m_CurrentPoint(0) = StartPoint(0)
        m_CurrentPoint(1) = StartPoint(1)
        m_CurrentPoint(2) = StartPoint(2)
        m_NextPoint(0) = EndPoint(0)
        m_NextPoint(1) = EndPoint(1)
        m_NextPoint(2) = EndPoint(2)
        WrapIt_Linear(Op, "Absolute")

        m_NextPoint(0) = EndPoint(0)
        m_NextPoint(1) = EndPoint(1)
        m_NextPoint(2) = 50.0
        WrapIt_Rapid(Op)
        m_NextPoint(0) = EndPoint(0)
        m_NextPoint(1) = EndPoint(1)
        m_NextPoint(2) = 50.0
        WrapIt_EndPoint(Op)
    End Sub
    ''' <summary>
    ''' Builds a closed rectangle 100 long and 10 wide on the flat pattern, starting at (0, -5), and
    ''' wraps each side with the array overload of WrapIt_Linear, passing 10 as the diameter.
    ''' </summary>
    Private Sub CreateDummyTestPath_WrapPocket(ByRef Op As Operation)
        Dim DepthZ As Double = 10.0
        Dim Radius As Double = 10.0
        Dim StartPoint(0 To 2) As Double
        Dim EndPoint(0 To 2) As Double
        Dim Width As Double = 100.0

        StartPoint(0) = 0.0
        StartPoint(1) = -Radius / 2.0
        StartPoint(2) = 0.0
        EndPoint(0) = Width
        EndPoint(1) = StartPoint(1)
        EndPoint(2) = 0.0

        ' This overload only fills m_InsertTPI, so every side is followed by an explicit insert.
        WrapIt_Linear(StartPoint, EndPoint, DepthZ)

        'Enter engage moves
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        ' The approach comes from the first wrapped start in slots 0 to 2: a start point 50 above
        ' it, then a rapid down, both inserted before the first side so the order is approach,
        ' then cut.
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        AddStartPoint(Op)
        m_CurrentPoint(0) = m_InsertTPI.ElementData(0)
        m_CurrentPoint(1) = m_InsertTPI.ElementData(1)
        m_CurrentPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2)
        AddRapidMove(Op)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        ' Sides run from (100, -5) to (100, 5), back to (0, 5) and down to (0, -5); each call
        ' starts from the previous side's end.
        StartPoint(0) = EndPoint(0)
        StartPoint(1) = EndPoint(1) + Radius
        WrapIt_Linear(EndPoint, StartPoint, DepthZ)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        EndPoint(0) = StartPoint(0) - Width
        EndPoint(1) = StartPoint(1)
        WrapIt_Linear(StartPoint, EndPoint, DepthZ)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        StartPoint(0) = EndPoint(0)
        StartPoint(1) = EndPoint(1) - Radius
        WrapIt_Linear(EndPoint, StartPoint, DepthZ)
        Op.ToolPath.Insert(m_istart, m_InsertTPI)
        m_istart = m_istart + 1

        ' The retract starts at the last wrapped end point, held in slots 7 to 9.
        m_CurrentPoint(0) = m_InsertTPI.ElementData(7)
        m_CurrentPoint(1) = m_InsertTPI.ElementData(8)
        m_CurrentPoint(2) = m_InsertTPI.ElementData(9)

        m_NextPoint(0) = m_InsertTPI.ElementData(7)
        m_NextPoint(1) = m_InsertTPI.ElementData(8)
        m_NextPoint(2) = m_InsertTPI.ElementData(9) + 50.0
        AddRapidMove(Op)

        m_NextPoint(0) = m_InsertTPI.ElementData(7)
        m_NextPoint(1) = m_InsertTPI.ElementData(8)
        m_NextPoint(2) = m_InsertTPI.ElementData(9) + 50.0
        AddEndPoint(Op)


    End Sub
    ''' <summary>
    ''' Approaches a circle of radius 5 centred at (50, 10) on the flat pattern and cuts it with
    ''' four counter-clockwise WrapIt_Arc calls on a diameter of 10, resetting the target
    ''' coordinates between calls.
    ''' </summary>
    Private Sub CreateDummyTestPath_WrapContour_Arc(ByRef Op As Operation)
        Dim DepthZ As Double = 10.0
        Dim StartPoint(0 To 2) As Double
        Dim EndPoint(0 To 2) As Double
        Dim Radius As Double = 5.0
        Dim OriginPoint(0 To 1) As Double

        OriginPoint(0) = 50.0
        OriginPoint(1) = 10.0
        StartPoint(0) = OriginPoint(0) + Radius
        StartPoint(1) = OriginPoint(1)
        StartPoint(2) = 0.0
        EndPoint(0) = OriginPoint(0)
        EndPoint(1) = OriginPoint(1) + Radius
        EndPoint(2) = 0.0

        ' Fills m_InsertTPI only to supply the wrapped approach coordinates; this move itself is
        ' not inserted.
        WrapIt_Linear(StartPoint, EndPoint, DepthZ)

        'Enter engage moves
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        AddStartPoint(Op)
        m_CurrentPoint(0) = m_InsertTPI.ElementData(0)
        m_CurrentPoint(1) = m_InsertTPI.ElementData(1)
        m_CurrentPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2)
        AddRapidMove(Op)

        ' WrapIt_Arc overwrites the elements of both arrays, so after each call they hold the last
        ' chord's start and end.
        WrapIt_Arc(Op, DepthZ, StartPoint, EndPoint, Radius)
        StartPoint(0) = OriginPoint(0) - Radius
        StartPoint(1) = OriginPoint(1)
        WrapIt_Arc(Op, DepthZ, EndPoint, StartPoint, Radius)
        EndPoint(0) = OriginPoint(0)
        EndPoint(1) = OriginPoint(1) - Radius
        WrapIt_Arc(Op, DepthZ, StartPoint, EndPoint, Radius)

        StartPoint(0) = OriginPoint(0) + Radius
        StartPoint(1) = OriginPoint(1)
        WrapIt_Arc(Op, DepthZ, EndPoint, StartPoint, Radius)

        StartPoint(0) = OriginPoint(0) + Radius
        StartPoint(1) = OriginPoint(1)
        StartPoint(2) = 0.0
        EndPoint(0) = OriginPoint(0)
        EndPoint(1) = OriginPoint(1) + Radius
        EndPoint(2) = 0.0

        ' Again only supplies coordinates, this time for the retract above the wrapped start in
        ' slots 0 to 2.
        WrapIt_Linear(StartPoint, EndPoint, DepthZ)

        'Enter engage moves
        m_CurrentPoint(0) = m_InsertTPI.ElementData(0)
        m_CurrentPoint(1) = m_InsertTPI.ElementData(1)
        m_CurrentPoint(2) = m_InsertTPI.ElementData(2)
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        AddRapidMove(Op)
        m_NextPoint(0) = m_InsertTPI.ElementData(0)
        m_NextPoint(1) = m_InsertTPI.ElementData(1)
        m_NextPoint(2) = m_InsertTPI.ElementData(2) + 50.0
        AddEndPoint(Op)
    End Sub
    ''' <summary>
    ''' Fills m_InsertTPI with a non-circular move between two flat points wrapped on a cylinder of
    ''' the given diameter, without inserting it. Y is treated as arc length, theta = Y / radius; X
    ''' is kept, Y and Z become the point on the surface, I J K the radial unit vector, and the last
    ''' slot of each end holds theta plus vmlPI / 2. Input Z is ignored, so every point lies on the
    ''' surface.
    ''' </summary>
    Private Sub WrapIt_Linear(ByRef StartPt As Double(), ByRef EndPt As Double(), ByVal Diameter As Double)
        Dim StartTheta, EndTheta As Double
        Dim StartCosine, EndCosine As Double
        Dim StartSine, EndSine As Double
        Dim Radius As Double

        ' For diameter 10 and Y -5, theta is -1, the wrapped Y is about -4.207 and Z about 2.702.
        Radius = Diameter / 2.0
        StartTheta = StartPt(1) / Radius
        EndTheta = EndPt(1) / Radius
        StartCosine = System.Math.Cos(StartTheta)
        StartSine = System.Math.Sin(StartTheta)
        EndCosine = System.Math.Cos(EndTheta)
        EndSine = System.Math.Sin(EndTheta)

        m_InsertTPI.AuxCode = 0
        m_InsertTPI.Type = espToolPathItemType.espCYCNONCIRCMOVE

        m_InsertTPI.ElementData(0) = StartPt(0)                 'X
        m_InsertTPI.ElementData(1) = StartSine * Radius        'Y
        m_InsertTPI.ElementData(2) = StartCosine * Radius        'Z
        m_InsertTPI.ElementData(3) = 0.0                        'I
        m_InsertTPI.ElementData(4) = StartSine                  'J
        m_InsertTPI.ElementData(5) = StartCosine                'K
        m_InsertTPI.ElementData(6) = StartTheta + Utilities_Math.vmlPI / 2.0  'angle from Path Editor

        m_InsertTPI.ElementData(7) = EndPt(0)                  'X
        m_InsertTPI.ElementData(8) = EndSine * Radius           'Y 
        m_InsertTPI.ElementData(9) = EndCosine * Radius         'Z
        m_InsertTPI.ElementData(10) = 0.0                       'I
        m_InsertTPI.ElementData(11) = EndSine                   'J
        m_InsertTPI.ElementData(12) = EndCosine                 'K
        m_InsertTPI.ElementData(13) = EndTheta + Utilities_Math.vmlPI / 2.0   'angle from Path Editor

    End Sub

    ''' <summary>
    ''' Cuts a counter-clockwise arc of the given radius from StartPt to EndPt as wrapped chords,
    ''' inserting one non-circular move per chord. It sets m_Radius, m_CurrentPoint and m_NextPoint,
    ''' and overwrites the elements of StartPt and EndPt, so the caller's arrays end up holding the
    ''' last chord's start and end.
    ''' </summary>
    Private Sub WrapIt_Arc(ByRef Op As Operation, ByVal Diameter As Double, ByRef StartPt As Double(), ByRef EndPt As Double(), ByVal Radius As Double)
        Dim Angle0, Angle1 As Single
        Dim ArcCenter(2) As Single
        Dim CircPoints(1) As EspritGeometry.ComPoint
        Dim i As Integer

        m_Radius = Radius
        m_CurrentPoint(0) = StartPt(0)
        m_CurrentPoint(1) = StartPt(1)
        m_CurrentPoint(2) = StartPt(2)
        m_NextPoint(0) = EndPt(0)
        m_NextPoint(1) = EndPt(1)
        m_NextPoint(2) = EndPt(2)

        Utilities_Math.ComputeCenter_CCW(2, m_CurrentPoint, m_NextPoint, m_Radius, ArcCenter)
        Utilities_Math.ComputeAngles_CCW(2, ArcCenter, m_CurrentPoint, m_NextPoint, m_Radius, Angle0, Angle1)

        Utilities_Math.GenerateArcLines(ArcCenter, m_Radius, Angle0, Angle1, m_CurrentPoint(2), m_NextPoint(2), Utilities_Math.vmlTolerance_Chord, CircPoints)


        ' Each chord runs from point i - 1 to point i, so point 0 serves as the start of the first
        ' chord.
        For i = 1 To UBound(CircPoints)
            StartPt(0) = CircPoints(i - 1).X
            StartPt(1) = CircPoints(i - 1).Y
            StartPt(2) = CircPoints(i - 1).Z
            EndPt(0) = CircPoints(i).X
            EndPt(1) = CircPoints(i).Y
            EndPt(2) = CircPoints(i).Z

            WrapIt_Linear(StartPt, EndPt, Diameter)
            Op.ToolPath.Insert(m_istart, m_InsertTPI)
            m_istart = m_istart + 1
        Next

    End Sub

    ''' <summary>
    ''' Inserts a start point at (-100, 100, 500), one linear move to (-100, -100, 500) and an end
    ''' point there, then closes the path.
    ''' </summary>
    Private Sub CreateDummyTestPath(ByRef Op As Operation)
        Dim Point() As Single
        Dim BottomPoint() As Single
        Dim TopPoint() As Single
        Dim DepthZ As Double
        Dim tpi As ToolPathItem
        tpi = New ToolPathItem


        Dim ComArc As New ComArc
        Dim ComPoint As New ComPoint
        Dim ComSegment As New ComSegment
        Dim radius As Double = 100.0
        Dim zcenter As Double = 0.0

        DepthZ = 500.0

        ReDim Point(1)
        ReDim TopPoint(1)
        ReDim BottomPoint(1)
        TopPoint(0) = -100.0
        TopPoint(1) = 100.0
        BottomPoint(0) = -100.0
        BottomPoint(1) = -100.0

        ComPoint.SetXyz(TopPoint(0), TopPoint(1), DepthZ)
        tpi.AuxCode = -1
        tpi.data = ComPoint
        tpi.Type = espToolPathItemType.espOpenSTARTPOINT
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComSegment.StartPoint.SetXyz(TopPoint(0), TopPoint(1), DepthZ)
        ComSegment.EndPoint.SetXyz(BottomPoint(0), BottomPoint(1), DepthZ)
        tpi.AuxCode = 0
        tpi.data = ComSegment
        tpi.Type = espToolPathItemType.espLINEARMOVE
        Op.ToolPath.Insert(m_istart, tpi)
        m_istart = m_istart + 1

        ComPoint.SetXyz(BottomPoint(0), BottomPoint(1), DepthZ)


        tpi.AuxCode = -2
        tpi.data = ComPoint
        tpi.Type = espToolPathItemType.espOpenENDPOINT
        Op.ToolPath.Insert(m_istart, tpi)
        tpi = Nothing
        ComArc = Nothing
        ComPoint = Nothing
        ComSegment = Nothing



        Op.ToolPath.Close()

    End Sub

End Class
