Public Class rtmFrameMove
    Public Component() As Byte
    Public ComponentName As String
    Public Transform As New matrix3d

    Public Sub Init()
        ' Allocates 32 bytes (indices 0 to 31) and resets Transform to identity.
        ReDim Preserve Component(31)
        Transform.Init()
    End Sub

    Public Sub SetNull()
        Transform.SetNull()
    End Sub

    ''' <summary>
    ''' Component ends up as the same array as newMove.Component. Transform is copied element by
    ''' element, so later edits to it do not reach newMove.
    ''' </summary>
    Public Sub SetMove(ByVal newMove As rtmFrameMove)
        Me.Init()
        Me.Component = newMove.Component
        Me.ComponentName = newMove.ComponentName
        Me.Transform.SetTransform(newMove.Transform)
    End Sub

    ''' <summary>
    ''' Compares only the transforms. Component and ComponentName are ignored.
    ''' </summary>
    Public Function isEqualTo(ByVal Move As rtmFrameMove) As Boolean
        Return (Transform.isEqualTo(Move.Transform))
    End Function

    Public Sub addOffset(ByVal offset As Tcoords)
        Me.Transform.addOffset(offset)
    End Sub

    Public Function Get2dOffset() As Tcoords
        Return Me.Transform.Get2dOffset()
    End Function

    Public Sub SetTransform(ByVal NewTransform As matrix3d)
        Me.Transform.SetTransform(NewTransform)
    End Sub

    ''' <summary>
    ''' Result is CurParent × RefParent⁻¹ × RefComp. RefParent is inverted in place, and Transform
    ''' becomes the CurParent object itself, so both arguments are changed for the caller.
    ''' </summary>
    Public Sub Copyrelative(ByVal CurParent As matrix3d, ByVal RefParent As matrix3d, ByVal RefComp As matrix3d)
        Me.Transform = CurParent
        RefParent.Invert()
        Me.Transform.Multiply(RefParent)
        Me.Transform.Multiply(RefComp)
    End Sub

    ''' <summary>
    ''' Result is NewMove × OldMove⁻¹ × old transform. The old transform is copied to tmp first
    ''' because SetTransform overwrites it. OldMove is left unchanged.
    ''' </summary>
    Public Sub ApplyRelativeTransform(ByVal OldMove As matrix3d, ByVal NewMove As matrix3d)
        Dim tmp As matrix3d
        tmp = New matrix3d
        tmp.SetTransform(Me.Transform)
        Me.Transform.SetTransform(NewMove)
        Me.Transform.Multiply(OldMove.GetInvert())
        Me.Transform.Multiply(tmp)
    End Sub

End Class

''' <summary>
''' 3x4 affine matrix. Columns 0 to 2 hold rotation and scale, and column 3 holds the translation.
''' Transform stays Nothing until Init, SetTransform or another Set method runs.
''' </summary>
Public Class matrix3d

    Public Transform(,) As Single

    ''' <summary>
    ''' Always leaves an identity matrix, whatever was stored before.
    ''' </summary>
    Public Sub Init()
        ReDim Preserve Transform(2, 3)
        Me.SetNull()
    End Sub

    ''' <summary>
    ''' Identity rotation and scale with zero translation, because column 3 never matches j.
    ''' </summary>
    Public Sub SetNull()
        Dim j, i As Integer
        For j = 0 To 2
            For i = 0 To 3
                If j = i Then
                    Transform(j, i) = 1
                Else
                    Transform(j, i) = 0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets Me = Me × Mat, so Mat acts on a point first and then the old Me. The result goes into a
    ''' new array, so passing Me as Mat still reads the unchanged values.
    ''' </summary>
    Public Sub Multiply(ByVal Mat As matrix3d)
        Dim i, j As Integer
        Dim tmp1(2, 3), tmp2(2, 3), tmp3(2, 3) As Single

        ' Arrays are references, so these lines only alias the operands. The arrays made in the
        ' Dim are discarded.
        tmp2 = Mat.Transform
        tmp3 = Me.Transform

        For i = 0 To 2
            For j = 0 To 2
                tmp1(i, j) = tmp2(0, j) * tmp3(i, 0) + tmp2(1, j) * tmp3(i, 1) + tmp2(2, j) * tmp3(i, 2)
            Next
            ' After the inner loop j is 3, so this line writes the translation column.
            tmp1(i, j) = tmp2(0, 3) * tmp3(i, 0) + tmp2(1, 3) * tmp3(i, 1) + tmp2(2, 3) * tmp3(i, 2) + tmp3(i, 3)
        Next

        ' Transform now refers to a new array. Code still holding the old array keeps the old
        ' values.
        Me.Transform = tmp1

    End Sub

    Public Sub Invert()
        Me.Transform = MatLib.Inv(Me.Transform)
    End Sub

    Public Function GetInvert() As matrix3d
        Dim Newm As New matrix3d
        Newm.SetTransform(Me)
        Newm.Invert()
        Return Newm
    End Function

    ''' <summary>
    ''' Changes only the translation. Rotation and scale are kept.
    ''' </summary>
    Public Sub addOffset(ByVal offset As Tcoords)
        Me.Transform(0, 3) = Me.Transform(0, 3) + offset.X
        Me.Transform(1, 3) = Me.Transform(1, 3) + offset.Y
        Me.Transform(2, 3) = Me.Transform(2, 3) + offset.Z
    End Sub

    ''' <summary>
    ''' Does not call Init, so Transform must already be allocated.
    ''' </summary>
    Public Sub setOffset(ByVal offset As Tcoords)
        Me.Transform(0, 3) = offset.X
        Me.Transform(1, 3) = offset.Y
        Me.Transform(2, 3) = offset.Z
    End Sub

    ''' <summary>
    ''' Projects the translation onto the X/Z plane. Y is always 0.
    ''' </summary>
    Public Function Get2dOffset() As Tcoords
        Dim coords As New Tcoords
        coords.X = Me.Transform(0, 3)
        coords.Y = 0
        coords.Z = Me.Transform(2, 3)
        Return coords
    End Function

    Public Sub SetTransform(ByVal NewTransform As matrix3d)
        Dim i, j As Integer
        Me.Init()
        For i = 0 To 2
            For j = 0 To 3
                Me.Transform(i, j) = NewTransform.Transform(i, j)
            Next
        Next
    End Sub

    Public Sub SetTranslation(ByVal Coords As Tcoords)
        Me.Init()
        Me.Transform(0, 3) = Coords.X
        Me.Transform(1, 3) = Coords.Y
        Me.Transform(2, 3) = Coords.Z
    End Sub

    ''' <summary>
    ''' Init runs first, so any earlier rotation or translation is discarded.
    ''' </summary>
    Public Sub SetScale(ByVal Coords As Tcoords) 'uses .x .y and .z as scale X Y and Z factors
        Me.Init()
        Me.Transform(0, 0) = Coords.X
        Me.Transform(1, 1) = Coords.Y
        Me.Transform(2, 2) = Coords.Z

    End Sub

    ''' <summary>
    ''' Angles are in radians and are negated before use. Init discards the previous content, so the
    ''' result is exactly Rx·Ry·Rz. Applied to a point, the Z rotation acts first.
    ''' </summary>
    Public Sub SetRotation(ByVal RCoords As Tcoords)
        Me.Init()
        Dim RotX, RotY, RotZ As matrix3d
        RotX = New matrix3d
        RotY = New matrix3d
        RotZ = New matrix3d
        Dim COORDS As Tcoords
        COORDS = New Tcoords
        COORDS.SetCoords(RCoords)
        COORDS.X = -1 * COORDS.X
        COORDS.Y = -1 * COORDS.Y
        COORDS.Z = -1 * COORDS.Z

        RotX.Init()
        RotX.Transform(1, 1) = Math.Cos(COORDS.X)
        RotX.Transform(1, 2) = -1.0# * Math.Sin(COORDS.X)
        RotX.Transform(2, 1) = Math.Sin(COORDS.X)
        RotX.Transform(2, 2) = Math.Cos(COORDS.X)

        RotY.Init()
        RotY.Transform(0, 0) = Math.Cos(COORDS.Y)
        RotY.Transform(0, 2) = Math.Sin(COORDS.Y)
        RotY.Transform(2, 0) = -1.0# * Math.Sin(COORDS.Y)
        RotY.Transform(2, 2) = Math.Cos(COORDS.Y)

        RotZ.Init()
        RotZ.Transform(0, 0) = Math.Cos(COORDS.Z)
        RotZ.Transform(0, 1) = -1.0# * Math.Sin(COORDS.Z)
        RotZ.Transform(1, 0) = Math.Sin(COORDS.Z)
        RotZ.Transform(1, 1) = Math.Cos(COORDS.Z)

        Me.Multiply(RotX)
        Me.Multiply(RotY)
        Me.Multiply(RotZ)

    End Sub

    ''' <summary>
    ''' Lengths of rows 0 to 2. After SetScale of (2, 3, 4) this returns (2, 3, 4).
    ''' </summary>
    Public Function GetScale() As Tcoords
        GetScale = New Tcoords
        GetScale.X = Math.Sqrt(Math.Pow(Me.Transform(0, 0), 2.0#) + Math.Pow(Me.Transform(0, 1), 2.0#) + Math.Pow(Me.Transform(0, 2), 2.0#))
        GetScale.Y = Math.Sqrt(Math.Pow(Me.Transform(1, 0), 2.0#) + Math.Pow(Me.Transform(1, 1), 2.0#) + Math.Pow(Me.Transform(1, 2), 2.0#))
        GetScale.Z = Math.Sqrt(Math.Pow(Me.Transform(2, 0), 2.0#) + Math.Pow(Me.Transform(2, 1), 2.0#) + Math.Pow(Me.Transform(2, 2), 2.0#))
    End Function

    Public Function GetTranslation() As Tcoords
        GetTranslation = New Tcoords
        GetTranslation.X = Me.Transform(0, 3)
        GetTranslation.Y = Me.Transform(1, 3)
        GetTranslation.Z = Me.Transform(2, 3)
    End Function

    ''' <summary>
    ''' Tries two branches of the Y angle, θ and ±π−θ, and derives the X and Z angles for each.
    ''' Angles match when they agree to three decimals after rounding ×1000. The branch with the
    ''' smallest total of absolute angles is returned.
    ''' </summary>
    Public Function GetRotation() As Tcoords
        Dim minVal As Object
        Dim LVal As Single
        Dim i, j, k As Integer
        Dim TotalRot As New Tcoords
        Dim LX As New Tcoords
        LX.SetCoords(Me.GetScale)
        Dim Lpos(1) As Single
        ' Row 2 is divided by the Z scale first, so scaling does not distort the sine.
        Lpos(0) = -1.0# * Math.Asin(Me.Transform(2, 0) / LX.Z)
        If Lpos(0) >= 0 Then
            Lpos(1) = Math.PI - Lpos(0)
        Else
            Lpos(1) = -Math.PI - Lpos(0)
        End If

        Dim Lneg(1), LY(1), LZ(1) As Single
        For i = 0 To 1
            LY(0) = Math.Asin(Me.Transform(2, 1) / LX.Z / Math.Cos(Lpos(i)))
            If LY(0) >= 0 Then
                LY(1) = Math.PI - LY(0)
            Else
                LY(1) = -Math.PI - LY(0)
            End If
            LZ(0) = Math.Acos(Me.Transform(2, 2) / LX.Z / Math.Cos(Lpos(i)))
            LZ(1) = -1 * LZ(0)
            For j = 0 To 1
                For k = 0 To 1
                    If Math.Abs(Math.Round(LY(j) * 1000)) = Math.Abs(Math.Round(LZ(k) * 1000)) Then
                        Lneg(i) = LY(j)
                    End If
                Next
            Next
        Next

        Dim LY2(1), Lpos2(1), LX2(1) As Single
        For i = 0 To 1
            Lpos2(0) = Math.Asin(Me.Transform(1, 0) / LX.Y / Math.Cos(Lpos(i)))
            If Lpos2(0) >= 0 Then
                Lpos2(1) = Math.PI - Lpos2(0)
            Else
                Lpos2(1) = -Math.PI - Lpos2(0)
            End If
            LX2(0) = Math.Acos(Me.Transform(0, 0) / LX.X / Math.Cos(Lpos(i)))
            LX2(1) = -1 * LX2(0)
            For j = 0 To 1
                For k = 0 To 1
                    If Math.Abs(Math.Round(Lpos2(j) * 1000)) = Math.Abs(Math.Round(LX2(k) * 1000)) Then
                        LY2(i) = Lpos2(j)
                    End If
                Next
            Next
        Next

        ' Every candidate angle lies within ±π, so any sum stays below 99999 and the first branch
        ' always sets TotalRot. On a tie the first branch wins.
        minVal = 99999
        For i = 0 To 1
            LVal = Math.Abs(Lneg(i)) + Math.Abs(Lpos(i)) + Math.Abs(LY2(i))
            If LVal < minVal Then
                minVal = LVal
                TotalRot.X = Lneg(i)
                TotalRot.Y = Lpos(i)
                TotalRot.Z = LY2(i)
            End If
        Next

        Return TotalRot
    End Function

    ''' <summary>
    ''' Exact Single comparison of all 12 elements, with no tolerance. Values that differ only by
    ''' rounding count as unequal.
    ''' </summary>
    Public Function isEqualTo(ByVal matrix As matrix3d) As Boolean
        Dim flag As Boolean
        Dim i, j As Integer
        flag = True
        For i = 0 To 2
            For j = 0 To 3
                If Not ((matrix.Transform(i, j) = Me.Transform(i, j))) Then flag = False
            Next
        Next
        Return flag
    End Function

End Class
