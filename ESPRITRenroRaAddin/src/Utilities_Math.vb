''' <summary>
''' Shared numeric and geometry helpers for the add-in. They cover unit-scaled tolerance tests,
''' small vector and 4x4 transform math on Single arrays and ESPRIT geometry objects, arc and helix
''' construction, and slot, feed and cutting-speed formulas. They also box solids, convert between
''' planes, work coordinates and matrices, and export solids to STL through the simulation. The
''' tolerance fields are module state read by Same, Different, IsZero, Vec_Norm and others, so
''' SetTolerance must run for the active document before those tests follow the document's units.
''' Array routines take an ndim count and write into output arrays the caller has dimensioned.
''' Transforms are 16-element row-major arrays applied to column points by Trf_Apply. Boxing starts
''' from the min/max initializer points and widens them through BoxAdd, and BoxPartObject drives
''' that for the stock, part and check groups.
''' </summary>
Module Utilities_Math

    ' ***************************************************************
    ' ----------   Computational Geometry  ------------------------
    ' ***************************************************************

    Public vmlUPI As Double = 1
    ''' <summary>
    ''' Every tolerance is a multiple of vmlUPI, which stays 1 until SetTolerance runs. For any
    ''' non-inch document it becomes 25.4, so this zero tolerance grows from 0.000001 to 0.0000254.
    ''' </summary>
    Public vmlTolerance_Zero As Double = 0.000001 * vmlUPI    ' Small IGES redefined points may change midpoint by 0.0011
    Public vmlTolerance_Chord As Double = 0.001 * vmlUPI      ' For tessellation
    Public vmlTolerance_Cut As Double = 0.01 * vmlUPI         ' For cutting of Carver
    ''' <summary>
    ''' Atan2(0, -1) yields pi in full Double precision, and vmlPIx2 is derived from it once when
    ''' the module initializes.
    ''' </summary>
    Public vmlPI As Double = Math.Atan2(0, -1)
    Public vmlPIx2 As Double = 2 * vmlPI

    ''' <summary>
    ''' Picks the unit scale from the document's system unit and recomputes all three tolerances
    ''' from it. Inch gives scale 1, and every other unit gives 25.4. Calling it again for another
    ''' document overwrites the shared values, so comparisons always follow the most recent call.
    ''' </summary>
    Public Sub SetTolerance(ByRef EspritApp As ESPRIT.Application)
        Select Case EspritApp.Document.SystemUnit
            Case EspritConstants.espUnitType.espInch
                vmlUPI = 1.0
            Case Else
                vmlUPI = 25.4
        End Select
        vmlTolerance_Zero = 0.000001 * vmlUPI
        vmlTolerance_Chord = 0.001 * vmlUPI
        vmlTolerance_Cut = 0.01 * vmlUPI
    End Sub

    ''' <summary>
    ''' Both this test and Same use strict comparisons, so a difference of exactly vmlTolerance_Zero
    ''' counts as neither Same nor Different.
    ''' </summary>
    Public Function Different(ByVal X As Double, ByVal Y As Double) As Boolean
        Different = (Math.Abs(X - Y) > vmlTolerance_Zero)
    End Function

    Public Function Same(ByVal X As Double, ByVal Y As Double) As Boolean
        Same = (Math.Abs(X - Y) < vmlTolerance_Zero)
    End Function

    ''' <summary>
    ''' True when X lies strictly inside the current zero tolerance; for example, with a non-inch
    ''' document 0.00002 counts as zero but 0.00003 does not.
    ''' </summary>
    Public Function IsZero(ByVal X As Double) As Boolean
        IsZero = (Math.Abs(X) < vmlTolerance_Zero)
    End Function

    ''' <summary>
    ''' Returns 0 for zero and for negative input instead of NaN, so a sum of squares that rounding
    ''' pushed slightly below zero still gives a length. The Single overload computes in Double and
    ''' narrows the result back.
    ''' </summary>
    Public Function safeSqrt(ByVal num As Single) As Single
        If num <= 0 Then
            Return 0
        Else
            Return Math.Sqrt(num)
        End If
    End Function

    Public Function safeSqrt(ByVal num As Double) As Double
        If num <= 0 Then
            Return 0
        Else
            Return Math.Sqrt(num)
        End If
    End Function

    ''' <summary>
    ''' Rotates the XY part of VecIn counterclockwise by Angle radians and drops Z to 0. Both
    ''' components go into locals before anything is written, so VecOut may be the same object as
    ''' VecIn. Example: (1,0) rotated by pi/2 gives (0,1,0).
    ''' </summary>
    Public Sub RotateVec2D(ByVal Angle As Double, ByVal VecIn As EspritGeometry.ComVector, ByRef VecOut As EspritGeometry.ComVector)

        Dim cos_a As Double
        Dim sin_a As Double
        Dim x As Double
        Dim y As Double

        cos_a = Math.Cos(Angle)
        sin_a = Math.Sin(Angle)

        x = VecIn.X * cos_a - VecIn.Y * sin_a
        y = VecIn.X * sin_a + VecIn.Y * cos_a

        VecOut.X = x
        VecOut.Y = y
        VecOut.Z = 0

    End Sub

    ''' <summary>
    ''' Expresses Point in a 2D frame with origin Base, X along Axis and Y along Axis turned 90
    ''' degrees counterclockwise; Axis is expected to be unit length in XY. Example: Base (1,1),
    ''' Axis (0,1) and Point (1,3) give v_origin (0,2) and a Y axis of (-1,0), so the result is
    ''' (2,0,0).
    ''' </summary>
    Public Function ConvertPoint(ByRef Base As EspritGeometry.ComPoint, ByRef Axis As EspritGeometry.ComVector, ByRef Point As EspritGeometry.ComPoint) As EspritGeometry.ComPoint
        Dim new_base As New EspritGeometry.ComPoint
        Dim v_origin As New EspritGeometry.ComVector
        Dim v_axis_uy As New EspritGeometry.ComVector

        v_origin = Vec_Sub(Point, Base)
        RotateVec2D(vmlPI / 2, Axis, v_axis_uy)

        new_base.X = Dot(v_origin, Axis)
        new_base.Y = Dot(v_origin, v_axis_uy)
        new_base.Z = 0

        ConvertPoint = new_base
    End Function

    ''' <summary>
    ''' This overload has no As clause, so it returns its Double product as Object and callers
    ''' receive it late-bound.
    ''' </summary>
    Public Function Dot(ByRef v0 As EspritGeometry.ComVector, ByRef v1 As EspritGeometry.ComVector)
        Dot = v0.X * v1.X + v0.Y * v1.Y + v0.Z * v1.Z
    End Function

    Public Function Dot(ByVal x0 As Double, ByVal y0 As Double, ByVal z0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal z1 As Double) As Double
        Dot = x0 * x1 + y0 * y1 + z0 * z1
    End Function

    ''' <summary>
    ''' Writes the componentwise average of the first ndim entries. The caller dimensions midPT, and
    ''' it may be one of the inputs because each entry is read before it is written.
    ''' </summary>
    Public Sub MidPoint(ByVal ndim As Integer, ByRef P0() As Single, ByRef P1() As Single, ByRef midPT() As Single)
        Dim idim As Integer
        For idim = 0 To ndim - 1
            midPT(idim) = 0.5 * (P0(idim) + P1(idim))
        Next
    End Sub

    ''' <summary>
    ''' Stores Vec0 minus Vec1 entry by entry over the first ndim entries; the order matters, since
    ''' it gives the vector pointing from Vec1 to Vec0.
    ''' </summary>
    Public Sub Vec_Sub(ByVal ndim As Integer, ByRef Vec0() As Single, ByRef Vec1() As Single, ByRef subVec() As Single)
        Dim idim As Integer
        For idim = 0 To ndim - 1
            subVec(idim) = Vec0(idim) - Vec1(idim)
        Next
    End Sub

    ''' <summary>
    ''' Accumulates in Single, so long vectors lose precision compared with the Double overloads
    ''' that work on ESPRIT objects.
    ''' </summary>
    Public Function Vec_Dot(ByVal ndim As Integer, ByRef Vec0() As Single, ByRef Vec1() As Single) As Single
        Dim idim As Integer
        Vec_Dot = 0
        For idim = 0 To ndim - 1
            Vec_Dot = Vec_Dot + Vec0(idim) * Vec1(idim)
        Next
    End Function

    ''' <summary>
    ''' Always uses three components whatever the arrays' sizes. Cross must be a different array
    ''' from both inputs, because Cross(0) is written before the later lines read index 0 of the
    ''' inputs.
    ''' </summary>
    Public Sub Vec_Cross(ByRef Vec0() As Single, ByRef Vec1() As Single, ByRef Cross() As Single)
        Cross(0) = Vec0(1) * Vec1(2) - Vec0(2) * Vec1(1)
        Cross(1) = Vec0(2) * Vec1(0) - Vec0(0) * Vec1(2)
        Cross(2) = Vec0(0) * Vec1(1) - Vec0(1) * Vec1(0)
    End Sub

    ''' <summary>
    ''' Returns the length and writes the unit vector into nrmVec. When the length is under the zero
    ''' tolerance, every output entry is set to -666 instead of dividing. The length is computed
    ''' before any entry is written, so nrmVec may be Vec0 itself, as GetUVAxes and
    ''' ComputeCenter_CCW rely on.
    ''' </summary>
    Public Function Vec_Norm(ByVal ndim As Integer, ByRef Vec0() As Single, ByRef nrmVec() As Single) As Single
        Dim idim As Integer
        Vec_Norm = Vec_Len(ndim, Vec0)
        If Math.Abs(Vec_Norm) < vmlTolerance_Zero Then
            For idim = 0 To ndim - 1
                nrmVec(idim) = -666
            Next
        Else
            For idim = 0 To ndim - 1
                nrmVec(idim) = Vec0(idim) / Vec_Norm
            Next
        End If
    End Function

    ''' <summary>
    ''' Square root of the self dot product over ndim entries, with safeSqrt turning a zero or
    ''' negative sum into 0.
    ''' </summary>
    Public Function Vec_Len(ByVal ndim As Integer, ByRef Vec0() As Single) As Single
        Vec_Len = safeSqrt(Vec_Dot(ndim, Vec0, Vec0))
    End Function

    ''' <summary>
    ''' Builds two unit axes U and V perpendicular to Z, expected to be unit length, so that Z, U
    ''' and V form a right-handed frame. Example: Z = (0,0,1) takes the first branch, where world Y
    ''' cross Z gives U = (1,0,0) and Z cross U gives V = (0,1,0).
    ''' </summary>
    Public Sub GetUVAxes(ByRef Z() As Single, ByRef U() As Single, ByRef V() As Single)

        Dim temp_vec(3) As Single
        Dim tol As Single = 1 / 64

        ' When Z is within 1/64 of the world Z direction in both X and Y, crossing with world Z
        ' would give a near-zero vector, so world Y is used as the helper instead.
        If Math.Abs(Z(0)) < tol And Math.Abs(Z(1)) < tol Then
            temp_vec(0) = 0
            temp_vec(1) = 1
            temp_vec(2) = 0
            Vec_Cross(temp_vec, Z, U)
        Else
            temp_vec(0) = 0
            temp_vec(1) = 0
            temp_vec(2) = 1
            Vec_Cross(temp_vec, Z, U)
        End If
        ' U is normalized in place. V comes from Z cross U, and it is normalized as well so that
        ' rounding in Single does not leave it short of unit length.
        Vec_Norm(3, U, U)

        Vec_Cross(Z, U, V)
        Vec_Norm(3, V, V)

    End Sub

    ''' <summary>
    ''' Returns a new vector and leaves both inputs unchanged. ConvertPoint relies on the ComPoint
    ''' overload below to get the offset from a base point.
    ''' </summary>
    Public Function Vec_Sub(ByVal v0 As EspritGeometry.ComVector, ByVal v1 As EspritGeometry.ComVector) As EspritGeometry.ComVector
        Vec_Sub = New EspritGeometry.ComVector
        Vec_Sub.X = v0.X - v1.X
        Vec_Sub.Y = v0.Y - v1.Y
        Vec_Sub.Z = v0.Z - v1.Z
    End Function

    Public Function Vec_Sub(ByVal p0 As EspritGeometry.ComPoint, ByVal p1 As EspritGeometry.ComPoint) As EspritGeometry.ComVector
        Vec_Sub = New EspritGeometry.ComVector
        Vec_Sub.X = p0.X - p1.X
        Vec_Sub.Y = p0.Y - p1.Y
        Vec_Sub.Z = p0.Z - p1.Z
    End Function

    ''' <summary>
    ''' Asks the document for a new point holding p0 minus p1 and leaves both inputs untouched.
    ''' </summary>
    Public Function Point_Sub(ByRef p0 As ESPRIT.Point, ByRef p1 As ESPRIT.Point, ByRef myDocument As ESPRIT.Document) As ESPRIT.Point
        Dim returnPoint As ESPRIT.Point
        returnPoint = myDocument.GetPoint(p0.X - p1.X, p0.Y - p1.Y, p0.Z - p1.Z)
        Point_Sub = returnPoint
    End Function

    ''' <summary>
    ''' Divides each coordinate by d into a new document point. d must be nonzero for the result to
    ''' be finite.
    ''' </summary>
    Public Function Point_Div(ByRef p0 As ESPRIT.Point, ByRef d As Double, ByRef myDocument As ESPRIT.Document) As ESPRIT.Point
        Dim returnPoint As ESPRIT.Point
        returnPoint = myDocument.GetPoint(p0.X / d, p0.Y / d, p0.Z / d)
        Point_Div = returnPoint
    End Function

    Public Function Point_Len(ByRef p0 As ESPRIT.Point) As Double
        Point_Len = safeSqrt(Point_Dot(p0, p0))
    End Function

    ''' <summary>
    ''' Returns the length of p0 and writes the unit direction into the existing nrmPnt. When the
    ''' length is under the zero tolerance, all three coordinates become -666, the same convention
    ''' as Vec_Norm.
    ''' </summary>
    Public Function Point_Norm(ByRef p0 As ESPRIT.Point, ByRef nrmPnt As ESPRIT.Point) As Double
        Point_Norm = Point_Len(p0)
        If Math.Abs(Point_Norm) < vmlTolerance_Zero Then
            nrmPnt.X = -666
            nrmPnt.Y = -666
            nrmPnt.Z = -666
        Else
            nrmPnt.X = p0.X / Point_Norm
            nrmPnt.Y = p0.Y / Point_Norm
            nrmPnt.Z = p0.Z / Point_Norm
        End If
    End Function

    Public Function Point_Dot(ByRef p0 As ESPRIT.Point, ByRef p1 As ESPRIT.Point) As Double
        Point_Dot = p0.X * p1.X + p0.Y * p1.Y + p0.Z * p1.Z
    End Function

    ''' <summary>
    ''' Perpendicular distance from p0 to the line through pLine with direction vLine, by
    ''' Pythagoras: squared distance to pLine minus the squared projection onto vLine. vLine must be
    ''' unit length for this to hold. Example: pLine at the origin, vLine (1,0,0) and p0 (3,4,0)
    ''' give zStep 5 and factor 3, so the distance is sqrt(25 - 9) = 4. safeSqrt keeps a
    ''' rounding-negative remainder at 0.
    ''' </summary>
    Public Function Point_Dist(ByVal p0 As Esprit.Point, ByRef pLine As Esprit.Point, ByRef vLine As ESPRIT.Point) As Double
        Dim x As Double
        Dim y As Double
        Dim z As Double
        Dim zStep As Double
        Dim factor As Double
        x = p0.X - pLine.X
        y = p0.Y - pLine.Y
        z = p0.Z - pLine.Z
        zStep = safeSqrt(x * x + y * y + z * z)
        factor = x * vLine.X + y * vLine.Y + z * vLine.Z
        Point_Dist = safeSqrt((zStep * zStep - factor * factor))
    End Function

    ''' <summary>
    ''' Euclidean distance between the tips of two vectors, built from the ComVector overloads of
    ''' Vec_Sub and Vec_Len.
    ''' </summary>
    Public Function Vec_Dist(ByVal v0 As EspritGeometry.ComVector, ByVal v1 As EspritGeometry.ComVector) As Double
        Vec_Dist = Vec_Len(Vec_Sub(v0, v1))
    End Function

    Public Function Vec_Len(ByVal v0 As EspritGeometry.ComVector) As Double
        Vec_Len = safeSqrt(v0.X * v0.X + v0.Y * v0.Y + v0.Z * v0.Z)
    End Function

    ''' <summary>
    ''' Tests each axis separately, so the vectors match when they lie inside an axis-aligned cube
    ''' of half-width Toler, not inside a sphere.
    ''' </summary>
    Public Function Vec_Equal(ByVal v0 As EspritGeometry.ComVector, ByVal v1 As EspritGeometry.ComVector, ByVal Toler As Double) As Boolean
        Vec_Equal = (Math.Abs(v0.X - v1.X) < Toler And Math.Abs(v0.Y - v1.Y) < Toler And Math.Abs(v0.Z - v1.Z) < Toler)
    End Function

    ''' <summary>
    ''' Accepts both same and opposite directions because the dot product's absolute value is
    ''' compared with 1; both vectors must be unit length. ParallelWorkPlane, by contrast, accepts
    ''' only the same direction.
    ''' </summary>
    Public Function Vec_Parallel(ByVal v0 As EspritGeometry.ComVector, ByVal v1 As EspritGeometry.ComVector, ByVal Toler As Double) As Boolean
        Vec_Parallel = (Math.Abs(Math.Abs(Dot(v0, v1)) - 1) < Toler)
    End Function

    ' Convert a plane into its transformation matrix T
    Public Sub Trf_FromPlaneToWorld(ByRef T() As Single, ByRef plane As Esprit.Plane)
        ' Row i of T holds the i-th components of U, V, W and the origin P, so the plane's axes
        ' and origin are the columns. Trf_Apply then maps a plane-local point (a,b,c) to P + aU +
        ' bV + cW. The fixed bottom row 0 0 0 1 keeps the homogeneous divisor at 1.
        Dim alpha As EspritGeometry.ComMatrix
        ' convert plane to matrix
        alpha = ConvertPlaneToMatrix(plane)
        T(0) = alpha.U.X
        T(1) = alpha.V.X
        T(2) = alpha.W.X
        T(3) = alpha.P.X

        T(4) = alpha.U.Y
        T(5) = alpha.V.Y
        T(6) = alpha.W.Y
        T(7) = alpha.P.Y

        T(8) = alpha.U.Z
        T(9) = alpha.V.Z
        T(10) = alpha.W.Z
        T(11) = alpha.P.Z

        T(12) = 0.0
        T(13) = 0.0
        T(14) = 0.0
        T(15) = 1.0
    End Sub

    ''' <summary>
    ''' Uses the same row-major layout as Trf_FromPlaneToWorld, but fills it from the inverse of the
    ''' plane's matrix, so Trf_Apply with this T maps world points into the plane's coordinates.
    ''' </summary>
    Public Sub Trf_FromWorldToPlane(ByRef T() As Single, ByRef plane As Esprit.Plane)
        Dim alpha As EspritGeometry.ComMatrix
        ' first, convert plane to matrix
        Dim beta As EspritGeometry.ComMatrix
        beta = ConvertPlaneToMatrix(plane)
        ' then take the inverse = transformation from world to beta
        alpha = beta.Inverse
        T(0) = alpha.U.X
        T(1) = alpha.V.X
        T(2) = alpha.W.X
        T(3) = alpha.P.X

        T(4) = alpha.U.Y
        T(5) = alpha.V.Y
        T(6) = alpha.W.Y
        T(7) = alpha.P.Y

        T(8) = alpha.U.Z
        T(9) = alpha.V.Z
        T(10) = alpha.W.Z
        T(11) = alpha.P.Z

        T(12) = 0.0
        T(13) = 0.0
        T(14) = 0.0
        T(15) = 1.0
    End Sub

    ''' <summary>
    ''' Fills T with a rotation of Angle radians about Axis, which must be unit length. It uses the
    ''' axis-angle form a*a'(1-cos) plus a cross-product term times sin, with no translation.
    ''' Example: Axis (0,0,1) and Angle pi/2 give T(1) = -1 and T(4) = 1, so Trf_Apply turns (1,0,0)
    ''' into (0,1,0).
    ''' </summary>
    Public Sub Trf_SetToRotation(ByRef T() As Single, ByRef Axis() As Single, ByVal Angle As Single)
        Dim ca As Double
        Dim sa As Double
        Dim idim1 As Integer, idim2 As Integer
        Dim tmp1 As Double, tmp2 As Double
        ca = Math.Cos(Angle)
        sa = Math.Sin(Angle)
        For idim1 = 0 To 2
            ' Visits each pair below the diagonal once and writes both mirrored entries. The
            ' symmetric part tmp1 is added for the lower entry and the skew part tmp2 is
            ' subtracted for the upper one. For pair (2,0) the skew term is -Axis(1)*sin; for the
            ' adjacent pairs it is Axis(2)*sin at (1,0) and Axis(0)*sin at (2,1).
            For idim2 = 0 To idim1 - 1
                tmp1 = Axis(idim1) * Axis(idim2) * (1 - ca)
                If idim1 = idim2 + 1 Then
                    tmp2 = Axis((idim2 + 2) Mod 3) * sa
                Else
                    tmp2 = -Axis(idim2 + 1) * sa
                End If
                T(idim1 * 4 + idim2) = tmp1 + tmp2
                T(idim2 * 4 + idim1) = tmp1 - tmp2
            Next
            ' The diagonal is a^2 + cos*(1 - a^2), which is 1 for the axis component itself and
            ' cos for the others when the axis is a coordinate direction.
            T(idim1 * 4 + idim1) = Axis(idim1) * Axis(idim1) + ca * (1 - Axis(idim1) * Axis(idim1))
            T(idim1 * 4 + 3) = 0.0
            T(12 + idim1) = 0.0
        Next
        T(15) = 1.0
    End Sub

    ''' <summary>
    ''' Writes a 4x4 identity into T's first 16 entries, row-major like the other Trf routines.
    ''' </summary>
    Public Sub Trf_SetToIdentity(ByRef T() As Single)
        Dim i As Integer, j As Integer
        For i = 0 To 3
            For j = 0 To 3
                If i = j Then
                    T(4 * i + j) = 1
                Else
                    T(4 * i + j) = 0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Multiplies T, row-major, by the homogeneous column (x,y,z,1) and divides by the fourth
    ''' result. Src4 and Dst4 have no declared type, so the arithmetic runs on Object values. Src
    ''' and Dst may be the same array, because all of Src is copied into Src4 first.
    ''' </summary>
    Public Sub Trf_Apply(ByRef T() As Single, ByRef Src() As Single, ByRef Dst() As Single)
        Dim Src4(3), Dst4(3)
        Dim i As Integer, j As Integer
        For i = 0 To 2
            Src4(i) = Src(i)
        Next
        Src4(3) = 1
        For i = 0 To 3
            Dst4(i) = 0
            For j = 0 To 3
                Dst4(i) = Dst4(i) + T(4 * i + j) * Src4(j)
            Next
        Next
        For i = 0 To 2
            ' With the 0 0 0 1 bottom row that every Trf builder here writes, Dst4(3) is 1 and the
            ' division leaves the coordinates unchanged.
            Dst(i) = Dst4(i) / Dst4(3)
        Next
    End Sub

    Public Sub AdjustAngles(ByRef Arc As Esprit.Arc, ByRef newStartAngle As Double, ByRef newEndAngle As Double)
        ' returns the start and end angles relative to 0 = x-axis of the arc's
        ' coordinate system.
        ' Angles are positive in a clockwise direction.

        ' New ESPRIT functions will simulate this function, since
        ' RenroRa AI, AO & MVAC reference this procedure, as well as
        ' the 3DSurfaceManager.

        Dim ArcAngle As Double

        With Arc
            ' ArcAngle is the direction of the arc's U axis in world XY, and the arc's own start
            ' and end angles are measured from U. Example: U = (0,1) gives pi/2, so StartAngle 0
            ' and EndAngle pi/2 with Wz > 0 become 90 and 180 degrees.
            ArcAngle = Math.Atan2(.Uy, .Ux)
            ' When the arc's normal points down, its angles run the other way in world XY, so they
            ' are subtracted and start and end are swapped to keep the same sweep order.
            If .Wz > 0 Then
                newStartAngle = RadianToAngle(ArcAngle + .StartAngle)
                newEndAngle = RadianToAngle(ArcAngle + .EndAngle)
            Else
                newStartAngle = RadianToAngle(ArcAngle - .EndAngle)
                newEndAngle = RadianToAngle(ArcAngle - .StartAngle)
            End If

            ' Each angle gets a single +360, which brings anything in -360..0 into 0..360.
            If newStartAngle < 0 Then newStartAngle += 360
            If newEndAngle < 0 Then newEndAngle += 360
            ' Equal start and end angles are read as a full circle, so the end becomes start + 360
            ' rather than a zero sweep.
            If Math.Abs(newStartAngle - newEndAngle) < vmlTolerance_Zero Then
                newEndAngle = newStartAngle + 360
            End If
        End With
    End Sub

    Public Sub AdjustAngles_LONG(ByRef Arc As Esprit.Arc, ByRef newStartAngle As Double, ByRef newEndAngle As Double)
        ' returns the start and end angles relative to 0 = x-axis of the arc's
        ' coordinate system.
        ' Angles are positive in a clockwise direction.

        Dim Ux As Single
        Dim Uy As Single
        Dim Vx As Single
        Dim Vy As Single

        With Arc
            If .Wz > 0 Then
                newStartAngle = .StartAngle
                newEndAngle = .EndAngle
            Else
                newStartAngle = .EndAngle
                newEndAngle = .StartAngle
            End If

            ' Each endpoint angle becomes cos*U + sin*V using the XY parts of the arc's U and V
            ' axes, and Atan2 of that gives the world XY direction. Unlike AdjustAngles, this does
            ' not assume V is U turned 90 degrees. A downward normal swaps start and end
            ' beforehand, and there is no full-circle adjustment.
            Ux = Math.Cos(newStartAngle)    ' endpoint unit vector 
            Uy = Math.Sin(newStartAngle)    ' endpoint unit vector
            Vx = Ux * .Ux + Uy * .Vx
            Vy = Ux * .Uy + Uy * .Vy
            newStartAngle = RadianToAngle(Math.Atan2(Vy, Vx))   ' in plane of arc
            If newStartAngle < 0 Then newStartAngle = newStartAngle + 360

            Ux = Math.Cos(newEndAngle)    ' endpoint unit vector
            Uy = Math.Sin(newEndAngle)    ' endpoint unit vector
            Vx = Ux * .Ux + Uy * .Vx
            Vy = Ux * .Uy + Uy * .Vy
            newEndAngle = RadianToAngle(Math.Atan2(Vy, Vx))     ' in plane of arc
            If newEndAngle < 0 Then newEndAngle = newEndAngle + 360
        End With

    End Sub

    ''' <summary>
    ''' Degrees from radians using the module's pi; AngleToRadian below is the exact inverse.
    ''' Example: pi/2 gives 90.
    ''' </summary>
    Public Function RadianToAngle(ByVal rad As Double) As Double
        RadianToAngle = rad * 180 / vmlPI
    End Function

    Public Function AngleToRadian(ByVal ang As Double) As Double
        AngleToRadian = ang * vmlPI / 180
    End Function

    ''' <summary>
    ''' Places the two endpoints at Radius from Center along U rotated by StartAngle and by
    ''' EndAngle, in XY with Z set to 0. Example: Center (0,0), Radius 2, U (1,0) and StartAngle
    ''' pi/2 give StartPoint (0,2,0).
    ''' </summary>
    Public Sub ArcPoints(ByVal Center As EspritGeometry.ComPoint, ByVal Radius As Double, ByVal StartAngle As Double, ByVal EndAngle As Double, ByVal U As EspritGeometry.ComPoint, ByVal V As EspritGeometry.ComPoint, ByRef StartPoint As EspritGeometry.ComPoint, ByRef EndPoint As EspritGeometry.ComPoint)
        Dim pointOnCircle As New EspritGeometry.ComPoint
        RotateVec2D(StartAngle, U, pointOnCircle)
        StartPoint.X = Center.X + Radius * pointOnCircle.X
        StartPoint.Y = Center.Y + Radius * pointOnCircle.Y
        StartPoint.Z = 0
        RotateVec2D(EndAngle, U, pointOnCircle)
        EndPoint.X = Center.X + Radius * pointOnCircle.X
        EndPoint.Y = Center.Y + Radius * pointOnCircle.Y
        EndPoint.Z = 0
    End Sub

    ''' <summary>
    ''' Tessellates a helical arc around center into a polyline. lines is re-dimensioned to nLoops +
    ''' 1 points, running from startAngle at zStart to endAngle at zStop, with Z rising linearly.
    ''' The point count is chosen so that each chord's sagitta stays within Tolerance, or within
    ''' vmlTolerance_Chord when Tolerance is zero or negative.
    ''' </summary>
    Public Sub GenerateArcLines(ByVal center() As Single, ByVal radius As Single, ByVal startAngle As Single, ByVal endAngle As Single, ByVal zStart As Single, ByVal zStop As Single, ByVal Tolerance As Double, ByRef lines() As EspritGeometry.ComPoint)
        Dim i As Integer
        Dim PHI As Single
        Dim s As Single
        Dim c As Single
        Dim zslope As Single
        Dim tdeltaZ As Single
        Dim Zst As Single
        Dim PITCH As Single
        Dim tx As Single
        Dim ty As Single
        Dim TMP_LEN As Single
        Dim w As Single
        Dim nLoops As Integer

        PHI = endAngle - startAngle
        tdeltaZ = zStop - zStart
        ' PITCH comes out as the Z rise per radian: multiplying by 2*pi and dividing by it again
        ' cancel. TMP_LEN is then the unrolled helix length, |PHI| * sqrt(r^2 + pitch^2).
        PITCH = tdeltaZ * vmlPIx2 * 1 / PHI
        PITCH = PITCH / vmlPIx2
        TMP_LEN = Math.Abs(PHI) * safeSqrt(radius * radius + PITCH * PITCH)

        If Tolerance <= 0 Then Tolerance = vmlTolerance_Chord
        ' w is the longest chord whose sagitta equals Tolerance. Example: radius 10 and tolerance
        ' 0.001 give 2*sqrt(100 - 99.980001) = about 0.283.
        w = 2 * safeSqrt(radius * radius - (radius - Tolerance) * (radius - Tolerance))
        If w < vmlTolerance_Zero Then
            nLoops = 1
        Else
            ' Assigning the Single quotient to an Integer rounds it. Continuing the example, a
            ' flat quarter circle has TMP_LEN 15.708, so 15.708 / 0.283 + 1 = 56.5 rounds to 57
            ' segments.
            nLoops = TMP_LEN / w + 1
        End If

        ' w is reused as the angular step. Its cosine and sine rotate the radius vector
        ' incrementally in the loop instead of calling Cos and Sin for every point.
        w = PHI / nLoops
        c = Math.Cos(w)
        s = Math.Sin(w)
        tdeltaZ = CSng((zStop - zStart) / (nLoops))

        ' setup to start of loop
        zslope = zStart
        ' Points 0 and nLoops are computed directly from the start and end angles. Only the
        ' interior points come from the incremental rotation, so its rounding drift never reaches
        ' the end of the arc.
        ReDim lines(nLoops)
        Dim dir(1) As Single
        Dim tmp_dir(1) As Single
        dir(0) = radius * Math.Cos(startAngle)
        dir(1) = radius * Math.Sin(startAngle)

        lines(0) = New EspritGeometry.ComPoint
        lines(0).SetXYZ(center(0) + dir(0), center(1) + dir(1), zStart)

        For i = 1 To nLoops - 1
            zslope = zslope + tdeltaZ
            tmp_dir(0) = dir(0) * c - dir(1) * s
            tmp_dir(1) = dir(0) * s + dir(1) * c
            dir(0) = tmp_dir(0)
            dir(1) = tmp_dir(1)
            lines(i) = New EspritGeometry.ComPoint
            lines(i).SetXYZ(center(0) + dir(0), center(1) + dir(1), zslope)
        Next
        lines(nLoops) = New EspritGeometry.ComPoint
        lines(nLoops).SetXYZ(center(0) + radius * Math.Cos(endAngle), center(1) + radius * Math.Sin(endAngle), zStop)
    End Sub

    ''' <summary>
    ''' Finds the center of the circle of the given radius through startPt and endPt that lies to
    ''' the left of the chord, so the arc from start to end runs counterclockwise. Example: (0,0) to
    ''' (2,0) with radius sqrt(2) gives midpoint (1,0), height sqrt(2 - 1) = 1 and center (1,1).
    ''' </summary>
    Public Sub ComputeCenter_CCW(ByVal ndim As Integer, ByRef startPt() As Single, ByRef endPt() As Single, _
                                 ByVal radius As Single, ByRef center() As Single)
        Dim idim As Integer
        Dim dist As Single
        Dim height As Single
        Dim v2f(2) As Single
        Dim f2C(2) As Single
        ' compute vector from q1 to q2
        Vec_Sub(ndim, endPt, startPt, v2f)

        ' compute half way point on [q1, q2]
        MidPoint(ndim, startPt, endPt, center)

        ' compute distance from circle center to half way point ( this is pythagoras )
        dist = Vec_Norm(ndim, v2f, v2f)  ' length [q1, q2]
        ' With coincident endpoints there is no chord direction, so the start point itself becomes
        ' the center.
        If dist < vmlTolerance_Zero Then ' coinsiding points !
            For idim = 0 To ndim - 1
                center(idim) = startPt(idim)
            Next
            Exit Sub
        End If
        ' Pythagoras: the center lies this far from the chord's midpoint. If the radius is shorter
        ' than half the chord, safeSqrt gives 0 and the center stays at the midpoint.
        height = safeSqrt(radius * radius - dist * dist / 4)

        ' compute counter clock rotated vector with this length
        center(0) = center(0) - height * v2f(1)
        ' Only X and Y are offset, by the chord direction turned 90 degrees counterclockwise. For
        ' ndim 3, Z stays at the midpoint's value.
        center(1) = center(1) + height * v2f(0)
    End Sub

    Public Sub ComputeAngles_CW(ByVal ndim As Integer, ByRef center() As Single, ByRef startPt() As Single, _
                    ByRef endPt() As Single, ByVal m_Radius As Single, ByRef startAngle As Single, ByRef endAngle As Single)
        ' This Setting is only true for clock wise directions
        ' ------------------------------------------------------

        Dim v1(2) As Single
        Dim v2(2) As Single
        Vec_Sub(ndim, startPt, center, v1)
        Vec_Sub(ndim, endPt, center, v2)
        ' Both angles come from Atan2 in the range -pi..pi. Nearly equal angles are forced equal
        ' and returned with no wrap.
        startAngle = Math.Atan2(v1(1), v1(0))
        endAngle = Math.Atan2(v2(1), v2(0))
        If Math.Abs(startAngle - endAngle) < vmlTolerance_Zero Then
            endAngle = startAngle
            Exit Sub
        End If
        ' For a clockwise sweep the end must not exceed the start, so an end above the start loses
        ' a full turn. Example: start 0 and end pi/2 become start 0 and end -3*pi/2.
        If endAngle > startAngle Then
            endAngle = endAngle - 2 * vmlPI
        End If
    End Sub

    Public Sub ComputeAngles_CCW(ByVal ndim As Integer, ByRef center() As Single, ByRef startPt() As Single, _
                    ByRef endPt() As Single, ByVal m_Radius As Single, ByRef startAngle As Single, ByRef endAngle As Single)

        Dim v1(2) As Single
        Dim v2(2) As Single
        Vec_Sub(ndim, startPt, center, v1)
        Vec_Sub(ndim, endPt, center, v2)
        startAngle = Math.Atan2(v1(1), v1(0))
        endAngle = Math.Atan2(v2(1), v2(0))
        If Math.Abs(startAngle - endAngle) < vmlTolerance_Zero Then
            endAngle = startAngle
            Exit Sub
        End If
        ' Mirror of the clockwise rule: an end below the start gains 2*pi, so the counterclockwise
        ' sweep is positive. Example: start pi/2 and end 0 become end 2*pi.
        If endAngle < startAngle Then
            endAngle = endAngle + 2 * vmlPI
        End If
    End Sub


    ' ***********************************************************************
    ' ---------- MULTI PSS  RELEVANT  COMPUTATIONS ------------
    ' ***********************************************************************

    Public Sub ComputeSlotParameters(ByVal Diameter As Double, ByVal Stepover As Double, ByVal Depth_Of_Cut As Double, ByVal Feedrate As Double, _
                                     ByRef Slot_Depth_of_Cut As Double, ByRef Slot_Feedrate As Double)

        ' Slot values already set above zero are kept as they are. A missing slot value is derived
        ' so that the slot cut's cross-section times its feed does not exceed the normal pass's.
        ' If Diameter, Stepover or Depth_Of_Cut is under the zero tolerance, each missing slot
        ' value simply copies the normal value.
        If Slot_Depth_of_Cut > 0 And Slot_Feedrate > 0 Then Exit Sub

        ' Special case for Side Milling where diameter and step over values are initially zero
        If Diameter < vmlTolerance_Zero Or Stepover < vmlTolerance_Zero Or Depth_Of_Cut < vmlTolerance_Zero Then
            If Slot_Depth_of_Cut <= 0 Then Slot_Depth_of_Cut = Depth_Of_Cut
            If Slot_Feedrate <= 0 Then Slot_Feedrate = Feedrate
            Exit Sub
        End If

        ' Optimal Cross Section of cut has been computed
        ' ---------------------------------------------------

        If Stepover > Diameter Then Stepover = Diameter
        ' Slot_Feedrate is de minimum local feedrate which _
        ' will give an optimal cross section.
        Dim Optimal_Area As Double
        ' Half of depth times stepover times feed is the target that a slot cut, taking the full
        ' Diameter in width, is fitted to. Capping Stepover at Diameter first keeps this target
        ' from exceeding a full-width cut.
        Optimal_Area = Depth_Of_Cut * Stepover * Feedrate / 2

        ' Slot_Depth_of_Cut is set and Slot_Feedrate is computed to give an optimal cross section.
        If Slot_Depth_of_Cut > 0 Then
            ' The feed is solved from the target area over the stepped depth returned by
            ' getActualDepth. It is capped at the normal Feedrate and floored at one tenth of it,
            ' so it stays positive.
            Slot_Feedrate = Math.Min(Feedrate, Optimal_Area / (getActualDepth(Slot_Depth_of_Cut, Depth_Of_Cut) * Diameter))
            Slot_Feedrate = Math.Max(Feedrate / 10, Slot_Feedrate) ' The minimum must be greater than 0.
            Exit Sub
        End If

        ' Slot_Feedrate is set and Slot_Depth_of_Cut is computed to give an optimal cross section.
        If Slot_Feedrate > 0 Then
            ' The depth is solved from the target area using the smaller of the two feeds, capped
            ' at Depth_Of_Cut, and rounded down to an equal step by getActualDepth. It is then
            ' floored at one tenth of Depth_Of_Cut.
            Slot_Depth_of_Cut = getActualDepth(Math.Min(Depth_Of_Cut, Optimal_Area / (Math.Min(Slot_Feedrate, Feedrate) * Diameter)), Depth_Of_Cut)
            Slot_Depth_of_Cut = Math.Max(Slot_Depth_of_Cut, Depth_Of_Cut / 10) ' The minimum must be greater than 0.
            Exit Sub
        End If

        ' Default case assumes tool is cutting full width.
        ' number of Multi-pss increments
        Dim number_of_increments As Integer = Math.Max(2, Convert.ToInt32(Math.Floor(Diameter / (Stepover + 0.00001))))
        ' The full depth is split into at least two passes. Example: Diameter 10, Stepover 5,
        ' depth 4 and feed 100 give area 1000 and increments max(2, floor(1.99999)) = 2. That
        ' makes the slot depth 2 and the slot feed min(100, 1000 / 20) = 50.
        Slot_Depth_of_Cut = Depth_Of_Cut / number_of_increments
        Slot_Feedrate = Math.Min(Feedrate, Optimal_Area / (Slot_Depth_of_Cut * Diameter))
        Slot_Feedrate = Math.Max(Feedrate / 10, Slot_Feedrate) ' The minimum must be greater than 0.
    End Sub

    Public Function getActualDepth(ByVal slotDepth As Double, ByVal depth As Double) As Double
        ' -----------   NON STANDARD PSS COMPUTATIONS FOR CARVER -------------------

        Dim SlotDoc_tolerance As Double
        SlotDoc_tolerance = 0.00001
        Dim depthCoef As Integer
        ' Convert.ToInt32 rounds to the nearest integer, and the extra 1 makes the divisor larger
        ' than depth / slotDepth, so each equal step is below slotDepth plus the small tolerance.
        ' Example: depth 4 and slotDepth 2 give 4 / 2.00001, which rounds to 2, so the divisor is
        ' 3 and each step is 1.333.
        depthCoef = Convert.ToInt32(depth / (slotDepth + SlotDoc_tolerance)) + 1

        getActualDepth = depth / depthCoef
    End Function

    ' **************************************************************************
    ' ----------  Feedrate Computing  ----------------------------
    ' **************************************************************************

    Public Sub ComputeFeedrate(ByRef FeedratePM As Double, ByRef FeedratePT As Double, ByVal Flutes As Integer, ByVal SpindleSpeed As Double)
        ' Whichever feed is missing is derived from the other: a per-minute feed under the zero
        ' tolerance is rebuilt from the per-tooth feed, otherwise the per-tooth feed is
        ' recomputed. SpindleSpeed is rounded to an Integer when it is passed on.
        If FeedratePM < vmlTolerance_Zero Then
            FeedratePM = ComputeFeedRatePM(FeedratePT, Flutes, SpindleSpeed)
        Else
            FeedratePT = ComputeFeedRatePT(FeedratePM, Flutes, SpindleSpeed)
        End If
    End Sub

    ''' <summary>
    ''' Per-tooth feed is the per-minute feed over flutes times spindle speed, and 0 when that
    ''' product is 0. Example: 1000 per minute with 4 flutes at 5000 rpm gives 0.05.
    ''' </summary>
    Public Function ComputeFeedRatePT(ByVal FeedratePM As Double, ByVal NumberOfFlutes As Integer, ByVal Spindle_Speed As Integer) As Double
        If NumberOfFlutes * Spindle_Speed = 0 Then
            ComputeFeedRatePT = 0
        Else
            ComputeFeedRatePT = Convert.ToDouble(FeedratePM) / Convert.ToDouble(NumberOfFlutes * Spindle_Speed)
        End If
    End Function

    ''' <summary>
    ''' Inverse of ComputeFeedRatePT: per-tooth feed times flutes times spindle speed, and 0 when
    ''' either count is 0. Example: 0.05 with 4 flutes at 5000 rpm gives 1000.
    ''' </summary>
    Public Function ComputeFeedRatePM(ByVal FeedratePT As Double, ByVal NumberOfFlutes As Integer, ByVal Spindle_Speed As Integer) As Double
        If NumberOfFlutes * Spindle_Speed = 0 Then
            ComputeFeedRatePM = 0
        Else
            ComputeFeedRatePM = Convert.ToDouble(FeedratePT) * Convert.ToDouble(NumberOfFlutes * Spindle_Speed)
        End If

    End Function

    ''' <summary>
    ''' Surface speed is pi * diameter * rpm, divided by 12 to turn inches into feet or by 1000 to
    ''' turn millimetres into metres. The result is rounded to an Integer. Example: diameter 0.5
    ''' inch at 1000 rpm gives 130.9, returned as 131. A zero or negative diameter returns 0.
    ''' </summary>
    Public Function ComputeCutSpeedSPM(ByVal ToolDiameter As Double, ByVal RPM As Integer, ByVal units As EspritConstants.espUnitType) As Integer
        'CUTSPEED SFM or SMM (SFM: Surface Feet Minute SMM: Surface Millimeters Minute)
        Dim TDA As Double
        TDA = vmlPI * ToolDiameter
        If TDA <= 0 Then
            ComputeCutSpeedSPM = 0
            Exit Function
        End If

        'FEETs OR METERs generated
        If units = EspritConstants.espUnitType.espInch Then
            ComputeCutSpeedSPM = Convert.ToDouble(RPM) * vmlPI * ToolDiameter / 12
        Else
            ComputeCutSpeedSPM = Convert.ToDouble(RPM) * vmlPI * ToolDiameter / 1000
        End If
    End Function

    ''' <summary>
    ''' Inverse of ComputeCutSpeedSPM: 12 or 1000 times the surface speed over pi * diameter,
    ''' rounded to an Integer. Example: 131 surface feet per minute with a 0.5 inch tool gives
    ''' 1000.8, returned as 1001.
    ''' </summary>
    Public Function ComputeCutSpeedRPM(ByVal ToolDiameter As Double, ByVal SPM As Integer, ByVal units As EspritConstants.espUnitType) As Integer
        'CUTSPEED SFM or SMM (SFM: Surface Feet Minute SMM: Surface Millimeters Minute)
        Dim TDA As Double
        TDA = vmlPI * ToolDiameter
        If TDA <= 0 Then
            ComputeCutSpeedRPM = 0
            Exit Function
        End If

        'REVs is generated
        If units = EspritConstants.espUnitType.espInch Then
            ComputeCutSpeedRPM = 12 * Convert.ToDouble(SPM) / TDA
        Else
            ComputeCutSpeedRPM = 1000 * Convert.ToDouble(SPM) / TDA
        End If
    End Function

    '##ModelId=3B14CD330121
    Public Function BoxPartObject(ByRef Document As ESPRIT.Document, _
                                    ByRef MinPoint_Stock As EspritGeometry.ComPoint, _
                                    ByRef MaxPoint_Stock As EspritGeometry.ComPoint, _
                                    ByRef MinPoint_StockPart As EspritGeometry.ComPoint, _
                                    ByRef MaxPoint_StockPart As EspritGeometry.ComPoint, _
                                    ByRef MinPoint_StockPartCheck As EspritGeometry.ComPoint, _
                                    ByRef MaxPoint_StockPartCheck As EspritGeometry.ComPoint _
                                ) As Boolean
        ' Collects the geometry under a temporary selection and splits it into stock, part and
        ' check solids. Each group is boxed in its first work coordinate, and the boxes are
        ' nested: the stock box, then stock plus part, then stock plus part plus check. The four
        ' temporary selection sets are removed before the function reports True.
        Dim myOperation As ESPRIT.Operation = Nothing
        Dim BoolOK As Boolean
        Dim myFeatureSet As ESPRIT.Featureset
        Dim myWorkCoordinate As ESPRIT.WorkCoordinate
        Dim min_pt_packi As EspritGeometry.ComPoint
        Dim max_pt_packi As EspritGeometry.ComPoint
        Dim i As Integer
        Dim max_pt_packk As EspritGeometry.ComPoint
        Dim min_pt_packk As EspritGeometry.ComPoint
        Dim myTempSelection As ESPRIT.SelectionSet = Nothing
        Dim myPartSolidsSelection As ESPRIT.SelectionSet
        Dim myStockSelection As ESPRIT.SelectionSet
        Dim myCheckSolidsSelection As ESPRIT.SelectionSet
        Dim myObjects() As Utilities_General.WorkCoordinateIndex = Nothing
        myFeatureSet = Nothing

        ' GetGeometryForOperation fills myObjects with the work coordinate indexes that
        ' SplitIntoPartCheckStock needs to split the selection.
        myTempSelection = Utilities_General.GetGeometryForOperation(Document, "vmu_Geometry_dummy", _
                                        myOperation, myObjects, myFeatureSet)
        myWorkCoordinate = Nothing
        myStockSelection = Nothing
        myPartSolidsSelection = Nothing
        myCheckSolidsSelection = Nothing

        ' Separate into three selection sets:
        Dim PartWorkCoordIndex() As Utilities_General.WorkCoordinateIndex = Nothing
        Dim CheckWorkCoordIndex() As Utilities_General.WorkCoordinateIndex = Nothing
        Dim StockWorkCoordIndex() As Utilities_General.WorkCoordinateIndex = Nothing

        myPartSolidsSelection = Utilities_API.AddSelectionSet(Document, "vmu_Part_dummy")
        myCheckSolidsSelection = Utilities_API.AddSelectionSet(Document, "vmu_Check_dummy")
        myStockSelection = Utilities_API.AddSelectionSet(Document, "vmu_Stock_dummy")

        Utilities_General.SplitIntoPartCheckStock(myTempSelection, myObjects, Document, myPartSolidsSelection, _
                                PartWorkCoordIndex, myStockSelection, StockWorkCoordIndex, myCheckSolidsSelection, CheckWorkCoordIndex)

        ' Box all solid objects.
        min_pt_packi = NewMinPoint()
        max_pt_packi = NewMaxPoint()

        min_pt_packk = NewMinPoint()
        max_pt_packk = NewMaxPoint()

        InitializeMinPoint(MinPoint_Stock)
        InitializeMaxPoint(MaxPoint_Stock)

        If Not myStockSelection Is Nothing Then
            ' The whole group is boxed in the work coordinate of the first index entry only. This
            ' overload takes the Document, so each solid is measured through BoundingBoxCorners.
            If myStockSelection.Count > 0 Then BoxSolidModel(Document, myStockSelection, StockWorkCoordIndex(0).WorkCoodinate, MinPoint_Stock, MaxPoint_Stock)
        End If

        If Not myPartSolidsSelection Is Nothing Then
            If myPartSolidsSelection.Count > 0 Then BoxSolidModel(Document, myPartSolidsSelection, PartWorkCoordIndex(0).WorkCoodinate, min_pt_packi, max_pt_packi)
        End If

        If Not myCheckSolidsSelection Is Nothing Then
            If myCheckSolidsSelection.Count > 0 Then BoxSolidModel(Document, myCheckSolidsSelection, CheckWorkCoordIndex(0).WorkCoodinate, min_pt_packk, max_pt_packk)
        End If
        ' The union order matters: the part box is added to the stock box, and the check box is
        ' then added to that result, so each output contains the previous one.
        BoxAdd(min_pt_packi, max_pt_packi, MinPoint_Stock, MaxPoint_Stock, MinPoint_StockPart, MaxPoint_StockPart)
        BoxAdd(min_pt_packk, max_pt_packk, MinPoint_StockPart, MaxPoint_StockPart, MinPoint_StockPartCheck, MaxPoint_StockPartCheck)

        ' All four temporary selection sets are removed by name once the boxes are computed, so
        ' none of them stay in the document.
        Utilities_API.RemoveSelectionSet(Document, myTempSelection.Name)
        Utilities_API.RemoveSelectionSet(Document, myPartSolidsSelection.Name)
        Utilities_API.RemoveSelectionSet(Document, myCheckSolidsSelection.Name)
        Utilities_API.RemoveSelectionSet(Document, myStockSelection.Name)
        ' smallest and biggest bounds
        BoolOK = True
        BoxPartObject = BoolOK
    End Function

    '##ModelId=3B14CD330122
    Public Function NewMinPoint() As EspritGeometry.ComPoint
        ' A point at a huge positive coordinate, the start value for a running minimum: the first
        ' real coordinate passed through Math.Min replaces it.
        Dim BigPoint As New EspritGeometry.ComPoint
        InitializeMinPoint(BigPoint)
        NewMinPoint = BigPoint
    End Function

    '##ModelId=3B14CD330123
    Public Function NewMaxPoint() As EspritGeometry.ComPoint
        ' A point at a huge negative coordinate, the start value for a running maximum used with
        ' NewMinPoint.
        Dim SmallPoint As New EspritGeometry.ComPoint
        InitializeMaxPoint(SmallPoint)
        NewMaxPoint = SmallPoint
    End Function

    '##ModelId=3B14CD330124
    Public Sub InitializeMinPoint(ByRef Point As EspritGeometry.ComPoint)
        ' Overwrites an existing point in place, so callers can reset ByRef outputs such as
        ' MinPoint_Stock without creating a new object.
        Point.X = 7.922816251426434E+28
        Point.Y = 7.922816251426434E+28
        Point.Z = 7.922816251426434E+28
    End Sub

    '##ModelId=3B14CD330125
    Public Sub InitializeMaxPoint(ByRef Point As EspritGeometry.ComPoint)
        Point.X = -7.922816251426434E+28
        Point.Y = -7.922816251426434E+28
        Point.Z = -7.922816251426434E+28
    End Sub


    ' *********************************************************************
    ' ----------  GEOMETRY :   BOXING ROUTINES ----------------
    ' *********************************************************************

    '##ModelId=3B14CD34004B
    Public Sub BoxSolidModel(ByRef Solids As ESPRIT.SelectionSet, ByRef WorkCoord As ESPRIT.WorkCoordinate, _
                             ByRef MinPt As EspritGeometry.ComPoint, ByRef MaxPt As EspritGeometry.ComPoint)
        ' Boxes every solid in the selection, skipping other graphic types, by calling
        ' SolidBody.Box with the work coordinate's matrix. Each box is merged into MinPt and
        ' MaxPt, which the caller must initialize, for example with InitializeMinPoint and
        ' InitializeMaxPoint. The selection is indexed from 1.
        Dim m As EspritGeometry.ComMatrix
        Dim objMin As New EspritGeometry.ComPoint
        Dim objMax As New EspritGeometry.ComPoint
        Dim Solid As EspritSolids.SolidBody
        Dim SolidObject As ESPRIT.Solid
        Dim GraphicObject As ESPRIT.GraphicObject
        Dim zz As Integer
        If Solids Is Nothing Then Exit Sub
        If Solids.Count <= 0 Then Exit Sub

        m = ConvertToMatrix(WorkCoord)
        For zz = 1 To Solids.Count
            GraphicObject = Solids.Item(zz)
            If GraphicObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                ' need to box pts here
                SolidObject = Solids.Item(zz)
                Solid = SolidObject.SolidBody
                Solid.Box(m, objMin, objMax)
                ' MinPt and MaxPt are passed as both inputs and outputs. BoxAdd reads both values
                ' of each component before writing it, so the running box grows in place.
                BoxAdd(objMin, objMax, MinPt, MaxPt, MinPt, MaxPt)
            End If
        Next
    End Sub

    '##ModelId=3B14CD34004C
    Public Sub BoxSolidModel(ByRef Document As ESPRIT.Document, ByRef Solids As ESPRIT.SelectionSet, ByRef WorkCoord As ESPRIT.WorkCoordinate, _
                             ByRef MinPt As EspritGeometry.ComPoint, ByRef MaxPt As EspritGeometry.ComPoint)

        ' Same loop as the overload above, but each solid is measured by BoundingBoxCorners, which
        ' aligns it with the work coordinate's plane before boxing in world axes.
        Dim objMin As New EspritGeometry.ComPoint
        Dim objMax As New EspritGeometry.ComPoint
        Dim Solid As ESPRIT.Solid
        Dim GraphicObject As ESPRIT.GraphicObject
        Dim zz As Integer
        Dim m As EspritGeometry.ComMatrix
        If Solids Is Nothing Then Exit Sub
        If Solids.Count <= 0 Then Exit Sub
        m = ConvertToMatrix(WorkCoord)
        For zz = 1 To Solids.Count
            GraphicObject = Solids.Item(zz)
            If GraphicObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                ' need to box pts here
                Solid = Solids.Item(zz)
                BoundingBoxCorners(Document, Solid, WorkCoord, objMin, objMax)
                BoxAdd(objMin, objMax, MinPt, MaxPt, MinPt, MaxPt)
            End If
        Next
    End Sub

    '##ModelId=3B14CD34004D
    Public Sub BoundingBoxCorners(ByRef Document As ESPRIT.Document, _
                                  ByRef solidObj As ESPRIT.Solid, _
                                  ByRef WorkCoord As ESPRIT.WorkCoordinate, _
                                  ByRef MinPt As EspritGeometry.ComPoint, _
                                  ByRef MaxPt As EspritGeometry.ComPoint)
        ' To find the bounding box of a solid, first align the solid 
        ' with the world coordinate system using the align plane 
        ' method on selection sets.
        Dim stockSolids As ESPRIT.SelectionSet
        Dim solidPlane As ESPRIT.Plane

        Dim solidBody As EspritSolids.SolidBody
        Dim solidMatrix As EspritGeometry.ComMatrix
        Dim worldPlane As ESPRIT.Plane
        solidPlane = Nothing
        ' The temporary plane gets a GUID name so it cannot collide with existing planes, and it
        ' is removed by that name at the end. The document must contain a plane named XYZ, whose
        ' matrix is used for the box.
        solidPlane = ConvertToPlane(Document, WorkCoord, System.Guid.NewGuid.ToString)
        solidBody = solidObj.SolidBody
        worldPlane = Document.Planes.Item("XYZ")
        solidMatrix = ConvertToMatrix(worldPlane)

        stockSolids = Document.SelectionSets.Add(System.Guid.NewGuid.ToString)
        With stockSolids

            ' Copying is turned off, so the align and unalign below act on the solid that was
            ' added.
            .AddCopiesToSelectionSet = False
            .Add(solidObj)
            .AlignPlane(solidPlane, EspritConstants.espAlignPlaneMode.espAlignPlane, 0)

            ' The box must be taken between the align and the unalign. Afterwards the solid is
            ' unaligned so the document geometry returns to its place, and then the temporary
            ' selection set and plane are removed.
            solidBody.Box(solidMatrix, MinPt, MaxPt)
            .AlignPlane(solidPlane, EspritConstants.espAlignPlaneMode.espUnalignPlane, 0)
            Document.SelectionSets.Remove(.Name)
            Document.Planes.Remove(solidPlane.Name)

        End With
    End Sub

    '##ModelId=3B14CD350000
    Public Sub BoxAdd(ByVal box0_min As EspritGeometry.ComPoint, ByVal box0_max As EspritGeometry.ComPoint, ByVal box1_min As EspritGeometry.ComPoint, ByVal box1_max As EspritGeometry.ComPoint, ByRef box_min As EspritGeometry.ComPoint, ByRef box_max As EspritGeometry.ComPoint)
        ' The union of two axis-aligned boxes is the componentwise minimum of the minimums and
        ' maximum of the maximums. The output points may be the same objects as box1's, as
        ' BoxSolidModel uses it.
        box_min.X = Math.Min(box0_min.X, box1_min.X)
        box_min.Y = Math.Min(box0_min.Y, box1_min.Y)
        box_min.Z = Math.Min(box0_min.Z, box1_min.Z)

        box_max.X = Math.Max(box0_max.X, box1_max.X)
        box_max.Y = Math.Max(box0_max.Y, box1_max.Y)
        box_max.Z = Math.Max(box0_max.Z, box1_max.Z)
    End Sub

    '##ModelId=3B14CD350001
    Public Sub TransformPoint(ByVal m_Document As ESPRIT.Document, ByVal Plane As Esprit.Plane, ByVal inPoint As EspritGeometry.ComPoint, ByRef outPoint As EspritGeometry.ComPoint)
        ' Maps inPoint by adding it to the document as a temporary graphic, moving it with
        ' espUnalignPlane relative to Plane and reading its coordinates back. outPoint is replaced
        ' by a new object. The temporary selection set and graphic are removed before returning.
        Dim myGraphicSelection As ESPRIT.SelectionSet
        myGraphicSelection = m_Document.SelectionSets.Add(System.Guid.NewGuid.ToString)
        Dim myGraphicObject As ESPRIT.GraphicObject
        myGraphicObject = m_Document.GraphicsCollection.Add(inPoint)

        myGraphicSelection.Clear()
        myGraphicSelection.Add(myGraphicObject)
        myGraphicSelection.AlignPlane(Plane, EspritConstants.espAlignPlaneMode.espUnalignPlane)

        Dim myPoint As ESPRIT.Point = myGraphicObject
        outPoint = New EspritGeometry.ComPoint
        outPoint.SetXYZ(myPoint.X, myPoint.Y, myPoint.Z)
        m_Document.SelectionSets.Remove(myGraphicSelection.Name)
        m_Document.GraphicsCollection.Remove(myGraphicObject.GraphicsCollectionIndex)
    End Sub

    ''' <summary>
    ''' Adds a new plane named Name to the document and copies the work coordinate's Plane into it.
    ''' The caller owns the new plane and must remove it, as BoundingBoxCorners does, and Name must
    ''' not already be in use.
    ''' </summary>
    Public Function ConvertToPlane(ByRef myDocument As ESPRIT.Document, ByRef Work As ESPRIT.WorkCoordinate, ByVal Name As String) As ESPRIT.Plane
        Dim aPlane As ESPRIT.Plane
        Dim espPlane As ESPRIT.ESPPLANE
        aPlane = myDocument.Planes.Add(Name)
        espPlane = Work.Plane
        ConvertESPToPlane(espPlane, aPlane)
        ConvertToPlane = aPlane
    End Function

    '  Given the index to the defining feature, find the ESPRIT Plane
    Public Function getWCPlane(ByVal Index As Integer, ByRef WC() As Utilities_General.WorkCoordinateIndex) As ESPRIT.ESPPLANE
        Dim i As Integer
        ' Starts from an empty plane, which is what comes back when WC is Nothing or no entry has
        ' a matching graphics index.
        getWCPlane = New ESPRIT.ESPPLANE()
        If WC Is Nothing Then
            Exit Function
        End If
        For i = 0 To UBound(WC)
            ' Linear search in which the first entry whose graphics collection index equals Index
            ' wins.
            If WC(i).GraphicCollectionIndex = Index Then
                getWCPlane = GetWCespPlane(WC(i).WorkCoodinate)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Copies the work coordinate's WorkPlane, not its Plane property, into a new ESPPLANE;
    ''' ConvertToMatrix and ConvertWorkPlane read Plane instead.
    ''' </summary>
    Public Function GetWCespPlane(ByRef Work As ESPRIT.WorkCoordinate) As ESPRIT.ESPPLANE
        Dim Plane As New ESPRIT.ESPPLANE()
        With Work
            Plane.Ux = .WorkPlane.Ux
            Plane.Uy = .WorkPlane.Uy
            Plane.Uz = .WorkPlane.Uz
            Plane.Vx = .WorkPlane.Vx
            Plane.Vy = .WorkPlane.Vy
            Plane.Vz = .WorkPlane.Vz
            Plane.Wx = .WorkPlane.Wx
            Plane.Wy = .WorkPlane.Wy
            Plane.Wz = .WorkPlane.Wz
            Plane.X = .WorkPlane.X
            Plane.Y = .WorkPlane.Y
            Plane.Z = .WorkPlane.Z
        End With
        GetWCespPlane = Plane
    End Function

    ''' <summary>
    ''' Packs the plane's origin into P and its three axes into U, V and W of a new matrix.
    ''' Trf_FromPlaneToWorld reads these back as columns, and Trf_FromWorldToPlane inverts them.
    ''' </summary>
    Public Function ConvertPlaneToMatrix(ByRef WorkPlane As Esprit.Plane) As EspritGeometry.ComMatrix
        Dim m As EspritGeometry.ComMatrix
        Dim origin As EspritGeometryBase.IComPoint = New EspritGeometry.ComPoint
        Dim u As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim v As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim w As EspritGeometryBase.IComVector = New EspritGeometry.ComVector

        origin.SetXYZ(WorkPlane.X, WorkPlane.Y, WorkPlane.Z)
        u.SetXYZ(WorkPlane.Ux, WorkPlane.Uy, WorkPlane.Uz)
        v.SetXYZ(WorkPlane.Vx, WorkPlane.Vy, WorkPlane.Vz)
        w.SetXYZ(WorkPlane.Wx, WorkPlane.Wy, WorkPlane.Wz)

        m = New EspritGeometry.ComMatrix
        m.P = origin
        m.U = u
        m.V = v
        m.W = w
        ConvertPlaneToMatrix = m
    End Function

    '##ModelId=3B14CD3600D2
    Public Function ConvertToMatrix(ByRef Work As ESPRIT.WorkCoordinate) As EspritGeometry.ComMatrix
        ' Builds the same kind of matrix from the work coordinate's Plane property. BoxSolidModel
        ' passes it to SolidBody.Box.
        Dim m As EspritGeometry.ComMatrix
        Dim origin As EspritGeometryBase.IComPoint = New EspritGeometry.ComPoint
        Dim u As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim v As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim w As EspritGeometryBase.IComVector = New EspritGeometry.ComVector

        origin.SetXYZ(Work.Plane.X, Work.Plane.Y, Work.Plane.Z)

        u.SetXYZ(Work.Plane.Ux, Work.Plane.Uy, Work.Plane.Uz)
        v.SetXYZ(Work.Plane.Vx, Work.Plane.Vy, Work.Plane.Vz)
        w.SetXYZ(Work.Plane.Wx, Work.Plane.Wy, Work.Plane.Wz)

        m = New EspritGeometry.ComMatrix
        m.P = origin
        m.U = u
        m.V = v
        m.W = w
        ConvertToMatrix = m
    End Function

    '##ModelId=3B14CD3600D5
    Public Function ConvertToMatrix(ByRef Plane As ESPRIT.Plane) As EspritGeometry.ComMatrix
        ' Same construction as ConvertPlaneToMatrix, reached through the ConvertToMatrix overload
        ' that takes a Plane.
        Dim m As EspritGeometry.ComMatrix
        Dim origin As EspritGeometryBase.IComPoint = New EspritGeometry.ComPoint
        Dim u As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim v As EspritGeometryBase.IComVector = New EspritGeometry.ComVector
        Dim w As EspritGeometryBase.IComVector = New EspritGeometry.ComVector

        origin.SetXYZ(Plane.X, Plane.Y, Plane.Z)

        u.SetXYZ(Plane.Ux, Plane.Uy, Plane.Uz)
        v.SetXYZ(Plane.Vx, Plane.Vy, Plane.Vz)
        w.SetXYZ(Plane.Wx, Plane.Wy, Plane.Wz)

        m = New EspritGeometry.ComMatrix
        m.P = origin
        m.U = u
        m.V = v
        m.W = w
        ConvertToMatrix = m
    End Function

    '##ModelId=3B14CD3600D7
    Public Sub ConvertESPToPlane(ByRef espPlane As Esprit.ESPPLANE, ByRef aPlane As Esprit.Plane)
        ' converts plane to user plane

        aPlane.Ux = espPlane.Ux
        ' Copies all twelve fields, the three axes and the origin, so aPlane takes on the whole
        ' frame and not just its normal.
        aPlane.Uy = espPlane.Uy
        aPlane.Uz = espPlane.Uz

        aPlane.Vx = espPlane.Vx
        aPlane.Vy = espPlane.Vy
        aPlane.Vz = espPlane.Vz

        aPlane.Wx = espPlane.Wx
        aPlane.Wy = espPlane.Wy
        aPlane.Wz = espPlane.Wz

        aPlane.X = espPlane.X
        aPlane.Y = espPlane.Y
        aPlane.Z = espPlane.Z
    End Sub

    '##ModelId=3B14CD3600D8
    Public Sub ConvertPlaneToESP(ByRef aPlane As ESPRIT.Plane, ByRef espPlane As Esprit.ESPPLANE)
        ' Field-for-field reverse of ConvertESPToPlane.
        espPlane.Ux = aPlane.Ux
        espPlane.Uy = aPlane.Uy
        espPlane.Uz = aPlane.Uz

        espPlane.Vx = aPlane.Vx
        espPlane.Vy = aPlane.Vy
        espPlane.Vz = aPlane.Vz

        espPlane.Wx = aPlane.Wx
        espPlane.Wy = aPlane.Wy
        espPlane.Wz = aPlane.Wz

        espPlane.X = aPlane.X
        espPlane.Y = aPlane.Y
        espPlane.Z = aPlane.Z
    End Sub

    '##ModelId=3B14CD260102
    Public Function ParallelWorkPlane(ByVal Plane As ESPRIT.Plane, ByRef FC As ESPRIT.FeatureChain) As Boolean

        ' Compares only the W normals, and Same(Product, 1) accepts only the same direction.
        ' Opposite normals give about -1 and return False. Both normals are expected to be unit
        ' length.
        Dim Product As Double
        Product = Dot(Plane.Wx, Plane.Wy, Plane.Wz, FC.WorkCoordinate.Plane.Wx, FC.WorkCoordinate.Plane.Wy, FC.WorkCoordinate.Plane.Wz)
        ParallelWorkPlane = Same(Product, 1)
    End Function

    '##ModelId=3B14CD260104
    Public Function ParallelWorkPlane(ByRef Work1 As ESPRIT.WorkCoordinate, ByRef Work2 As ESPRIT.WorkCoordinate) As Boolean
        Dim Product As Double
        Product = Dot(Work1.Plane.Wx, Work1.Plane.Wy, Work1.Plane.Wz, _
                     Work2.Plane.Wx, Work2.Plane.Wy, Work2.Plane.Wz)
        ParallelWorkPlane = Same(Product, 1)
    End Function

    ''' <summary>
    ''' Returns the work coordinate's W normal as a new vector, read from its Plane property.
    ''' </summary>
    Public Function ConvertWorkPlane(ByRef Work As ESPRIT.WorkCoordinate) As EspritGeometry.ComVector
        ConvertWorkPlane = New EspritGeometry.ComVector
        ConvertWorkPlane.X = Work.Plane.Wx
        ConvertWorkPlane.Y = Work.Plane.Wy
        ConvertWorkPlane.Z = Work.Plane.Wz
    End Function

    '##ModelId=3B14CD260107
    Public Function EqualFeaturePlanes(ByRef aFeature As ESPRIT.FeatureChain) As Boolean

        ' Compares all twelve fields of the work coordinate's WorkPlane with the feature's Plane
        ' using Same. VB's And does not short-circuit, so every comparison is evaluated even after
        ' one fails.
        Dim aPlane As ESPRIT.ESPPLANE
        aPlane = aFeature.WorkCoordinate.WorkPlane
        EqualFeaturePlanes = Same(aPlane.Ux, aFeature.Plane.Ux) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Uy, aFeature.Plane.Uy) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Uz, aFeature.Plane.Uz) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Vx, aFeature.Plane.Vx) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Vy, aFeature.Plane.Vy) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Vz, aFeature.Plane.Vz) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Wx, aFeature.Plane.Wx) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Wy, aFeature.Plane.Wy) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Wz, aFeature.Plane.Wz) And _
        Same(aFeature.WorkCoordinate.WorkPlane.X, aFeature.Plane.X) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Y, aFeature.Plane.Y) And _
        Same(aFeature.WorkCoordinate.WorkPlane.Z, aFeature.Plane.Z)

    End Function

    ''' <summary>
    ''' Makes the feature's plane agree with the plane of its work coordinate: when
    ''' EqualFeaturePlanes finds them apart, the work plane is copied onto the feature's plane.
    ''' </summary>
    Public Sub SynchronizeFeaturePlanes(ByRef aFeature As ESPRIT.FeatureChain)
        If EqualFeaturePlanes(aFeature) Then Exit Sub
        ConvertESPToPlane(aFeature.WorkCoordinate.WorkPlane, aFeature.Plane)
    End Sub


    ''' <summary>
    ''' Writes an STL file for every solid in the document. The solids are gathered into a
    ''' selection, moved with ChangeLayer to a hidden temporary layer, and each solid found on that
    ''' layer is turned into a material simulation solid and saved. The temporary selection set and
    ''' layer are removed afterwards, and the former active layer is made visible and active again.
    ''' </summary>
    Public Sub TestSTLExport_Simulation(ByRef Document As ESPRIT.Document)

        Dim TestSolid As ESPRIT.Solid
        Dim baseName As String

        baseName = "c:\" & "Simulate_STL"

        Dim Solids As ESPRIT.SimulationSolid
        Dim i As Integer
        Dim SimulationSolid As ESPRIT.SimulationSolid
        Dim IndexOffset As Integer

        Dim Solid As ESPRIT.Solid
        Dim GraphicObject As ESPRIT.GraphicObject
        Dim zz As Integer

        Dim mySimulLayer As ESPRIT.Layer
        Dim currentLayer As ESPRIT.Layer
        Dim mySimulSelect As ESPRIT.SelectionSet

        mySimulLayer = Utilities_API.AddLayer(Document, "newSimulateLayer")
        currentLayer = Document.ActiveLayer
        mySimulSelect = Utilities_API.AddSelectionSet(Document, "newSimulateSS")
        mySimulSelect.Clear()
        mySimulLayer.Visible = False

        ' Document.Solids is indexed from 1.
        For zz = 1 To Document.Solids.Count ' generate simulation solids on layer.
            Solid = Document.Solids(zz)
            mySimulSelect.Add(Solid)
        Next

        mySimulSelect.ChangeLayer(mySimulLayer, True)

        For zz = 1 To Document.GraphicsCollection.Count
            GraphicObject = Document.GraphicsCollection.Item(zz)
            If GraphicObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                If GraphicObject.Layer.Name = mySimulLayer.Name Then
                    ' need to get material here
                    Solid = GraphicObject
                    ' The new simulation solid is appended, so the count taken before
                    ' AddSolidModel plus 1 is its 1-based index. The solid is fetched again by
                    ' that index after Stop and Pause, and removed by it once saved.
                    IndexOffset = Document.Simulation.Count
                    ' Str puts a leading space before a positive number, so the name for graphics
                    ' index 5 is "Solid 5". That name then becomes part of the STL file name.
                    SimulationSolid = Document.Simulation.AddSolidModel("Solid" + Str(zz), EspritConstants.espSimSolidType.espSimMaterialSolid, Solid)
                    SimulationSolid.Tolerance = 0.01
                    Document.Simulation.Stop()
                    Document.Simulation.Pause()
                    SimulationSolid = Document.Simulation(IndexOffset + 1)
                    Dim result As String = baseName + "_" + SimulationSolid.Name + "_Test.stl"

                    SimulationSolid.SaveToStlFile(result, True)

                    Document.Simulation.Remove(IndexOffset + 1)
                    Document.Simulation.Stop()
                End If
            End If
        Next

        ' Cleanup runs in order: empty the selection, remove it, remove the temporary layer, then
        ' restore the former active layer and refresh the display.
        mySimulSelect.RemoveAll()
        Utilities_API.RemoveSelectionSet(Document, mySimulSelect.Name)
        Utilities_API.RemoveLayer(Document, mySimulLayer.Name)
        currentLayer.Visible = True
        Document.ActiveLayer = currentLayer
        Document.Refresh()

    End Sub

    ''' <summary>
    ''' Performs the same per-solid STL export as TestSTLExport_Simulation. In addition, every
    ''' operation is suppressed, with rebuild-on-modify suppressed too, while the simulation solids
    ''' are created and saved, and each operation's earlier states are put back afterwards.
    ''' </summary>
    Public Sub TestSTLExport_Simulation_original(ByRef Document As ESPRIT.Document)

        Dim TestSolid As ESPRIT.Solid
        Dim baseName As String

        baseName = "c:\" & "Simulate_STL"

        Dim Solids As ESPRIT.SimulationSolid
        ' The arrays have Count + 1 slots and are used from index 1, matching the 1-based
        ' Operations collection. The operation count must not change between the save and restore
        ' loops.
        Dim oldOperationSuppressed(Document.Operations.Count) As Boolean
        Dim oldOperationTempState(Document.Operations.Count) As Boolean
        Dim i As Integer
        Dim SimulationSolid As ESPRIT.SimulationSolid
        Dim IndexOffset As Integer
        Dim myOperationIndex As Integer
        Dim myOperation As ESPRIT.Operation


        Dim Solid As ESPRIT.Solid
        Dim GraphicObject As ESPRIT.GraphicObject
        Dim zz As Integer

        Dim mySimulLayer As ESPRIT.Layer
        Dim currentLayer As ESPRIT.Layer
        Dim mySimulSelect As ESPRIT.SelectionSet

        mySimulLayer = Utilities_API.AddLayer(Document, "Simulate_STL_666")
        currentLayer = Document.ActiveLayer
        mySimulSelect = Utilities_API.AddSelectionSet(Document, "Simulate_STL")
        mySimulSelect.Clear()

        mySimulLayer.Visible = False
        For zz = 1 To Document.Solids.Count
            Solid = Document.Solids.Item(zz)
            mySimulSelect.Add(Solid)
        Next
        mySimulSelect.ChangeLayer(mySimulLayer, True)
        ' Each operation's Suppress and SuppressRebuildOnModify values are stored before both are
        ' forced to True.
        For myOperationIndex = 1 To Document.Operations.Count
            myOperation = Document.Operations.Item(myOperationIndex)
            oldOperationSuppressed(myOperationIndex) = myOperation.Suppress
            oldOperationTempState(myOperationIndex) = myOperation.SuppressRebuildOnModify
            myOperation.Suppress = True
            myOperation.SuppressRebuildOnModify = True
        Next

        For zz = 1 To Document.GraphicsCollection.Count
            GraphicObject = Document.GraphicsCollection.Item(zz)
            If GraphicObject.GraphicObjectType = EspritConstants.espGraphicObjectType.espSolid Then
                If GraphicObject.Layer.Name = mySimulLayer.Name Then
                    ' need to get material here
                    Solid = GraphicObject
                    IndexOffset = Document.Simulation.Count
                    Document.Simulation.AddSolidModel("Solid" + Str(zz), EspritConstants.espSimSolidType.espSimMaterialSolid, Solid)
                    SimulationSolid = Document.Simulation.Item(IndexOffset + 1)
                    SimulationSolid.Tolerance = 0.01
                    Document.Simulation.Stop()
                    Document.Simulation.Pause()
                    SimulationSolid = Document.Simulation.Item(IndexOffset + 1)
                    Dim result As String = baseName + "_" + SimulationSolid.Name + "_Test.stl"

                    SimulationSolid.SaveToStlFile(result, True)

                    Document.Simulation.Remove(IndexOffset + 1)
                    Document.Simulation.Stop()
                End If
            End If
        Next

        ' Restores in the reverse of the order the values were set, rebuild-on-modify first and
        ' then Suppress, and also makes every operation visible, whatever its earlier visibility
        ' was.
        For myOperationIndex = 1 To Document.Operations.Count
            myOperation = Document.Operations.Item(myOperationIndex)
            myOperation.SuppressRebuildOnModify = oldOperationTempState(myOperationIndex)
            myOperation.Suppress = oldOperationSuppressed(myOperationIndex)
            myOperation.Visible = True
        Next


        mySimulSelect.RemoveAll()
        Utilities_API.RemoveSelectionSet(Document, mySimulSelect.Name)
        Utilities_API.RemoveLayer(Document, mySimulLayer.Name)

        currentLayer.Visible = True
        Document.ActiveLayer = currentLayer

        Document.Refresh()


    End Sub

End Module
