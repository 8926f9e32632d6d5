''' <summary>
''' A matrix3d is a 3x4 single-precision affine matrix: its left 3x3 block holds rotation and scale,
''' column 3 holds translation, and a bottom row of 0 0 0 1 is implied. rtmFrameMove pairs one such
''' matrix with a byte array that Init sizes to 32 and a component name, and passes offset and copy
''' work on to the matrix. matrix3d builds matrices from translation, scale or rotation and chains
''' them with Multiply, where Me becomes Me × Mat. It inverts through MatLib.Inv and reads scale,
''' translation and three axis angles back out of the entries.
''' </summary>
Public Class rtmFrameMove
    Public Component() As Byte
    Public ComponentName As String
    Public Transform As New matrix3d

    Public Sub Init()
        ReDim Preserve Component(31)
        Transform.Init()
    End Sub

    Public Sub SetNull()
        Transform.SetNull()
    End Sub

    ''' <summary>
    ''' Component takes newMove's array itself and replaces the one Init made, so both moves share
    ''' it; Transform is copied entry by entry.
    ''' </summary>
    Public Sub SetMove(ByVal newMove As rtmFrameMove)
        Me.Init()
        Me.Component = newMove.Component
        Me.ComponentName = newMove.ComponentName
        Me.Transform.SetTransform(newMove.Transform)
    End Sub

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
    ''' Computes CurParent × RefParent⁻¹ × RefComp. RefParent is inverted in place, and Transform
    ''' becomes the same object as CurParent, so CurParent ends up holding the result.
    ''' </summary>
    Public Sub Copyrelative(ByVal CurParent As matrix3d, ByVal RefParent As matrix3d, ByVal RefComp As matrix3d)
        Me.Transform = CurParent
        RefParent.Invert()
        Me.Transform.Multiply(RefParent)
        Me.Transform.Multiply(RefComp)
    End Sub

    ''' <summary>
    ''' Result is NewMove × OldMove⁻¹ × old transform. The old transform is copied to OldTransform
    ''' first because SetTransform overwrites it. OldMove is left unchanged.
    ''' </summary>
    Public Sub ApplyRelativeTransform(ByVal OldMove As matrix3d, ByVal NewMove As matrix3d)
        Dim OldTransform As New matrix3d
        OldTransform.SetTransform(Me.Transform)
        Me.Transform.SetTransform(NewMove)
        Me.Transform.Multiply(OldMove.GetInvert())
        Me.Transform.Multiply(OldTransform)
    End Sub

End Class

Public Class matrix3d

    Public Transform(,) As Single

    Public Sub Init()
        ReDim Preserve Transform(2, 3)
        Me.SetNull()
    End Sub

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
    ''' Treats both matrices as 4x4 with bottom row 0 0 0 1, so a point is transformed by Mat first
    ''' and by the old Me second. The result goes into a new array, so Mat may be Me itself.
    ''' </summary>
    Public Sub Multiply(ByVal Mat As matrix3d)
        Dim i, j As Integer
        Dim tmp1(2, 3) As Single
        Dim tmp2(,) As Single = Mat.Transform
        Dim tmp3(,) As Single = Me.Transform

        For i = 0 To 2
            For j = 0 To 2
                tmp1(i, j) = tmp2(0, j) * tmp3(i, 0) + tmp2(1, j) * tmp3(i, 1) + tmp2(2, j) * tmp3(i, 2)
            Next
            ' After the inner loop j is 3, so this fills the translation column: Me's 3x3 block
            ' applied to Mat's translation, plus Me's own translation.
            tmp1(i, j) = tmp2(0, 3) * tmp3(i, 0) + tmp2(1, 3) * tmp3(i, 1) + tmp2(2, 3) * tmp3(i, 2) + tmp3(i, 3)
        Next

        Me.Transform = tmp1

    End Sub

    Public Sub Invert()
        Me.Transform = MatLib.Inv(Me.Transform)
    End Sub

    ''' <summary>
    ''' SetTransform copies the entries, so inverting the copy leaves Me unchanged.
    ''' </summary>
    Public Function GetInvert() As matrix3d
        Dim Newm As New matrix3d
        Newm.SetTransform(Me)
        Newm.Invert()
        Return Newm
    End Function

    Public Sub addOffset(ByVal offset As Tcoords)
        Me.Transform(0, 3) = Me.Transform(0, 3) + offset.X
        Me.Transform(1, 3) = Me.Transform(1, 3) + offset.Y
        Me.Transform(2, 3) = Me.Transform(2, 3) + offset.Z
    End Sub

    ''' <summary>
    ''' Unlike SetTranslation, this keeps the 3x3 block and replaces only column 3.
    ''' </summary>
    Public Sub setOffset(ByVal offset As Tcoords)
        Me.Transform(0, 3) = offset.X
        Me.Transform(1, 3) = offset.Y
        Me.Transform(2, 3) = offset.Z
    End Sub

    Public Function Get2dOffset() As Tcoords
        Dim coords As New Tcoords
        coords.X = Me.Transform(0, 3)
        coords.Y = 0
        coords.Z = Me.Transform(2, 3)
        Return coords
    End Function

    ''' <summary>
    ''' Entries are copied one by one into Me's own array, so later changes to NewTransform do not
    ''' show here.
    ''' </summary>
    Public Sub SetTransform(ByVal NewTransform As matrix3d)
        Dim i, j As Integer
        Me.Init()
        For i = 0 To 2
            For j = 0 To 3
                Me.Transform(i, j) = NewTransform.Transform(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Init runs first, so the result is a pure translation and not something added to the old
    ''' matrix.
    ''' </summary>
    Public Sub SetTranslation(ByVal Coords As Tcoords)
        Me.Init()
        Me.Transform(0, 3) = Coords.X
        Me.Transform(1, 3) = Coords.Y
        Me.Transform(2, 3) = Coords.Z
    End Sub

    Public Sub SetScale(ByVal Coords As Tcoords) 'uses .x .y and .z as scale X Y and Z factors
        Me.Init()
        Me.Transform(0, 0) = Coords.X
        Me.Transform(1, 1) = Coords.Y
        Me.Transform(2, 2) = Coords.Z

    End Sub

    ''' <summary>
    ''' Negates the angles, which Math.Cos and Math.Sin take in radians, and builds I × RotX × RotY
    ''' × RotZ, so a point is turned about Z, then Y, then X. Each axis matrix is a standard
    ''' rotation by the negated angle, set inside an identity.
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
    ''' Gives the length of each row of the 3x3 block. Example: after SetScale with (2,3,4) the rows
    ''' are (2,0,0), (0,3,0) and (0,0,4), and the result is (2,3,4).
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
    ''' Entries are divided by the scales first. Y has two candidates from entry (2,0). For each Y,
    ''' X comes from an asin of (2,1) and an acos of (2,2), and Z from (1,0) and (0,0) in the same
    ''' way, keeping the asin branch that agrees with an acos branch. The candidate set with the
    ''' smaller sum of absolute angles is returned.
    ''' </summary>
    Public Function GetRotation() As Tcoords
        Dim MinTotal As Single
        Dim Total As Single
        Dim i, j, k As Integer
        Dim TotalRot As New Tcoords
        Dim Scale As New Tcoords
        Scale.SetCoords(Me.GetScale)
        Dim AngleY(1) As Single
        AngleY(0) = -1.0# * Math.Asin(Me.Transform(2, 0) / Scale.Z)
        ' Gives the second angle with the same sine: 0.5 gives π − 0.5 ≈ 2.64, and −0.5 gives −π +
        ' 0.5 ≈ −2.64.
        If AngleY(0) >= 0 Then
            AngleY(1) = Math.PI - AngleY(0)
        Else
            AngleY(1) = -Math.PI - AngleY(0)
        End If

        Dim AngleX(1), XFromSin(1), XFromCos(1) As Single
        For i = 0 To 1
            XFromSin(0) = Math.Asin(Me.Transform(2, 1) / Scale.Z / Math.Cos(AngleY(i)))
            If XFromSin(0) >= 0 Then
                XFromSin(1) = Math.PI - XFromSin(0)
            Else
                XFromSin(1) = -Math.PI - XFromSin(0)
            End If
            XFromCos(0) = Math.Acos(Me.Transform(2, 2) / Scale.Z / Math.Cos(AngleY(i)))
            XFromCos(1) = -1 * XFromCos(0)
            For j = 0 To 1
                For k = 0 To 1
                    ' Comparing magnitudes rounded at three decimals ignores sign, so the sign
                    ' comes from the asin branch; when no pair matches, AngleX(i) stays 0.
                    If Math.Abs(Math.Round(XFromSin(j) * 1000)) = Math.Abs(Math.Round(XFromCos(k) * 1000)) Then
                        AngleX(i) = XFromSin(j)
                    End If
                Next
            Next
        Next

        Dim AngleZ(1), ZFromSin(1), ZFromCos(1) As Single
        For i = 0 To 1
            ZFromSin(0) = Math.Asin(Me.Transform(1, 0) / Scale.Y / Math.Cos(AngleY(i)))
            If ZFromSin(0) >= 0 Then
                ZFromSin(1) = Math.PI - ZFromSin(0)
            Else
                ZFromSin(1) = -Math.PI - ZFromSin(0)
            End If
            ZFromCos(0) = Math.Acos(Me.Transform(0, 0) / Scale.X / Math.Cos(AngleY(i)))
            ZFromCos(1) = -1 * ZFromCos(0)
            For j = 0 To 1
                For k = 0 To 1
                    If Math.Abs(Math.Round(ZFromSin(j) * 1000)) = Math.Abs(Math.Round(ZFromCos(k) * 1000)) Then
                        AngleZ(i) = ZFromSin(j)
                    End If
                Next
            Next
        Next

        ' 99999 is more than any sum of three angles of magnitude π or less, so the first finite
        ' total wins.
        MinTotal = 99999
        For i = 0 To 1
            Total = Math.Abs(AngleX(i)) + Math.Abs(AngleY(i)) + Math.Abs(AngleZ(i))
            If Total < MinTotal Then
                MinTotal = Total
                TotalRot.X = AngleX(i)
                TotalRot.Y = AngleY(i)
                TotalRot.Z = AngleZ(i)
            End If
        Next

        Return TotalRot
    End Function

    ''' <summary>
    ''' Compares all 12 entries exactly, with no tolerance.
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
