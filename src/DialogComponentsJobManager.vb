''' <summary>
''' Each job runs at once on Rtm1 and its linking together, so that the two keep matching.
''' </summary>
Public Class DialogComponentsJobManager
    ''' <summary>
    ''' The list holds component names as strings, so the selected item is read back as a name.
    ''' </summary>
    Private ReadOnly Property SelectedName As String
        Get
            Return CStr(ListBox_Components.SelectedItem)
        End Get
    End Property

    ''' <summary>
    ''' Reloads the list from Rtm1 after every job and selects the first name, so that Add and
    ''' Delete always have a selected component to work from.
    ''' </summary>
    Private Sub DisplayComponents()
        ListBox_Components.Items.Clear()
        ListBox_Components.Items.AddRange(Form1.Rtm1.ComponentNameList)
        ListBox_Components.SelectedIndex = 0
        ' The anim keeps at least one component.
        Button_Delete.Enabled = Form1.Rtm1.ComponentCount > 1
    End Sub

    Private Sub DialogComponentsJobManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayComponents()
    End Sub

    ''' <summary>
    ''' An empty name, or one that the anim already has, is refused with a message.
    ''' </summary>
    Private Function NameRefused() As Boolean
        ' Or evaluates both sides. Contains compares exactly, so a name that differs from an
        ' existing one only in case is accepted.
        If TextBox_Name.Text = "" Or Form1.Rtm1.ComponentNameList.Contains(TextBox_Name.Text) Then
            MsgBox("Please enter a name that the anim does not use yet", MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs after every job. It saves Rtm1, or only marks it unsaved when auto-save is off. It then
    ''' refreshes Form1's anim and linking displays and reloads this list.
    ''' </summary>
    Private Sub JobDone()
        SaveRtm(Form1.Rtm1, False)
        Form1.DisplayRtm1Info()
        Form1.DisplayLinkingProfile()
        DisplayComponents()
        ' A reference anim that no longer has Rtm1's components is unloaded.
        If Not Form1.Rtm2 Is Nothing AndAlso Not Form1.Rtm1.SameComponents(Form1.Rtm2.ComponentNameList) Then
            ' Rtm2 is compared by its set of names, in any order. AndAlso keeps SameComponents
            ' from being called when no reference anim is loaded.
            Form1.Rtm2 = Nothing
            Form1.DisplayRtm2Info()
            Form1.RefreshEnabledActions()
        End If
    End Sub

    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        If NameRefused() Then Exit Sub
        ' The new component copies the selected one's moves in every frame of Rtm1, and its parent
        ' and pivot in the linking.
        Form1.Rtm1.addComponent(TextBox_Name.Text, SelectedName)
        Form1.rtmLinkings.addComponent(TextBox_Name.Text, SelectedName)
        JobDone()
    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        ' Kept in a local so that both deletes use the same name.
        Dim Name As String = SelectedName
        Form1.Rtm1.deleteComponent(Name)
        Form1.rtmLinkings.deleteComponent(Name)
        JobDone()
    End Sub

    Private Sub Button_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Rename.Click
        ' The new name is checked against Rtm1's names, so renaming a component to its current
        ' name is refused as a duplicate.
        If NameRefused() Then Exit Sub
        Dim Name As String = SelectedName
        Form1.Rtm1.renameComponent(Name, TextBox_Name.Text)
        Form1.rtmLinkings.renameComponent(Name, TextBox_Name.Text)
        JobDone()
    End Sub

    ''' <summary>
    ''' Each job is already applied and saved by JobDone, so OK and Cancel only close the dialog;
    ''' Cancel undoes nothing.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
