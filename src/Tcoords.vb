''' <summary>
''' Holds a 3D point or vector as single-precision X, Y and Z, with helpers that zero, negate, copy
''' or average it and transform it by a matrix3d.
''' </summary>
Public Class Tcoords
    Public X, Y, Z As Single

    Public Function IsNull() As Boolean
        Return (Me.X = 0 And Me.Y = 0 And Me.Z = 0)
    End Function

    Public Sub setnull()
        Me.X = 0
        Me.Y = 0
        Me.Z = 0
    End Sub

    Public Sub invert()
        Me.X = -1 * Me.X
        Me.Y = -1 * Me.Y
        Me.Z = -1 * Me.Z
    End Sub

    Public Sub SetCoords(ByVal NewCoords As Tcoords)
        Me.X = NewCoords.X
        Me.Y = NewCoords.Y
        Me.Z = NewCoords.Z
    End Sub

    ''' <summary>
    ''' Applies the 3x4 affine matrix, with column 3 as translation; identity with translation
    ''' (1,2,3) maps (1,1,1) to (2,3,4). The temporaries keep the original X, Y and Z for all three
    ''' rows.
    ''' </summary>
    Public Sub Multiply(ByVal matrix As matrix3d)
        Dim tmp(,) As Single = matrix.Transform
        Dim x, y, z As Single
        x = Me.X * tmp(0, 0) + Me.Y * tmp(0, 1) + Me.Z * tmp(0, 2) + tmp(0, 3)
        y = Me.X * tmp(1, 0) + Me.Y * tmp(1, 1) + Me.Z * tmp(1, 2) + tmp(1, 3)
        z = Me.X * tmp(2, 0) + Me.Y * tmp(2, 1) + Me.Z * tmp(2, 2) + tmp(2, 3)
        Me.X = x
        Me.Y = y
        Me.Z = z
    End Sub

    Public Sub SetAverage(ByVal coords1 As Tcoords, ByVal coords2 As Tcoords)
        Me.X = (coords1.X + coords2.X) / 2
        Me.Y = (coords1.Y + coords2.Y) / 2
        Me.Z = (coords1.Z + coords2.Z) / 2
    End Sub


End Class
