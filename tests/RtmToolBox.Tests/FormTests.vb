Imports RtmToolBox

''' <summary>
''' The jobs as the main form and its dialogs run them. Dialogs are shown modeless, so that no
''' test waits on them.
''' </summary>
Public Class FormTests
    ''' <summary>
    ''' Turns each list item into its text with CStr, so a whole list can be compared with an
    ''' expected array in one assert.
    ''' </summary>
    Private Shared Function ItemTexts(ByVal List As ListBox) As String()
        Return List.Items.Cast(Of Object).Select(Function(Item) CStr(Item)).ToArray()
    End Function

    <Fact>
    Public Sub OpeningAnimsShowsFramesLinkingAndPlayTime()
        ' walk.rtm goes in as Rtm1 through OpenRtm1, and the form's controls are read back from
        ' there. The same file then goes in as Rtm2 through the second open dialog's handler.
        Dim Main As Form1 = MainForm()
        Dim Path As String = IO.Path.Combine(NewFolder(), "walk.rtm")
        WriteRtm(Path, {0, 0.5, 1})
        ' The play time is kept in milliseconds under the file's path, so 1250 becomes 1.25 s on
        ' the anim and in the numeric box.
        Main.iniPtime.Write("Playtime", Path, 1250)
        OpenRtm1(Main, Path)
        Assert.Equal(1.25F, Main.Rtm1.PlayTime)
        Assert.Equal(1.25D, Main.Numeric_Rtm1PlayTime.Value)
        ' Each frame shows as "index : time". Commas are turned into points so the check holds
        ' under a culture whose decimal separator is a comma.
        Assert.Equal({"0 : 0", "1 : 0.5", "2 : 1"}, ItemTexts(Main.Disp_Rtm1FrameList).Select(Function(T) T.Replace(",", ".")))
        ' All three frames come up selected after opening, which SelectArmOnFrames0And2 relies on.
        Assert.Equal(3, Main.Disp_Rtm1FrameList.SelectedIndices.Count)
        Assert.Equal("robot", Main.Disp_ModelType.Text)
        ' The first profile of the linking found for the anim's components becomes the current
        ' one. Its tree nests root, arm and hand.
        Assert.Same(Main.rtmLinkings.Profiles(0), Main.rtmLinking)
        Assert.Equal("hand", Main.Disp_LinkingTree.Nodes(0).Nodes(0).Nodes(0).Tag)
        Assert.True(Main.FramesSplitAnimToolStripMenuItem.Enabled)
        ' Saving Rtm2 stays off until an anim is loaded as Rtm2.
        Assert.False(Main.SaveRtm2AsToolStripMenuItem.Enabled)
        Main.OpenFileDialog2.FileName = Path
        ' The FileOk handler is called directly by name, so no dialog waits for input.
        RunHandler(Main, "OpenFileDialog2_FileOk", New ComponentModel.CancelEventArgs())
        Assert.Equal(3, Main.Rtm2.FrameCount)
        Assert.Equal(3, Main.Disp_Rtm2FrameList.Items.Count)
        Assert.True(Main.SaveRtm2AsToolStripMenuItem.Enabled)
        Assert.True(Main.ContextMenuTreeViewCopyMove.Enabled)
    End Sub

    <Fact>
    Public Sub ReverseAndTotalMoveMenusEditAndSaveRtm1()
        Dim Main As Form1 = MainFormWithAnim()
        ' With AutoSave on, each menu job writes Rtm1 to its file, so the checks read the file
        ' back instead of the anim in memory.
        Main.AutoSave = True
        Main.FramesReverseAnimToolStripMenuItem.PerformClick()
        ' Reversed, frame 0 holds what frame 2 held: root X 2.5.
        Assert.Equal(2.5F, ReadRtm(Main.Rtm1.FileName).GetTransform("root", 0).Transform(0, 3))
        Main.CenterTotalMoveToolStripMenuItem.PerformClick()
        Assert.Equal("Cancel TotalMove", Main.CenterTotalMoveToolStripMenuItem.Text)
        ' After the reverse, root goes from X 2.5 to 0.5, so the applied TotalMove is -2, and the
        ' menu text flips to offer the cancel.
        Assert.Equal(-2.0F, ReadRtm(Main.Rtm1.FileName).TotalMove.X)
        Main.CenterTotalMoveToolStripMenuItem.PerformClick()
        Assert.Equal("Apply TotalMove", Main.CenterTotalMoveToolStripMenuItem.Text)
        Assert.True(ReadRtm(Main.Rtm1.FileName).TotalMove.IsNull)
    End Sub

    ''' <summary>
    ''' Selects frames 0 and 2 and the arm in the tree.
    ''' </summary>
    Private Shared Function SelectArmOnFrames0And2() As Form1
        Dim Main As Form1 = MainFormWithAnim()
        ' Opening selects every frame, so taking out index 1 leaves frames 0 and 2.
        Main.Disp_Rtm1FrameList.SelectedIndices.Remove(1)
        ' Nodes(0) is root, and its first child is arm.
        Main.selectedNode = Main.Disp_LinkingTree.Nodes(0).Nodes(0)
        Return Main
    End Function

    <Fact>
    Public Sub RotateDialogTurnsTheComponentAboutItsPivotOnSelectedFrames()
        ' The dialog works on the form's selection: arm on frames 0 and 2, with hand as arm's
        ' child.
        Dim Main As Form1 = SelectArmOnFrames0And2()
        Using Dialog As New DialogTransformRotate
            Dialog.Show()
            Dialog.NumericUpDownZ.Value = 90
            Dialog.OK_Button.PerformClick()
        End Using
        For Each f As Integer In {0, 2}
            ' the arm's pivot (1, 0, 0) stays put and the hand, at (1, 1) from it, turns to (1, -1)
            Dim Pivot As Tcoords = Point(Main.Rtm1.GetTransform("arm", f), 1, 0, 0)
            Assert.Equal(f + 1.5F, Pivot.X, 4)
            Assert.Equal(1.0F, Pivot.Y, 4)
            Dim Hand As Tcoords = Point(Main.Rtm1.GetTransform("hand", f), 2, 0, 0)
            Assert.Equal(1.0F, Hand.X - Pivot.X, 4)
            Assert.Equal(-1.0F, Hand.Y - Pivot.Y, 4)
        Next
        ' Frame 1 isn't selected, so hand keeps Y 2 there, and the edit leaves Rtm1 marked
        ' unsaved.
        Assert.Equal(2.0F, Main.Rtm1.GetTransform("hand", 1).Transform(1, 3))
        Assert.False(Main.Rtm1.Saved)
    End Sub

    <Fact>
    Public Sub TranslateDialogMovesTheComponentAndItsChildrenOnSelectedFrames()
        ' Y 3 is added on frames 0 and 2: arm goes from 1 to 4, and its child hand from 2 to 5.
        ' The unselected frame 1 and the parent root keep their values.
        Dim Main As Form1 = SelectArmOnFrames0And2()
        Using Dialog As New DialogTransformTranslate
            Dialog.Show()
            Dialog.NumericUpDownY.Value = 3
            Dialog.OK_Button.PerformClick()
        End Using
        Assert.Equal(4.0F, Main.Rtm1.GetTransform("arm", 2).Transform(1, 3), 4)
        Assert.Equal(5.0F, Main.Rtm1.GetTransform("hand", 0).Transform(1, 3), 4)
        Assert.Equal(1.0F, Main.Rtm1.GetTransform("arm", 1).Transform(1, 3))
        Assert.Equal(0.0F, Main.Rtm1.GetTransform("root", 2).Transform(1, 3))
    End Sub

    <Fact>
    Public Sub MatrixDialogSavesTheEditedCellsAndKeepsUnreadableOnes()
        Dim Main As Form1 = SelectArmOnFrames0And2()
        Using Dialog As New DialogTransformShowMatrix
            Dialog.Show()
            ' Columns 0 to 2 of grid row 3 are X, Y and Z of the translation. The unreadable "x"
            ' and the empty cell keep their old values, while "4" is taken.
            Dialog.DataGridView1.Item(0, 3).Value = "x"
            Dialog.DataGridView1.Item(1, 3).Value = Nothing
            Dialog.DataGridView1.Item(2, 3).Value = "4"
            ' The end-edit handler is run by name for the Z cell, as no user edits the grid here.
            RunHandler(Dialog, "DataGridView1_CellEndEdit", New DataGridViewCellEventArgs(2, 3))
            Dialog.Button_save.PerformClick()
        End Using
        ' on frame 0 the arm, at (0.5, 1, 0), moves to Z 4 and the hand follows it
        Assert.Equal(0.5F, Main.Rtm1.GetTransform("arm", 0).Transform(0, 3), 4)
        Assert.Equal(1.0F, Main.Rtm1.GetTransform("arm", 0).Transform(1, 3), 4)
        Assert.Equal(4.0F, Main.Rtm1.GetTransform("arm", 0).Transform(2, 3), 4)
        Assert.Equal(4.0F, Main.Rtm1.GetTransform("hand", 0).Transform(2, 3), 4)
    End Sub

    <Fact>
    Public Sub InsertDialogMarksTheInsertedFrameAndCancelKeepsRtm1()
        ' Rtm1 gets a 2 s play time, and Rtm2 is a three-frame anim with the same, so both have
        ' seconds to insert by.
        Dim Main As Form1 = MainFormWithAnim()
        Main.Rtm1.PlayTime = 2
        Main.Rtm2 = NewRtm({0, 0.5, 1}, 2)
        Using Dialog As New DialogFramesInsertFrame
            Dialog.Show()
            ' Frame times are updated by default.
            Assert.True(Dialog.CheckBox_UpdateFrameTime.Checked)
            Dialog.ListBox_rtm1.SelectedIndex = 2
            Dialog.ListBox_rtm2.SelectedIndex = 0
            ' Rtm2's frame 0 goes in at position 2 of a working anim, Rtm3. The list tags each
            ' frame with the anim it came from and its new index, which the first 8 characters
            ' hold.
            Dialog.Button_insert.PerformClick()
            Assert.Equal({"Rtm1 : 0", "Rtm1 : 1", "Rtm2 : 2", "Rtm1 : 3"}, ItemTexts(Dialog.ListBox_rtm1).Select(Function(T) T.Substring(0, 8)))
            Assert.Equal(4, Main.Rtm3.FrameCount)
            ' Cancel drops Rtm3, so Rtm1 keeps its 3 frames.
            Dialog.Cancel_Button.PerformClick()
        End Using
        Assert.Equal(3, Main.Rtm1.FrameCount)
    End Sub

    <Fact>
    Public Sub SplitDialogWritesBothParts()
        Dim Main As Form1 = MainFormWithAnim()
        Main.AutoSave = True
        Main.Rtm1.PlayTime = 2
        Using Dialog As New DialogFramesSplitRtm
            Dialog.Show()
            ' OK is pressed with the dialog's own split point.
            Dialog.OK_Button.PerformClick()
        End Using
        ' Both parts are written beside walk.rtm, with _part1 and _part2 added to the name. Rtm1
        ' now points at part 1, while walk.rtm itself keeps its 3 frames.
        Dim Folder As String = IO.Path.GetDirectoryName(Main.Rtm1.FileName)
        Assert.Equal(IO.Path.Combine(Folder, "walk_part1.rtm"), Main.Rtm1.FileName)
        Assert.Equal(2, ReadRtm(IO.Path.Combine(Folder, "walk_part1.rtm")).FrameCount)
        Assert.Equal(2, ReadRtm(IO.Path.Combine(Folder, "walk_part2.rtm")).FrameCount)
        Assert.Equal(3, ReadRtm(IO.Path.Combine(Folder, "walk.rtm")).FrameCount)
        ' Two 2-frame parts out of 3 frames share the middle one, at 1 s of the 2 s play time.
        ' Part 2 therefore lasts 1 s, stored as 1000 ms under Rtm2's path.
        Assert.Equal(1000L, Main.iniPtime.ReadLong("Playtime", Main.Rtm2.FileName, 0))
    End Sub

    <Fact>
    Public Sub CenterDialogCentersRtm1OnTheOffset()
        Dim Main As Form1 = MainFormWithAnim()
        Using Dialog As New DialogCenterAutocenterOffset
            Dialog.Show()
            ' An X offset of 1.5 puts frame 0's root at X 1.5. The other frames shift by the same
            ' amount, so frame 2, which is 2 further, lands at 3.5.
            Dialog.NumericUpDownX.Value = 1.5D
            Dialog.OK_Button.PerformClick()
        End Using
        Assert.Equal(1.5F, Main.Rtm1.GetTransform("root", 0).Transform(0, 3))
        Assert.Equal(3.5F, Main.Rtm1.GetTransform("root", 2).Transform(0, 3))
    End Sub

    <Fact>
    Public Sub ReCenterFolderChangesOnlyMatchingAnims()
        Dim Folder As String = NewFolder()
        ' kick.rtm has foot where the linking has hand, so its component list doesn't match.
        WriteRtm(IO.Path.Combine(Folder, "walk.rtm"), {0, 1})
        Dim Other As rtm = NewRtm({0, 1})
        Other.renameComponent("hand", "foot")
        Other.FileName = IO.Path.Combine(Folder, "kick.rtm")
        Other.WriteToRtm()
        ' Its bytes are kept to prove the file is left as it was.
        Dim OtherBytes() As Byte = IO.File.ReadAllBytes(Other.FileName)
        Dim PassedOver As Integer
        ' One anim is recentred and one is counted in PassedOver. walk's root on frame 0 goes from
        ' X 0.5 to 0.
        Assert.Equal(1, DialogFolderProcess.ReCenterFolder(Folder, NewLinking(), PassedOver))
        Assert.Equal(1, PassedOver)
        Assert.Equal(0.0F, ReadRtm(IO.Path.Combine(Folder, "walk.rtm")).GetTransform("root", 0).Transform(0, 3))
        Assert.Equal(OtherBytes, IO.File.ReadAllBytes(Other.FileName))
    End Sub

    <Fact>
    Public Sub JobManagerKeepsRtm1AndItsLinkingMatching()
        Dim Main As Form1 = MainFormWithAnim()
        Main.AutoSave = True
        ' The job manager edits Rtm1's components and the linking together. With AutoSave on, the
        ' result is read back from the file.
        Using Dialog As New DialogComponentsJobManager
            Dialog.Show()
            Dialog.ListBox_Components.SelectedItem = "hand"
            Dialog.TextBox_Name.Text = "claw"
            Dialog.Button_Add.PerformClick()
            Dialog.ListBox_Components.SelectedItem = "root"
            Dialog.TextBox_Name.Text = "pelvis"
            Dialog.Button_Rename.PerformClick()
            Dialog.ListBox_Components.SelectedItem = "arm"
            ' Deleting arm hands hand and claw to the renamed root, so the tree's root node ends
            ' with two children.
            Dialog.Button_Delete.PerformClick()
            Assert.Equal({"pelvis", "hand", "claw"}, ItemTexts(Dialog.ListBox_Components))
        End Using
        Dim Saved As rtm = ReadRtm(Main.Rtm1.FileName)
        Assert.Equal({"pelvis", "hand", "claw"}, Saved.ComponentNameList)
        Assert.True(Main.rtmLinkings.ComponentListMatches(Saved.ComponentNameList))
        Assert.Equal("Component Count : 3", Main.Disp_Rtm1ComponentCount.Text)
        Assert.Equal(2, Main.Disp_LinkingTree.Nodes(0).Nodes.Count)
    End Sub

    <Fact>
    Public Sub JobManagerUnloadsAReferenceThatNoLongerMatches()
        Dim Main As Form1 = MainFormWithAnim()
        ' Rtm1's own file is opened as Rtm2, so both start with the same components.
        Main.OpenFileDialog2.FileName = Main.Rtm1.FileName
        RunHandler(Main, "OpenFileDialog2_FileOk", New ComponentModel.CancelEventArgs())
        Using Dialog As New DialogComponentsJobManager
            Dialog.Show()
            Dialog.ListBox_Components.SelectedItem = "hand"
            Dialog.TextBox_Name.Text = "palm"
            ' Renaming hand in Rtm1 leaves Rtm2's list unmatched. Rtm2 is then unloaded, its frame
            ' list cleared, and the merge menu and copy-move context menu turned off.
            Dialog.Button_Rename.PerformClick()
        End Using
        Assert.Null(Main.Rtm2)
        Assert.Empty(Main.Disp_Rtm2FrameList.Items)
        Assert.False(Main.FramesMergeAnimsToolStripMenuItem.Enabled)
        Assert.False(Main.ContextMenuTreeViewCopyMove.Enabled)
    End Sub

    <Fact>
    Public Sub LinkingManagerSavesANewProfileFileThatIsFoundNextTime()
        Dim Main As Form1 = MainFormWithAnim()
        ' Removing robot.linking and building a default linking gives an unsaved single profile,
        ' so Delete Profile starts off.
        IO.File.Delete(Main.appPath & "/robot.linking")
        Main.rtmLinkings.CreateDefault(Main.Rtm1.ComponentNameList)
        Using Dialog As New DialogComponentsLinkingManager
            Dialog.Show()
            Assert.False(Dialog.Button_DeleteProfile.Enabled)
            Dialog.TextBox_ModelType.Text = "crane"
            Dialog.ComboBox_CenterOn.SelectedItem = "arm"
            ' The third top-level node of the dialog's tree is hand.
            Dialog.TreeView_Linking.SelectedNode = Dialog.TreeView_Linking.Nodes(2)
            Assert.Equal("hand", Dialog.TreeView_Linking.SelectedNode.Tag)
            Dialog.ComboBox_Parent.SelectedItem = "arm"
            Dialog.NumericUpDownPivotX.Value = 2
            ' Apply sets hand's parent to arm and its pivot X to 2 in the current profile, before
            ' that profile is copied as "copy".
            Dialog.Button_Apply.PerformClick()
            Dialog.TextBox_ProfileName.Text = "copy"
            Dialog.Button_AddProfile.PerformClick()
            Assert.True(Dialog.Button_DeleteProfile.Enabled)
            Dialog.OK_Button.PerformClick()
        End Using
        ' OK saves the linking under a file named after the model type, so crane.linking is
        ' written.
        Assert.Equal(Main.appPath & "/crane.linking", Main.rtmLinkings.IniPath)
        Assert.Equal({"Default", "copy"}, Main.Disp_profiles.Items.Cast(Of Object).Select(Function(Item) CStr(Item)))
        Dim Loaded As New LinkProfiles
        ' A fresh load from the app folder finds crane.linking by the anim's components, with the
        ' edits kept in both profiles.
        Loaded.LoadLinking(Main.Rtm1.ComponentNameList, Main.appPath)
        Assert.Equal("crane", Loaded.ModelType)
        Assert.Equal("arm", Loaded.CenterOn)
        Assert.Equal("arm", Loaded.Profiles(1).GetComponentNode("hand").parent.ComponentName)
        Assert.Equal(2.0F, Loaded.GetPivot("hand", 0).X)
    End Sub
End Class
