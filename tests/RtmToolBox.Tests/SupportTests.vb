Imports RtmToolBox

''' <summary>
''' Tests of INI storage, matrix maths, component-list matching and the save rule for anims, each
''' working on fresh temporary folders from TestData.
''' </summary>
Public Class SupportTests
    <Fact>
    Public Sub IniWritesReadsAndKeepsOtherLines()
        Dim Path As String = IO.Path.Combine(NewFolder(), "test.ini")
        Dim Ini As New IniReader(Path)
        Assert.Equal("none", Ini.ReadString("general", "name", "none"))
        Ini.Write("general", "name", "first")
        Ini.Write("general", "count", 12)
        Ini.Write("Playtime", "/anims/walk.rtm", 1250)
        Ini.Write("other", "flag", True)
        ' Rewriting an existing key must replace its value, and the asserts below show that the
        ' other sections and keys survive the rewrite.
        Ini.Write("general", "name", "second")
        Dim Again As New IniReader(Path)
        Assert.Equal("second", Again.ReadString("general", "name", ""))
        Assert.Equal(12, Again.ReadInteger("general", "count", 0))
        Assert.Equal(1250L, Again.ReadLong("Playtime", "/anims/walk.rtm", 0))
        Assert.True(Again.ReadBoolean("other", "flag", False))
        ' Defaults apply per section: "count" exists only under "general", so the lookup in
        ' "other" returns 7.
        Assert.Equal(7, Again.ReadInteger("other", "count", 7))
        ' "name" holds "second", which is not a number, so ReadInteger falls back to the default
        ' 7.
        Assert.Equal(7, Again.ReadInteger("general", "name", 7))
    End Sub

    <Fact>
    Public Sub MatrixTimesItsInverseIsIdentity()
        Dim Transform As New matrix3d
        Transform.SetRotation(New Tcoords With {.X = 0.3, .Y = -0.7, .Z = 1.1})
        Dim Scale As New matrix3d
        Scale.SetScale(New Tcoords With {.X = 2, .Y = 0.5, .Z = 3})
        Dim Move As New matrix3d
        Move.SetTranslation(New Tcoords With {.X = 4, .Y = -5, .Z = 6})
        ' Move becomes translation times rotation times non-uniform scale, so the inverse must
        ' undo all three.
        Move.Multiply(Transform)
        Move.Multiply(Scale)
        Dim Product As New matrix3d
        Product.SetTransform(Move)
        Product.Multiply(Move.GetInvert())
        For i As Integer = 0 To 2
            For j As Integer = 0 To 3
                ' Only the 3x4 part is checked, so the translation column (j = 3) must be zero;
                ' values are compared to four decimals.
                Assert.Equal(If(i = j, 1.0, 0.0), Product.Transform(i, j), 4)
            Next
        Next
    End Sub

    <Fact>
    Public Sub RotationReadsBackTheAnglesThatSetRotationNegated()
        For Each Angle As Single In {0.3F, -0.3F, 2.0F, -2.0F}
            Dim Transform As New matrix3d
            Transform.SetRotation(New Tcoords With {.X = Angle})
            Assert.Equal(-Angle, Transform.GetRotation().X, 4)
            Transform.SetRotation(New Tcoords With {.Z = Angle})
            Assert.Equal(-Angle, Transform.GetRotation().Z, 4)
        Next
    End Sub

    <Fact>
    Public Sub ComponentListsMatchInAnyOrderOnly()
        Assert.True(Functions.ComponentListsMatches({"a", "b", "c"}, {"c", "a", "b"}))
        Assert.False(Functions.ComponentListsMatches({"a", "b", "c"}, {"a", "b", "d"}))
        ' Different lengths never match, even when every item of the shorter list appears in the
        ' longer one.
        Assert.False(Functions.ComponentListsMatches({"a", "b"}, {"a", "b", "b"}))
    End Sub

    <Fact>
    Public Sub SaveRtmWritesOnlyWithAutoSaveOrForce()
        Dim Main As Form1 = MainForm()
        Dim Anim As rtm = NewRtm({0, 0.5, 1})
        Anim.TotalMove.X = 9
        ' Snapshot the file so the unforced save can be shown to leave it untouched.
        Dim Before() As Byte = IO.File.ReadAllBytes(Anim.FileName)
        ' MainForm turned AutoSave off, so without Force nothing is written and Saved stays False.
        SaveRtm(Anim, False)
        Assert.False(Anim.Saved)
        Assert.Equal(Before, IO.File.ReadAllBytes(Anim.FileName))
        SaveRtm(Anim, True)
        Assert.True(Anim.Saved)
        Assert.Equal(9.0F, ReadRtm(Anim.FileName).TotalMove.X)
        Anim.TotalMove.X = 4
        Main.AutoSave = True
        ' With AutoSave on, an unforced save writes the file.
        SaveRtm(Anim, False)
        Assert.True(Anim.Saved)
        Assert.Equal(4.0F, ReadRtm(Anim.FileName).TotalMove.X)
    End Sub
End Class
