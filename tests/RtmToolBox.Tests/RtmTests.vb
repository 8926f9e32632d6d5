Imports RtmToolBox

Public Class RtmTests
    Private Shared Function Times(ByVal Anim As rtm) As Single()
        Return Anim.Frames.Select(Function(Frame) Frame.Time).ToArray()
    End Function

    ''' <summary>
    ''' Counts must match before the times are compared to 4 decimals.
    ''' </summary>
    Private Shared Sub AssertTimes(ByVal Expected() As Single, ByVal Anim As rtm)
        Assert.Equal(Expected.Length, Anim.FrameCount)
        For k As Integer = 0 To Expected.Length - 1
            Assert.Equal(Expected(k), Anim.Frames(k).Time, 4)
        Next
    End Sub

    ''' <summary>
    ''' The X translation that frame k of an anim from NewRtm had when read.
    ''' </summary>
    Private Shared Function SourceFrame(ByVal Anim As rtm, ByVal k As Integer) As Single
        ' Anims from NewRtm have root X equal to frame index plus 0.5, so subtracting 0.5 gives
        ' back the source index of a reordered or generated frame.
        Return Anim.Frames(k).GetTransform("root").Transform(0, 3) - 0.5F
    End Function

    <Fact>
    Public Sub ReadThenWriteGivesTheSameBytes()
        ' Read and then written to a new path, the file must come out byte for byte the same.
        Dim Anim As rtm = NewRtm({0, 0.25, 1})
        Dim Original() As Byte = IO.File.ReadAllBytes(Anim.FileName)
        Assert.Equal({"root", "arm", "hand"}, Anim.ComponentNameList)
        Assert.Equal(3, Anim.FrameCount)
        Assert.Equal(3, Anim.ComponentCount)
        Assert.Equal(2.0F, Anim.GetTransform("hand", 1).Transform(1, 3))
        Anim.FileName = IO.Path.Combine(NewFolder(), "copy.rtm")
        Anim.WriteToRtm()
        Assert.Equal(Original, IO.File.ReadAllBytes(Anim.FileName))
    End Sub

    <Fact>
    Public Sub MovesAreReadInTheHeaderOrder()
        Dim Path As String = IO.Path.Combine(NewFolder(), "mixed.rtm")
        ' Each frame stores its moves in a different component order. Reading puts them back in
        ' header order, and Translation(f, c)(1) is the Y of component c.
        WriteRtm(Path, {0, 0.5, 1}, {New Integer() {0, 1, 2}, New Integer() {2, 0, 1}, New Integer() {1, 2, 0}})
        Dim Anim As rtm = ReadRtm(Path)
        For f As Integer = 0 To 2
            Assert.Equal({"root", "arm", "hand"}, Anim.Frames(f).Moves.Select(Function(M) M.ComponentName))
            For c As Integer = 0 To 2
                Assert.Equal(Translation(f, c)(1), Anim.Frames(f).Moves(c).Transform.Transform(1, 3))
            Next
        Next
    End Sub

    <Fact>
    Public Sub InsertFrameKeepsOrUpdatesTimes()
        ' Source spans 2 s and Anim 4 s, so Anim's frames sit at 0, 1 and 4 s.
        Dim Source As rtm = NewRtm({0, 0.5, 1}, 2)
        Dim Anim As rtm = NewRtm({0, 0.25, 1}, 4)
        ' Without updates, the inserted frame keeps its own time 0.5, out of order, and PlayTime
        ' stays 4.
        Anim.InsertFrame(Source, 1, 1, False, False)
        AssertTimes({0, 0.5, 0.25, 1}, Anim)
        Assert.Equal(4.0F, Anim.PlayTime)
        ' frame 1 of Source lasts 1 s; it takes second 1 of Anim, whose later frames move by 1 s
        Anim = NewRtm({0, 0.25, 1}, 4)
        Anim.InsertFrame(Source, 1, 1, True, True)
        ' With 1 s inserted, the frames sit at 0, 1, 2 and 5 s of 5 s, which gives 0, 0.2, 0.4 and
        ' 1.
        AssertTimes({0, 0.2, 0.4, 1}, Anim)
        Assert.Equal({0.0F, 1, 1, 2}, Enumerable.Range(0, 4).Select(Function(k) SourceFrame(Anim, k)))
        Assert.Equal(5.0F, Anim.PlayTime)
        ' Source's first frame lasts up to the next one; without updatePlayTime PlayTime stays
        Anim = NewRtm({0, 0.25, 1}, 4)
        ' Frame 0 of Source lasts 0.5 × 2 = 1 s. Put at index 2, it starts at 4 s and pushes the
        ' last frame to 5 s, so the times are 0, 0.2, 0.8 and 1 while PlayTime stays 4.
        Anim.InsertFrame(Source, 0, 2, True, False)
        AssertTimes({0, 0.2, 0.8, 1}, Anim)
        Assert.Equal(4.0F, Anim.PlayTime)
    End Sub

    <Fact>
    Public Sub DeleteFrameKeepsOrTakesOutItsLength()
        ' A 4 s play time puts the frames at 0, 1, 2 and 4 s.
        Dim Anim As rtm = NewRtm({0, 0.25, 0.5, 1}, 4)
        ' Without updates, the remaining frames keep their times.
        Anim.DeleteFrame(1, False, False)
        AssertTimes({0, 0.5, 1}, Anim)
        ' frame 1 held 1 s, up to frame 2
        Anim = NewRtm({0, 0.25, 0.5, 1}, 4)
        Anim.DeleteFrame(1, True, True)
        ' Taking out 1 s leaves frames at 0, 1 and 3 s of 3 s, so 0, 1/3 and 1. Source frames 0, 2
        ' and 3 remain.
        AssertTimes({0, 1 / 3.0F, 1}, Anim)
        Assert.Equal({0.0F, 2, 3}, Enumerable.Range(0, 3).Select(Function(k) SourceFrame(Anim, k)))
        Assert.Equal(3.0F, Anim.PlayTime)
        ' the last frame held 2 s, from the one before
        Anim = NewRtm({0, 0.25, 0.5, 1}, 4)
        Anim.DeleteFrame(3, True, False)
        ' Removing 2 s leaves 0, 1 and 2 s, spread over 2 s as 0, 0.5 and 1, while PlayTime stays
        ' 4.
        AssertTimes({0, 0.5, 1}, Anim)
        Assert.Equal(4.0F, Anim.PlayTime)
    End Sub

    <Fact>
    Public Sub SplitSharesTimeAndPlayTime()
        Dim Anim As rtm = NewRtm({0, 0.25, 0.5, 1}, 4)
        Anim.TotalMove.X = 3
        ' Frame 2 sits at 2 s of 4, so each part gets 2 s. That frame ends part 0 and starts part
        ' 1, so both hold it. Part 1 keeps the file name and TotalMove, and Anim keeps its 4
        ' frames.
        Dim Parts() As rtm = Anim.Split(2)
        AssertTimes({0, 0.5, 1}, Parts(0))
        AssertTimes({0, 1}, Parts(1))
        Assert.Equal(2.0F, Parts(0).PlayTime)
        Assert.Equal(2.0F, Parts(1).PlayTime)
        Assert.Equal(2.0F, SourceFrame(Parts(1), 0))
        Assert.Equal(Anim.FileName, Parts(1).FileName)
        Assert.Equal(3.0F, Parts(1).TotalMove.X)
        Assert.Equal(4, Anim.FrameCount)
    End Sub

    <Fact>
    Public Sub MergePutsTheOtherAnimAfterInSeconds()
        Dim Anim As rtm = NewRtm({0, 0.5, 1}, 1)
        ' Anim lasts 1 s and the other 3 s, so the merge lasts 4 s. Anim's frames at 0, 0.5 and 1
        ' s give 0, 0.125 and 0.25. The other's, moved by 1 s to 1 and 4 s, give 0.25 and 1.
        Anim.MergeWith(NewRtm({0, 1}, 3))
        AssertTimes({0, 0.125, 0.25, 0.25, 1}, Anim)
        Assert.Equal(4.0F, Anim.PlayTime)
        Assert.Equal({0.0F, 1, 2, 0, 1}, Enumerable.Range(0, 5).Select(Function(k) SourceFrame(Anim, k)))
        Anim = NewRtm({0, 1})
        ' With no play time on either anim, each takes half: {0, 1} becomes 0 and 0.5, and {0,
        ' 0.5, 1} becomes 0.5, 0.75 and 1.
        Anim.MergeWith(NewRtm({0, 0.5, 1}))
        AssertTimes({0, 0.5, 0.5, 0.75, 1}, Anim)
        Assert.Equal(0.0F, Anim.PlayTime)
    End Sub

    <Fact>
    Public Sub ReverseTurnsFramesTimesAndTotalMove()
        Dim Anim As rtm = NewRtm({0, 0.25, 1})
        Anim.TotalMove.X = 2
        ' The times become 1 minus the old ones in reverse order, so 0.25 turns into 0.75.
        Anim.Reverse(NewLinking())
        AssertTimes({0, 0.75, 1}, Anim)
        Assert.Equal({2.0F, 1, 0}, Enumerable.Range(0, 3).Select(Function(k) SourceFrame(Anim, k)))
        Assert.Equal(-2.0F, Anim.TotalMove.X)
    End Sub

    <Fact>
    Public Sub GeneratedFrameComesAfterTheChosenOneAtTheMidTime()
        Dim Anim As rtm = NewRtm({0, 0.5, 1})
        ' root goes from (1.5, 0, 3) to (2.5, 0, 6), its X scale from 1 to 3
        Anim.GetTransform("root", 2).Transform(0, 0) = 3
        ' The new frame goes in at index 2, halfway in time at 0.75. Its translation and scale are
        ' halfway too: X 2.0 (source 1.5), Z 4.5 and X scale 2.
        Anim.GenerateFrame(1, NewLinking().Profiles(0))
        AssertTimes({0, 0.5, 0.75, 1}, Anim)
        Assert.Equal(1.5F, SourceFrame(Anim, 2), 4)
        Assert.Equal(4.5F, Anim.GetTransform("root", 2).Transform(2, 3), 4)
        Assert.Equal(2.0F, Anim.GetTransform("root", 2).GetScale().X, 4)
        Assert.Equal(2.0F, SourceFrame(Anim, 3))
        ' the hand turns by 0.6 about Z from frame 0 to frame 1, and so by half as much up to the new frame
        Anim = NewRtm({0, 1})
        Dim Profile As LinkProfile = NewLinking().Profiles(0)
        Anim.Rotate("hand", New Tcoords With {.Z = 0.6F}, False, False, Profile, {1})
        Anim.GenerateFrame(0, Profile)
        Assert.Equal(-0.3F, Anim.GetTransform("hand", 1).GetRotation().Z, 4)
    End Sub

    <Fact>
    Public Sub CancelledTranslationKeepsTheRotationAndCarriesTheChildren()
        Dim Anim As rtm = NewRtm({0, 1})
        Dim Profile As LinkProfile = NewLinking().Profiles(0)
        ' the arm sits 1 above its pivot on root; it is turned about Z on both frames
        Anim.Rotate("arm", New Tcoords With {.Z = -0.5F}, False, False, Profile, {0, 1})
        ' Arm's inverse times hand gives hand in arm's own frame. It must be unchanged after the
        ' cancel, which shows that hand moved with arm.
        Dim Relative As matrix3d = Anim.GetTransform("arm", 0).GetInvert()
        Relative.Multiply(Anim.GetTransform("hand", 0))
        ' Only frame 0 is changed, and the children's translation is left.
        Anim.CancelTranslation("arm", Profile, False, {0})
        ' With its translation from root gone, arm's pivot (1, 0, 0) lands at X 1.5 and Y 0:
        ' root's X 0.5 plus 1, and no longer 1 above root.
        Dim Pivot As Tcoords = Point(Anim.GetTransform("arm", 0), 1, 0, 0)
        Assert.Equal(1.5F, Pivot.X, 4)
        Assert.Equal(0.0F, Pivot.Y, 4)
        Assert.Equal(0.5F, Anim.GetTransform("arm", 0).GetRotation().Z, 4)
        Dim After As matrix3d = Anim.GetTransform("arm", 0).GetInvert()
        After.Multiply(Anim.GetTransform("hand", 0))
        For i As Integer = 0 To 2
            For j As Integer = 0 To 3
                Assert.Equal(Relative.Transform(i, j), After.Transform(i, j), 4)
            Next
        Next
        ' with the children's translation cancelled too, the hand keeps the arm's rotation
        Anim.CancelTranslation("arm", Profile, True, {1})
        Assert.Equal(0.5F, Anim.GetTransform("hand", 1).GetRotation().Z, 4)
        Pivot = Point(Anim.GetTransform("hand", 1), 2, 0, 0)
        Dim ArmPoint As Tcoords = Point(Anim.GetTransform("arm", 1), 2, 0, 0)
        Assert.Equal(ArmPoint.X, Pivot.X, 4)
        Assert.Equal(ArmPoint.Y, Pivot.Y, 4)
    End Sub

    <Fact>
    Public Sub TotalMoveAppliedThenCancelledGivesTheAnimBack()
        Dim Anim As rtm = NewRtm({0, 0.5, 1})
        Dim Linking As LinkProfiles = NewLinking()
        ' The first call applies TotalMove, after which root's X stays at frame 0's 0.5 on every
        ' frame and hand's Z no longer climbs.
        Anim.ReTotalMove(Linking)
        ' root goes from (0.5, 0, 0) to (2.5, 0, 6): X and Z only
        Assert.Equal(2.0F, Anim.TotalMove.X)
        Assert.Equal(0.0F, Anim.TotalMove.Y)
        Assert.Equal(6.0F, Anim.TotalMove.Z)
        For f As Integer = 0 To 2
            Assert.Equal(0.5F, Anim.GetTransform("root", f).Transform(0, 3), 4)
            Assert.Equal(0.0F, Anim.GetTransform("hand", f).Transform(2, 3), 4)
        Next
        ' A second call on an applied TotalMove cancels it, as the form's TotalMove menu does on
        ' its second click.
        Anim.ReTotalMove(Linking)
        Assert.True(Anim.TotalMove.IsNull)
        For f As Integer = 0 To 2
            Assert.Equal(Translation(f, 2)(0), Anim.GetTransform("hand", f).Transform(0, 3), 4)
            Assert.Equal(Translation(f, 2)(2), Anim.GetTransform("hand", f).Transform(2, 3), 4)
        Next
    End Sub

    <Fact>
    Public Sub CenterPutsTheCenterOnComponentAtTheOffset()
        Dim Anim As rtm = NewRtm({0, 0.5, 1})
        ' Frame 0's root goes to the offset, and every frame moves by the same (9.5, 0, -1). Frame
        ' 2's root therefore lands at X 12, and hand on frame 1 at X 11 with its Y of 2 kept.
        Anim.Center(NewLinking(), New Tcoords With {.X = 10, .Z = -1})
        Assert.Equal(10.0F, Anim.GetTransform("root", 0).Transform(0, 3))
        Assert.Equal(-1.0F, Anim.GetTransform("root", 0).Transform(2, 3))
        Assert.Equal(12.0F, Anim.GetTransform("root", 2).Transform(0, 3))
        Assert.Equal(11.0F, Anim.GetTransform("hand", 1).Transform(0, 3))
        Assert.Equal(2.0F, Anim.GetTransform("hand", 1).Transform(1, 3))
    End Sub

    <Fact>
    Public Sub RescaleAboutThePivotCarriesTheChildrenOnlyWhenAsked()
        Dim Anim As rtm = NewRtm({0, 1})
        Dim Profile As LinkProfile = NewLinking().Profiles(0)
        ' Scaling about arm's pivot keeps the pivot at X 1.5. With the fourth argument False,
        ' hand's place is kept.
        Anim.ReScale("arm", New Tcoords With {.X = 2, .Y = 2, .Z = 2}, False, False, Profile, {0})
        Dim Pivot As Tcoords = Point(Anim.GetTransform("arm", 0), 1, 0, 0)
        Assert.Equal(1.5F, Pivot.X, 4)
        Assert.Equal(2.0F, Anim.GetTransform("arm", 0).GetScale().X, 4)
        Assert.Equal(2.0F, Anim.GetTransform("hand", 0).Transform(1, 3))
        ' With the fourth argument True, hand is scaled as well.
        Anim.ReScale("arm", New Tcoords With {.X = 2, .Y = 2, .Z = 2}, False, True, Profile, {1})
        Assert.Equal(2.0F, Anim.GetTransform("hand", 1).GetScale().Y, 4)
    End Sub

    <Fact>
    Public Sub ResetAlignsTheComponentOnItsParent()
        Dim Anim As rtm = NewRtm({0, 1})
        ' On frame 1, arm takes root's transform, and hand moves with it from Y 2 to 1. Frame 0 is
        ' untouched. The later call with True on frame 0 resets hand as well.
        Anim.ResetComponent("arm", NewLinking().Profiles(0), False, {1})
        Assert.True(Anim.GetTransform("arm", 1).isEqualTo(Anim.GetTransform("root", 1)))
        Assert.Equal(1.0F, Anim.GetTransform("hand", 1).Transform(1, 3), 4)
        Assert.Equal(1.0F, Anim.GetTransform("arm", 0).Transform(1, 3))
        Anim.ResetComponent("arm", NewLinking().Profiles(0), True, {0})
        Assert.True(Anim.GetTransform("hand", 0).isEqualTo(Anim.GetTransform("root", 0)))
    End Sub

    <Fact>
    Public Sub CopiedMoveComesFromTheReferenceFrame()
        Dim Anim As rtm = NewRtm({0, 1})
        Dim Reference As rtm = NewRtm({0, 0.5, 1})
        Dim Profile As LinkProfile = NewLinking().Profiles(0)
        ' in the reference frame, arm sits 1 above root and 5 further in Z, and hand 5 back from arm
        Reference.GetTransform("arm", 2).Transform(2, 3) = 11
        ' arm takes root's frame-0 place plus its offset in the reference, giving Y 1 and Z 5.
        ' hand, not copied itself, moves with arm by the same 5. Frame 1 is untouched.
        Anim.CopyComponentMove("arm", Reference.Frames(2), Profile, False, {0})
        Assert.Equal(1.0F, Anim.GetTransform("arm", 0).Transform(1, 3), 4)
        Assert.Equal(5.0F, Anim.GetTransform("arm", 0).Transform(2, 3), 4)
        Assert.Equal(5.0F, Anim.GetTransform("hand", 0).Transform(2, 3), 4)
        Assert.Equal(3.0F, Anim.GetTransform("arm", 1).Transform(2, 3))
        ' With True, hand also copies its reference place relative to arm, 8 - 5 = 3.
        Anim.CopyComponentMove("arm", Reference.Frames(2), Profile, True, {1})
        Assert.Equal(8.0F, Anim.GetTransform("arm", 1).Transform(2, 3), 4)
        Assert.Equal(3.0F, Anim.GetTransform("hand", 1).Transform(2, 3), 4)
        ' a root copies the reference move as it is
        Anim.CopyComponentMove("root", Reference.Frames(2), Profile, False, {0})
        Assert.Equal(2.5F, Anim.GetTransform("root", 0).Transform(0, 3), 4)
        Assert.Equal(6.0F, Anim.GetTransform("root", 0).Transform(2, 3), 4)
    End Sub

    <Fact>
    Public Sub ComponentJobsKeepTheAnimAndTheLinkingMatching()
        Dim Anim As rtm = NewRtm({0, 1})
        Dim Linking As LinkProfiles = NewLinking()
        ' The same jobs are run on the anim and the linking. claw takes hand's moves and hand's
        ' parent, which is pelvis once arm is gone. Renaming root carries CenterOn along.
        Anim.addComponent("claw", "hand")
        Linking.addComponent("claw", "hand")
        Anim.renameComponent("root", "pelvis")
        Linking.renameComponent("root", "pelvis")
        Anim.deleteComponent("arm")
        Linking.deleteComponent("arm")
        Anim.WriteToRtm()
        Dim Again As rtm = ReadRtm(Anim.FileName)
        Assert.Equal({"pelvis", "hand", "claw"}, Again.ComponentNameList)
        Assert.True(Linking.ComponentListMatches(Again.ComponentNameList))
        Assert.Equal(Translation(1, 2)(1), Again.GetTransform("claw", 1).Transform(1, 3))
        Assert.Equal(0.0F, Again.GetTransform("pelvis", 1).Transform(1, 3))
        Assert.Equal("pelvis", Linking.CenterOn)
        Assert.Equal("pelvis", Linking.Profiles(0).GetComponentNode("claw").parent.ComponentName)
    End Sub
End Class
