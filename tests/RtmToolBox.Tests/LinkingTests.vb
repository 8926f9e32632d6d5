Imports RtmToolBox

Public Class LinkingTests
    <Fact>
    Public Sub LoadLinkingFindsTheSavedProfileWhateverTheCulture()
        MainForm()
        Dim Folder As String = NewFolder()
        Dim Saved As LinkProfiles = NewLinking()
        ' "flat" is a copy of profile 0. In it, hand is cut loose and arm's pivot gets fractional
        ' values.
        Saved.AddProfile("flat", 0)
        Saved.Profiles(1).SetParent("hand", "")
        Saved.SetPivot("arm", New Tcoords With {.X = 1.25, .Y = -0.5}, 1)
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under fr-FR the decimal separator is a comma, yet saving and loading must still give
        ' 1.25 and -0.5 back.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            ' A file that isn't a profile lies in the folder and has to be passed over by the
            ' search.
            IO.File.WriteAllText(IO.Path.Combine(Folder, "notes.txt"), "not a profile")
            SaveLinking(Saved, IO.Path.Combine(Folder, "robot.linking"))
            Dim Loaded As New LinkProfiles
            ' The components are given in another order than in the file and still find it.
            Loaded.LoadLinking({"hand", "root", "arm"}, Folder)
            Assert.Equal(IO.Path.Combine(Folder, "robot.linking"), Loaded.IniPath)
            Assert.Equal("robot", Loaded.ModelType)
            Assert.Equal("root", Loaded.CenterOn)
            Assert.Equal({"Default", "flat"}, Loaded.Profiles.Select(Function(P) P.ProfileName))
            Dim Arm As LinkNode = Loaded.Profiles(0).GetComponentNode("arm")
            Assert.Equal("root", Arm.parent.ComponentName)
            Assert.Equal({"hand"}, Arm.children.Select(Function(N) N.ComponentName))
            Assert.Equal(1.0F, Arm.pivot.X)
            Assert.Null(Loaded.Profiles(1).GetComponentNode("hand").parent)
            Assert.Empty(Loaded.Profiles(1).GetComponentNode("arm").children)
            Assert.Equal(1.25F, Loaded.GetPivot("arm", 1).X)
            Assert.Equal(-0.5F, Loaded.GetPivot("arm", 1).Y)
        Finally
            ' The culture is restored even when an assert fails, so later code on this thread
            ' keeps it.
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Sub

    <Fact>
    Public Sub FindIniPassesOverAProfileOfOtherComponents()
        Dim Folder As String = NewFolder()
        SaveLinking(NewLinking(), IO.Path.Combine(Folder, "robot.linking"))
        ' A profile for root, arm and hand matches neither a list with an extra component nor one
        ' with a component missing. The empty string means none was found.
        Assert.Equal("", New LinkProfiles().FindIni({"root", "arm", "leg"}, Folder))
        Assert.Equal("", New LinkProfiles().FindIni({"root", "arm"}, Folder))
    End Sub

    <Fact>
    Public Sub DeletedComponentHandsItsChildrenToItsParent()
        Dim Linking As LinkProfiles = NewLinking()
        ' CenterOn names the component about to be deleted, so that its clearing can be checked.
        Linking.CenterOn = "arm"
        ' arm's child hand is handed to root, and arm leaves the component list and the profile.
        Linking.deleteComponent("arm")
        Dim Profile As LinkProfile = Linking.Profiles(0)
        Assert.Equal({"root", "hand"}, Linking.Components)
        Assert.Equal({"root", "hand"}, Profile.Links.Select(Function(N) N.ComponentName))
        Assert.Same(Profile.GetComponentNode("root"), Profile.GetComponentNode("hand").parent)
        Assert.Equal({"hand"}, Profile.GetComponentNode("root").children.Select(Function(N) N.ComponentName))
        Assert.Equal("", Linking.CenterOn)
        ' Deleting a component with no parent leaves its children with no parent.
        Linking.deleteComponent("root")
        Assert.Null(Profile.GetComponentNode("hand").parent)
    End Sub

    <Fact>
    Public Sub DisplayTreeNestsTheComponentsWithTranslatedNames()
        Dim Main As Form1 = MainForm()
        ' The Translator section maps a component name to the text shown, while the node's Tag
        ' keeps the real name.
        Main.ini.Write("Translator", "arm", "Upper arm")
        Dim Linking As LinkProfiles = NewLinking()
        Dim Tree As New TreeView
        ' With True the names are translated, and the arm node comes up expanded.
        Linking.DisplayTree(0, Tree, True)
        Assert.Equal(1, Tree.Nodes.Count)
        Dim Arm As TreeNode = Tree.Nodes(0).Nodes(0)
        Assert.Equal("root", Tree.Nodes(0).Tag)
        Assert.Equal("Upper arm", Arm.Text)
        Assert.Equal("arm", Arm.Tag)
        Assert.Equal("hand", Arm.Nodes(0).Text)
        Assert.True(Arm.IsExpanded)
        Main.ini.Write("Translator", "hand", "Fist")
        ' The new translation is picked up only after UpdateTransName. With False the raw names
        ' show instead.
        Linking.UpdateTransName("hand")
        Linking.DisplayTree(0, Tree, False)
        Assert.Equal("arm", Tree.Nodes(0).Nodes(0).Text)
        Linking.DisplayTree(0, Tree, True)
        Assert.Equal("Fist", Tree.Nodes(0).Nodes(0).Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub NewParentIsKeptThroughSaveAndLoad()
        Dim Linking As LinkProfiles = NewLinking()
        ' The chain becomes arm, then root, then hand: arm at the top with root under it.
        Linking.Profiles(0).SetParent("hand", "root")
        Linking.Profiles(0).SetParent("arm", "")
        Linking.Profiles(0).SetParent("root", "arm")
        Dim Path As String = IO.Path.Combine(NewFolder(), "robot.linking")
        SaveLinking(Linking, Path)
        Dim Loaded As New LinkProfiles
        ' LoadIni reads the file at the given path directly, without FindIni's search.
        Loaded.LoadIni(Path)
        Dim Profile As LinkProfile = Loaded.Profiles(0)
        Assert.Null(Profile.GetComponentNode("arm").parent)
        Assert.Equal({"root"}, Profile.GetComponentNode("arm").children.Select(Function(N) N.ComponentName))
        Assert.Equal({"hand"}, Profile.GetComponentNode("root").children.Select(Function(N) N.ComponentName))
        Assert.Equal("root", Profile.GetComponentNode("hand").parent.ComponentName)
    End Sub
End Class
