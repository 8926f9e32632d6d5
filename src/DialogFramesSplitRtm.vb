''' <summary>
''' Lets the user choose a frame of Form1.Rtm1 at which to split it into two animations. Load lists
''' each frame's index and time, and the selection handler keeps the choice away from the first and
''' last frames. OK saves Rtm1 and, if present, Rtm2 (otherwise it creates an empty Rtm2). It then
''' splits Rtm1 at the chosen index, loads the two halves into Rtm1 and Rtm2, saves them under
''' "_part1" and "_part2" names, and refreshes Form1.
''' </summary>
Public Class DialogFramesSplitRtm
    Private Sub DialogFramesSplitRtm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ListBox_rtm1.Items.Clear()
        For k = 0 To Form1.Rtm1.FrameCount - 1
            Me.ListBox_rtm1.Items.Add("Rtm1 : " & k & " : " & Form1.Rtm1.Frames(k).Time)

        Next
        Me.ListBox_rtm1.SelectedIndex = 1
    End Sub

    Private Sub ListBox_rtm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_rtm1.SelectedIndexChanged
        ' Keeps the split index between 1 and FrameCount-2. With 5 frames, choosing 0 becomes 1
        ' and choosing 4 becomes 3. Setting SelectedIndex raises this event again, and that second
        ' pass changes nothing.
        If Me.ListBox_rtm1.SelectedIndex = 0 Then
            Me.ListBox_rtm1.SelectedIndex = 1
        End If

        If Me.ListBox_rtm1.SelectedIndex = Form1.Rtm1.FrameCount - 1 Then
            Me.ListBox_rtm1.SelectedIndex = Form1.Rtm1.FrameCount - 2
        End If
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Save Rtm1
        SaveRtm(Form1.Rtm1, True)
        Form1.SavePlayTimeToIni(Form1.Rtm1)
        'Save rtm2
        If Not Form1.Rtm2 Is Nothing Then
            SaveRtm(Form1.Rtm2, True)
            Form1.SavePlayTimeToIni(Form1.Rtm2)
        Else
            Form1.Rtm2 = New rtm()
        End If


        'Split Rtm1
        Dim temp As rtm()
        ' Split returns an array whose first two entries become Rtm1 and Rtm2 below.
        temp = Form1.Rtm1.Split(Me.ListBox_rtm1.SelectedIndex)

        Form1.Rtm1.SetAnim(temp(0))
        Form1.Rtm2.SetAnim(temp(1))

        'Save both rtm
        Form1.Rtm1.FileName = Form1.Rtm1.FileName.Insert(Form1.Rtm1.FileName.LastIndexOf("."), "_part1")
        ' "_part1" was inserted before the last dot, e.g. walk.rtm becomes walk_part1.rtm.
        SaveRtm(Form1.Rtm1, False)
        Form1.SavePlayTimeToIni(Form1.Rtm1)

        Form1.Rtm2.FileName = Form1.Rtm2.FileName.Insert(Form1.Rtm2.FileName.LastIndexOf("."), "_part2")
        ' Rtm2's name gets "_part2" the same way.
        SaveRtm(Form1.Rtm2, False)
        Form1.SavePlayTimeToIni(Form1.Rtm2)


        'update form rtms infos & controls
        Form1.DisplayRtm1Info()
        Form1.DisplayRtm2Info()
        Form1.RefreshEnabledActions()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
