Public Module MatLib
    ''' <summary>
    ''' Inverse of a 3x4 affine matrix (columns 0 to 2 rotation and scale, column 3 translation):
    ''' the 3x3 part is inverted by its adjugate, and the translation becomes -R⁻¹·t.
    ''' </summary>
    Public Function Inv(ByVal m(,) As Single) As Single(,)
        Dim r(2, 3) As Single
        Dim det As Double = m(0, 0) * (m(1, 1) * m(2, 2) - m(1, 2) * m(2, 1)) _
                          - m(0, 1) * (m(1, 0) * m(2, 2) - m(1, 2) * m(2, 0)) _
                          + m(0, 2) * (m(1, 0) * m(2, 1) - m(1, 1) * m(2, 0))
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                ' cofactor of m(j, i), taken from the cyclic rows and columns after j and i
                Dim j1 As Integer = (j + 1) Mod 3, j2 As Integer = (j + 2) Mod 3
                Dim i1 As Integer = (i + 1) Mod 3, i2 As Integer = (i + 2) Mod 3
                r(i, j) = CSng((m(j1, i1) * m(j2, i2) - m(j1, i2) * m(j2, i1)) / det)
            Next
        Next
        For i As Integer = 0 To 2
            r(i, 3) = -(r(i, 0) * m(0, 3) + r(i, 1) * m(1, 3) + r(i, 2) * m(2, 3))
        Next
        Return r
    End Function
End Module
