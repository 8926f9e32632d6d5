''' <summary>
''' Edits a copy of Form1.rtmLinkings, so that Cancel changes nothing; OK copies it back and saves
''' it to its .linking file.
''' </summary>
Public Class DialogComponentsLinkingManager
    Private Linking As LinkProfiles

    Private ReadOnly Property Profile As LinkProfile
        Get
            Return Linking.Profiles(ComboBox_Profiles.SelectedIndex)
        End Get
    End Property

    Private ReadOnly Property SelectedName As String
        Get
            Return CStr(TreeView_Linking.SelectedNode.Tag)
        End Get
    End Property

    Private Sub DialogComponentsLinkingManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Linking = New LinkProfiles
        Linking.SetLinking(Form1.rtmLinkings)
        TextBox_ModelType.Text = Linking.ModelType
        ComboBox_CenterOn.Items.Clear()
        ComboBox_CenterOn.Items.AddRange(Linking.Components)
        ComboBox_CenterOn.SelectedItem = Linking.CenterOn
        DisplayProfiles(0)
    End Sub

    ''' <summary>
    ''' Lists the profiles and selects the one at Index, which displays its tree. The last profile
    ''' cannot be deleted, since Form1 needs one.
    ''' </summary>
    Private Sub DisplayProfiles(ByVal Index As Integer)
        ComboBox_Profiles.Items.Clear()
        For Each LinkProfile As LinkProfile In Linking.Profiles
            ComboBox_Profiles.Items.Add(LinkProfile.ProfileName)
        Next
        Button_DeleteProfile.Enabled = Linking.Profiles.Length > 1
        ComboBox_Profiles.SelectedIndex = Index
    End Sub

    Private Sub DisplayTree()
        Profile.DisplayTree(TreeView_Linking, Form1.CheckBox_TranslatorOn.Checked)
        GroupBox_Component.Enabled = False
    End Sub

    Private Sub ComboBox_Profiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Profiles.SelectedIndexChanged
        DisplayTree()
    End Sub

    Private Sub TextBox_ProfileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_ProfileName.TextChanged
        Button_AddProfile.Enabled = TextBox_ProfileName.Text <> ""
    End Sub

    Private Sub Button_AddProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddProfile.Click
        Linking.AddProfile(TextBox_ProfileName.Text, ComboBox_Profiles.SelectedIndex)
        DisplayProfiles(Linking.Profiles.Length - 1)
    End Sub

    Private Sub Button_DeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DeleteProfile.Click
        Linking.DeleteProfile(ComboBox_Profiles.SelectedIndex)
        DisplayProfiles(0)
    End Sub

    ''' <summary>
    ''' True when Node is Ancestor or lies below it.
    ''' </summary>
    Private Shared Function IsDescendant(ByVal Node As LinkNode, ByVal Ancestor As LinkNode) As Boolean
        Do While Node IsNot Nothing
            If Node Is Ancestor Then Return True
            Node = Node.parent
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Shows the chosen component's parent, offering "(none)" and the components that are not
    ''' its descendants, and its pivot.
    ''' </summary>
    Private Sub TreeView_Linking_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Linking.AfterSelect
        Dim Node As LinkNode = Profile.GetComponentNode(SelectedName)
        ComboBox_Parent.Items.Clear()
        ComboBox_Parent.Items.Add("(none)")
        For Each Link As LinkNode In Profile.Links
            If Not IsDescendant(Link, Node) Then ComboBox_Parent.Items.Add(Link.ComponentName)
        Next
        If Node.parent Is Nothing Then
            ComboBox_Parent.SelectedIndex = 0
        Else
            ComboBox_Parent.SelectedItem = Node.parent.ComponentName
        End If
        NumericUpDownPivotX.Value = Node.pivot.X
        NumericUpDownPivotY.Value = Node.pivot.Y
        NumericUpDownPivotZ.Value = Node.pivot.Z
        GroupBox_Component.Enabled = True
    End Sub

    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        Dim Name As String = SelectedName
        Profile.SetParent(Name, If(ComboBox_Parent.SelectedIndex = 0, "", CStr(ComboBox_Parent.SelectedItem)))
        Dim Pivot As New Tcoords
        Pivot.X = NumericUpDownPivotX.Value
        Pivot.Y = NumericUpDownPivotY.Value
        Pivot.Z = NumericUpDownPivotZ.Value
        If CheckBox_AllProfiles.Checked Then
            Linking.SetPivotAllProfiles(Name, Pivot)
        Else
            Linking.SetPivot(Name, Pivot, ComboBox_Profiles.SelectedIndex)
        End If
        DisplayTree()
    End Sub

    ''' <summary>
    ''' A linking with no file yet (the default made for an anim that no profile matched) is saved
    ''' to a new file named after its model type in the linking profiles folder.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Linking.ModelType = TextBox_ModelType.Text
        Linking.CenterOn = ComboBox_CenterOn.Text
        Form1.rtmLinkings.SetLinking(Linking)
        If Form1.rtmLinkings.IniPath = "" Then
            Form1.rtmLinkings.IniPath = Form1.appPath & Form1.LinkingProfilesDir & "/" & Linking.ModelType & ".linking"
            Form1.rtmLinkings.ini = New IniReader(Form1.rtmLinkings.IniPath)
        End If
        Form1.rtmLinkings.SaveIni()
        Form1.DisplayLinkingProfile()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
