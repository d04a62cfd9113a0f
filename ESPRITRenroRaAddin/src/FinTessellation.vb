' Converts a solid fin, a curve parameterised over its lower and upper interval, into ordered
' point lists. EvaluateFin samples one parameter into a FinPoint. The two recursive tessellators
' then append FinPoints to a shared OutputPoints array through PushFinPoint, and the last entry of
' that array always serves as the start of the segment being tested. ConvertFinPoints reduces that
' array to plain points, and the second TessellateFin overload skips the adaptive work and returns
' eleven evenly spaced points.
Imports Esprit
Imports EspritGeometryBase
Imports EspritSolids

Module FinTessellation
    ''' <summary>
    ''' The tangent is held as a Point built from the vector's components, so both fields go through
    ''' the same GetPoint calls.
    ''' </summary>
    Public Structure FinPoint
        Dim parameter As Double
        Dim point As Point
        Dim tangent As Point
    End Structure

    Public Sub CopyToFinPoint(ByRef aPoint As FinPoint, ByRef Parameter As Double, ByRef finPoint As IComPoint, ByRef finTangent As IComVector, ByRef myDocument As Document)

        aPoint.parameter = Parameter
        aPoint.point = myDocument.GetPoint(finPoint.X, finPoint.Y, finPoint.Z)
        aPoint.tangent = myDocument.GetPoint(finTangent.X, finTangent.Y, finTangent.Z)

    End Sub

    ''' <summary>
    ''' A Nothing array becomes one element, otherwise ReDim Preserve to Count adds one slot. The
    ''' new entry gets points rebuilt from coordinates through GetPoint instead of aPoint's own
    ''' objects.
    ''' </summary>
    Public Sub PushFinPoint(ByRef myDocument As Document, ByRef aPoint As FinPoint, ByRef OutputPoints() As FinPoint)

        If OutputPoints Is Nothing Then
            ReDim OutputPoints(0)
        Else
            ReDim Preserve OutputPoints(OutputPoints.Count)
        End If

        OutputPoints(UBound(OutputPoints)) = New FinPoint

        OutputPoints(UBound(OutputPoints)).parameter = aPoint.parameter
        OutputPoints(UBound(OutputPoints)).point = myDocument.GetPoint(aPoint.point.X, aPoint.point.Y, aPoint.point.Z)
        OutputPoints(UBound(OutputPoints)).tangent = myDocument.GetPoint(aPoint.tangent.X, aPoint.tangent.Y, aPoint.tangent.Z)

    End Sub

    Public Sub PushFinPoint(ByRef myDocument As Document, ByRef aPoint As FinPoint, ByRef OutputPoints() As Point)

        If OutputPoints Is Nothing Then
            ReDim OutputPoints(0)
        Else
            ReDim Preserve OutputPoints(OutputPoints.Count)
        End If

        OutputPoints(UBound(OutputPoints)) = myDocument.GetPoint(aPoint.point.X, aPoint.point.Y, aPoint.point.Z)

    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing or empty input, otherwise one Point per FinPoint in the same
    ''' order.
    ''' </summary>
    Public Function ConvertFinPoints(ByRef myDocument As Document, ByRef FinPoints() As FinPoint) As Point()

        Dim i As Integer, myPoints() As Point

        ConvertFinPoints = Nothing

        If FinPoints Is Nothing Then Exit Function

        If FinPoints.Count = 0 Then Exit Function

        myPoints = Nothing

        For i = 0 To UBound(FinPoints)

            Call PushFinPoint(myDocument, FinPoints(i), myPoints)

        Next i

        ConvertFinPoints = myPoints

    End Function

    ''' <summary>
    ''' Out-of-interval parameters return False and leave OutputPoint unchanged; the interval ends
    ''' themselves are accepted.
    ''' </summary>
    Public Function EvaluateFin(ByVal Parameter As Double, ByRef Fin As SolidFin, ByRef myDocument As Document, ByRef OutputPoint As FinPoint) As Boolean

        EvaluateFin = False

        If Parameter < Fin.LowerInterval Or Parameter > Fin.UpperInterval Then Exit Function

        EvaluateFin = True

        Call CopyToFinPoint(OutputPoint, Parameter, Fin.PointAlong(Parameter), Fin.TangentAlong(Parameter), myDocument)

    End Function

    ''' <summary>
    ''' Adaptive chord tessellation that appends only end points. The segment start is whatever
    ''' point is last in OutputPoints, so a caller passing a non-empty array continues from its last
    ''' point. Returns False when uStart &gt;= uEnd or an end cannot be evaluated.
    ''' </summary>
    Public Function TessellateFin(ByRef myDocument As Document, ByRef Fin As SolidFin, ByVal uStart As Double, ByVal uEnd As Double, ByVal Tolerance As Double, ByVal duMax As Double, ByVal Level As Integer, ByRef OutputPoints() As FinPoint) As Boolean

        TessellateFin = False

        If uStart >= uEnd Then Exit Function

        Dim MaxSubdivide As Integer
        Dim uRange As Double
        Dim subPoint As FinPoint
        Dim subPointNorm As Point
        Dim myDistance As Double
        Dim endPoint As FinPoint
        Dim i As Integer, numSub As Integer
        Dim uMid As Double

        Dim hasSubdivided As Boolean

        ' Only the outermost call seeds the start point; nested calls find it already present.
        If OutputPoints Is Nothing Then

            ReDim OutputPoints(0)
            OutputPoints(0) = New FinPoint
            If Not EvaluateFin(uStart, Fin, myDocument, OutputPoints(0)) Then Exit Function

        End If

        MaxSubdivide = 10
        uRange = uEnd - uStart
        subPoint = New FinPoint
        endPoint = New FinPoint
        If Not EvaluateFin(uEnd, Fin, myDocument, endPoint) Then Exit Function
        TessellateFin = True
        ' Once Level exceeds 10, or the range is negligible, the end is accepted untested, which
        ' bounds the recursion depth.
        If Level > MaxSubdivide Or uRange < vmlTolerance_Zero Then
            Call PushFinPoint(myDocument, endPoint, OutputPoints) : Exit Function
        End If

        'Calculate vector between lastPoint and this point.
        subPointNorm = Point_Sub(endPoint.point, OutputPoints(UBound(OutputPoints)).point, myDocument)

        'Normalize
        Call Point_Norm(subPointNorm, subPointNorm)

        ' For example, uRange = 1 and duMax = 0.3 give numSub = 4 and du = 0.25, so offsets 0.25,
        ' 0.5, 0.75 and 1.0 are tested. The last sample is the end itself, clamped by Math.Min.
        numSub = CInt(Math.Ceiling(uRange / duMax))

        Dim du As Double
        du = uRange / numSub

        hasSubdivided = False

        For i = 1 To numSub
            uMid = Math.Min(uStart + (i * du), uEnd)
            Call EvaluateFin(uMid, Fin, myDocument, subPoint)
            ' Each sample is measured by Point_Dist against the last output point and the
            ' normalised start-to-end direction; the first one beyond Tolerance triggers a split.
            myDistance = Point_Dist(subPoint.point, OutputPoints(UBound(OutputPoints)).point, subPointNorm)
            If myDistance > Tolerance Then hasSubdivided = True : Exit For
        Next

        If hasSubdivided Then
            ' The left half runs first, so its pushes end at the midpoint, which then becomes the
            ' start of the right half and keeps the points in parameter order.
            Call TessellateFin(myDocument, Fin, uStart, 0.5 * (uStart + uEnd), Tolerance, duMax, Level + 1, OutputPoints)
            Call TessellateFin(myDocument, Fin, 0.5 * (uStart + uEnd), uEnd, Tolerance, duMax, Level + 1, OutputPoints)
        Else
            Call PushFinPoint(myDocument, endPoint, OutputPoints)
        End If


    End Function

    ''' <summary>
    ''' Same recursion and seeding as TessellateFin, but a segment is split when tangents disagree
    ''' with the chord rather than when points stray from it.
    ''' </summary>
    Public Function TessellateFin_VMU(ByRef myDocument As Document, ByRef Fin As SolidFin, ByVal uStart As Double, ByVal uEnd As Double, ByVal Tolerance As Double, ByVal duMax As Double, ByVal Level As Integer, ByRef OutputPoints() As FinPoint) As Boolean

        TessellateFin_VMU = False

        If uStart >= uEnd Then Exit Function

        Dim MaxSubdivide As Integer
        Dim uRange As Double
        Dim subPoint As FinPoint
        Dim EndPoint As FinPoint
        Dim i As Integer, numSub As Integer
        Dim du As Double
        Dim uMid As Double
        Dim hasSubdivided As Boolean
        Dim Tangent As Point, Angle As Double, myVect As Point

        If OutputPoints Is Nothing Then

            ReDim OutputPoints(0)
            OutputPoints(0) = New FinPoint
            If Not EvaluateFin(uStart, Fin, myDocument, OutputPoints(0)) Then Exit Function

        End If

        MaxSubdivide = 10
        uRange = uEnd - uStart
        subPoint = New FinPoint
        EndPoint = New FinPoint
        If Not EvaluateFin(uEnd, Fin, myDocument, EndPoint) Then Exit Function
        TessellateFin_VMU = True
        If Level > MaxSubdivide Or uRange < vmlTolerance_Zero Then
            Call PushFinPoint(myDocument, EndPoint, OutputPoints) : Exit Function
        End If

        ' The chord vector divided by the parameter range gives the rate of change a straight
        ' segment would have, which is compared against the stored tangents.
        Tangent = Point_Div(Point_Sub(EndPoint.point, OutputPoints(UBound(OutputPoints)).point, myDocument), uRange, myDocument)
        ' The threshold shrinks as Tolerance falls and grows as the range shortens. For example,
        ' Tolerance 0.01 over uRange 0.5 gives 0.036.
        Angle = 1.8 * Tolerance / uRange

        ' The start tangent is tested first, then the end tangent, and the interior samples only
        ' if neither already forces a split.
        myVect = Point_Sub(OutputPoints(UBound(OutputPoints)).tangent, Tangent, myDocument)
        hasSubdivided = (Point_Len(myVect) >= Angle)
        If Not hasSubdivided Then
            myVect = Point_Sub(EndPoint.tangent, Tangent, myDocument)
            hasSubdivided = (Point_Len(myVect) >= Angle)
        End If

        If Not hasSubdivided Then

            numSub = CInt(Math.Ceiling(uRange / duMax))
            du = uRange / numSub
            For i = 1 To numSub
                uMid = Math.Min(uStart + (i * du), uEnd)
                Call EvaluateFin(uMid, Fin, myDocument, subPoint)
                myVect = Point_Sub(subPoint.tangent, Tangent, myDocument)
                hasSubdivided = (Point_Len(myVect) >= Angle)
                If hasSubdivided Then Exit For
            Next

        End If

        If hasSubdivided Then
            Call TessellateFin_VMU(myDocument, Fin, uStart, 0.5 * (uStart + uEnd), Tolerance, duMax, Level + 1, OutputPoints)
            Call TessellateFin_VMU(myDocument, Fin, 0.5 * (uStart + uEnd), uEnd, Tolerance, duMax, Level + 1, OutputPoints)
        Else
            Call PushFinPoint(myDocument, EndPoint, OutputPoints)
        End If


    End Function

    ''' <summary>
    ''' Non-adaptive version with ten equal parameter steps, giving eleven points from LowerInterval
    ''' to UpperInterval. Returns Nothing when Fin is Nothing.
    ''' </summary>
    Public Function TessellateFin(ByRef Fin As SolidFin, _
                                ByRef myDocument As Document) As Point()

        TessellateFin = Nothing

        If Fin Is Nothing Then Exit Function

        Dim FinPointSub() As Point
        Dim du As Double, u As Double
        Dim vec As IComVector, Index As Integer, point As IComPoint

        FinPointSub = Nothing

        du = (Fin.UpperInterval - Fin.LowerInterval) / 10
        u = Fin.LowerInterval
        point = Fin.PointAlong(u)
        ReDim FinPointSub(0)
        FinPointSub(0) = myDocument.GetPoint(point.X, point.Y, point.Z)
        For Index = 1 To 10
            u += du
            ' The final step is set to UpperInterval exactly, so accumulated additions of du
            ' cannot leave the last point short of the fin end.
            If Index = 10 Then u = Fin.UpperInterval
            point = Fin.PointAlong(u)
            ReDim Preserve FinPointSub(UBound(FinPointSub) + 1)
            FinPointSub(UBound(FinPointSub)) = myDocument.GetPoint(point.X, point.Y, point.Z)
        Next

        TessellateFin = FinPointSub

    End Function

End Module
