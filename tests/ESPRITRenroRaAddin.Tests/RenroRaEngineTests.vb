Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ESPRITRenroRaAddin
Imports EspritConstants

' The engine jobs through the add-in's own Declares (Private to the forms, so reached by reflection; the forms'
' job routines need the host), with the files in the formats the add-in writes and the record file read back
' as ConvertRenroraRecords reads it.
Public Class RenroRaEngineTests
    Implements IDisposable

    Private ReadOnly m_Dir As String = Path.Combine(Path.GetTempPath(), "RenroRaEngineTests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Dir, True)
    End Sub

    ' 2D pocket: a 40 x 30 boundary with a 10 x 10 island; the tool centre keeps the tool radius plus the
    ' XY stock to leave from both, and the last level is the total depth less the Z stock to leave.
    <Fact>
    Public Sub PocketJobCutsInsideBoundaryAndOutsideIsland()
        Dim parameters As New RenroraParameters(espUnitType.espMetric, VMU_OperationType.MillPocket_2X)
        parameters.setParameter(VMU_Parameter.Tool_Diameter, 4.0)
        parameters.setParameter(VMU_Parameter.Stepover, 1.5)
        parameters.setParameter(VMU_Parameter.Depth_Of_Cut, 2.0)
        parameters.setParameter(VMU_Parameter.Total_Depth, 4.0)
        parameters.setParameter(VMU_Parameter.XY_StockToLeave, 0.5)
        parameters.setParameter(VMU_Parameter.Z_StockToLeave, 0.5)
        Dim xml = Path.Combine(m_Dir, "EspritToRenrora.xml"), dxf = Path.Combine(m_Dir, "EspritToRenrora.dxf")
        parameters.OutputToFile(xml)
        WriteDxf(dxf, {New Double() {0, 0, 40, 0, 40, 30, 0, 30}, New Double() {15, 10, 25, 10, 25, 20, 15, 20}})

        Dim moves = RunJob(GetType(frm2dMillPocket), Engine(GetType(frm2dMillPocket), "submitRenroRa2dJobXMLDXF", xml, dxf, 0))

        Dim r = 2.5, leftOfIsland = False, rightOfIsland = False
        Dim cuts = CutPoints(moves).Where(Function(c) c(2) < 0).ToList()
        For Each c In cuts
            Dim x = c(0), y = c(1)
            Assert.InRange(x, r - 0.001, 40 - r + 0.001)
            Assert.InRange(y, r - 0.001, 30 - r + 0.001)
            Assert.True(Math.Sqrt(Math.Max(15 - x, Math.Max(0, x - 25)) ^ 2 + Math.Max(10 - y, Math.Max(0, y - 20)) ^ 2) >= r - 0.001, $"({x}, {y}) is on the island")
            If y > 10 AndAlso y < 20 Then leftOfIsland = leftOfIsland Or x < 15 : rightOfIsland = rightOfIsland Or x > 25
        Next
        Assert.True(cuts.Count > 0 AndAlso leftOfIsland AndAlso rightOfIsland)
        Assert.Equal(-3.5, moves.Where(Function(m) m(0) = 1).Min(Function(m) m(3)), 3)
    End Sub

    ' 3D roughing: a 30 x 20 x 5 part with a 10 x 10 boss 4 high, in a 14 high stock; no boundary file, as the
    ' add-in passes its path when it has no boundary chains. The tool cuts stock but stays the stock to leave
    ' above the part (above the boss wherever the tool reaches over it), down to within two depth steps of it.
    <Fact>
    Public Sub RoughingJobCutsAbovePart()
        Dim parameters As New RenroraParameters(espUnitType.espMetric, VMU_OperationType.MillRough_3X)
        parameters.setParameter(VMU_Parameter.Tool_Diameter, 6.0)
        parameters.setParameter(VMU_Parameter.Stepover, 2.0)
        parameters.setParameter(VMU_Parameter.Depth_Of_Cut, 2.0)
        parameters.setParameter(VMU_Parameter.StockToLeave, 0.5)
        Dim xml = Path.Combine(m_Dir, "EspritToRenrora.xml"), part = Path.Combine(m_Dir, "part0.stl"), stock = Path.Combine(m_Dir, "stock0.stl")
        parameters.OutputToFile(xml)
        File.WriteAllText(part, "solid part" & vbLf & Box(0, 0, 0, 30, 20, 5) & Box(10, 5, 5, 20, 15, 9) & "endsolid part" & vbLf)
        File.WriteAllText(stock, "solid stock" & vbLf & Box(0, 0, 0, 30, 20, 14) & "endsolid stock" & vbLf)

        Dim form = GetType(frm3AxisMillRough)
        Dim moves = RunJob(form, Engine(form, "submitRenroRa3dJobXMLSTLDXFArrays", xml, 1, {part}, 1, {stock}, 0, Nothing, Path.Combine(m_Dir, "EspritToRenrora_Boundary.dxf"), 0))

        Dim cuts = CutPoints(moves), overBoss = 0
        For Each c In cuts
            Dim nearBoss = Math.Sqrt(Math.Max(10 - c(0), Math.Max(0, c(0) - 20)) ^ 2 + Math.Max(5 - c(1), Math.Max(0, c(1) - 15)) ^ 2) < 3
            Assert.True(c(2) >= If(nearBoss, 9.5, 5.5) - 0.001, $"({c(0)}, {c(1)}, {c(2)}) is in the part")
            If nearBoss Then overBoss += 1
        Next
        Assert.True(overBoss > 0)
        Assert.InRange(cuts.Min(Function(c) c(2)), 5.5, 5.5 + 2 * 2.0)
    End Sub

    ' A job id that the engine never gave: a negative code, no record file, and a message for the code.
    <Fact>
    Public Sub UnknownJobIdGivesNegativeCodeAndMessage()
        Dim records = Path.Combine(m_Dir, "RenroraRecords")
        Dim code As Integer = Engine(GetType(frm3AxisMillRough), "getToolpathRecordsBinaryFile", 99999, records)
        Dim msgText(1024) As Char
        Engine(GetType(RenroraParameters).Assembly.GetType("ESPRITRenroRaAddin.Utilities_General"), "getErrorMessageFromId", code, msgText)

        Assert.True(code < 0)
        Assert.False(File.Exists(records))
        Assert.NotEmpty(New String(msgText).TrimEnd(ChrW(0)))
    End Sub

    Private Shared Function Engine(declaringType As Type, name As String, ParamArray args() As Object) As Object
        Return declaringType.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Function

    ' As the forms do after a submit: the progress dialog, then the record file; returns the moves read back.
    Private Function RunJob(form As Type, jobId As Integer) As List(Of Single())
        Dim records = Path.Combine(m_Dir, "RenroraRecords")
        Assert.True(jobId >= 0, $"job id {jobId}")
        Engine(form, "displayProgressDialogForJobId", jobId)
        Dim count As Integer = Engine(form, "getToolpathRecordsBinaryFile", jobId, records)
        Assert.True(count > 0, $"record count {count}")
        Return ReadRecords(records, count)
    End Function

    ' The record file as ConvertRenroraRecords reads it: Int16 version, Int32 count, then records (mask byte,
    ' modal X/Y/Z, R for arcs, F for feed moves; other bytes: spindle speed or skipped data). Moves as {kind, x, y, z}.
    Private Shared Function ReadRecords(file As String, count As Integer) As List(Of Single())
        Dim moves As New List(Of Single()), p(2) As Single
        Using reader As New BinaryReader(IO.File.OpenRead(file))
            reader.ReadInt16()
            Assert.Equal(count, reader.ReadInt32())
            For i = 1 To count
                Dim mask As Integer = reader.ReadByte()
                If (mask And &H80) = 0 Then
                    Dim n = reader.ReadInt32()
                    If mask <> 4 Then reader.ReadBytes(n)
                    Continue For
                End If
                For k = 0 To 2
                    If (mask And (&H40 >> k)) <> 0 Then p(k) = reader.ReadSingle()
                Next
                If (mask And 3) >= 2 AndAlso (mask And &H8) <> 0 Then reader.ReadSingle()
                If (mask And 3) >= 1 AndAlso (mask And &H4) <> 0 Then reader.ReadSingle()
                moves.Add({mask And 3, p(0), p(1), p(2)})
            Next
            Assert.Equal(reader.BaseStream.Length, reader.BaseStream.Position)
        End Using
        Return moves
    End Function

    ' Points {x, y, z} every twentieth of each feed move.
    Private Shared Function CutPoints(moves As List(Of Single())) As List(Of Double())
        Dim points As New List(Of Double())
        For i = 1 To moves.Count - 1
            If moves(i)(0) <> 1 Then Continue For
            For t = 0 To 20
                points.Add(Enumerable.Range(1, 3).Select(Function(k) moves(i - 1)(k) + t / 20 * (moves(i)(k) - moves(i - 1)(k))).ToArray())
            Next
        Next
        Return points
    End Function

    ' Closed polygons (x0, y0, x1, y1, ...) as Utilities_IO.OutputGeometry writes chains: one PART-LOOP-k layer
    ' per chain, LINE entities with the RENRORA extended data, every value on its own line through PrintLine.
    Private Shared Sub WriteDxf(file As String, loops()() As Double)
        Dim f = FreeFile()
        FileOpen(f, file, OpenMode.Output)
        For Each v In New Object() {0, "SECTION", 2, "TABLES", 0, "TABLE", 2, "LAYER", 70, loops.Length * 2}
            PrintLine(f, v)
        Next
        For k = 0 To loops.Length - 1
            For Each v In New Object() {0, "LAYER", 2, "PART-LOOP-" & k, 0, "LAYER", 2, "MATERIAL-LOOP-" & k}
                PrintLine(f, v)
            Next
        Next
        For Each v In New Object() {0, "ENDTAB", 0, "TABLE", 2, "APPID", 70, 1, 0, "APPID", 2, "RENRORA", 0, "ENDTAB", 0, "ENDSEC", 0, "SECTION", 2, "ENTITIES"}
            PrintLine(f, v)
        Next
        For k = 0 To loops.Length - 1
            Dim pts = loops(k), n = pts.Length \ 2
            For i = 0 To n - 1
                Dim j = (i + 1) Mod n
                For Each v In New Object() {0, "LINE", 8, "PART-LOOP-" & k, 62, 0, 10, pts(2 * i), 20, pts(2 * i + 1), 30, 0.0, 11, pts(2 * j), 21, pts(2 * j + 1), 31, 0.0,
                                            1001, "RENRORA", 1002, "{", 1070, i, 1070, If(k = 0, 1, 0), 1040, 0.0, 1040, -4.0, 1040, 4.0, 1002, "}"}
                    PrintLine(f, v)
                Next
            Next
        Next
        For Each v In New Object() {0, "ENDSEC", 0, "EOF"}
            PrintLine(f, v)
        Next
        FileClose(f)
    End Sub

    ' The twelve facets of a box, in ASCII STL.
    Private Shared Function Box(x0 As Double, y0 As Double, z0 As Double, x1 As Double, y1 As Double, z1 As Double) As String
        Dim text As New System.Text.StringBuilder()
        For Each q In "0132 4576 0154 2376 0264 1375".Split(" "c)
            For Each tri In {q(0) & q(1) & q(2), q(0) & q(2) & q(3)}
                text.Append("facet normal 0 0 0" & vbLf & "outer loop" & vbLf)
                For Each c In tri.Select(Function(ch) AscW(ch) - 48)
                    text.Append(FormattableString.Invariant($"vertex {If((c And 1) = 0, x0, x1)} {If((c And 2) = 0, y0, y1)} {If((c And 4) = 0, z0, z1)}") & vbLf)
                Next
                text.Append("endloop" & vbLf & "endfacet" & vbLf)
            Next
        Next
        Return text.ToString()
    End Function

End Class
