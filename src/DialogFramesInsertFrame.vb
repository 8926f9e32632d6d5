''' <summary>
''' Lets the user edit Form1.Rtm3, which starts from Rtm1, by inserting frames taken from Rtm2 and
''' removing frames, with optional updates to frame times and play time. Load fills both list boxes
''' from Form1's animations and loads Rtm1 into Rtm3. Insert and Remove change Rtm3 and keep
''' ListBox_rtm1 in step with it by position. Only OK loads Rtm3 back into Rtm1, saves it and its
''' play time, and refreshes Form1. Cancel just closes. The two time check boxes are linked so that
''' updating play time always implies updating frame times.
''' </summary>
Public Class DialogFramesInsertFrame

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Rtm3 holds every edit made in this dialog, so it is loaded into Rtm1 before saving for
        ' the saved file and Form1's display to reflect them.
        Form1.Rtm1.SetAnim(Form1.Rtm3)
        Functions.SaveRtm(Form1.Rtm1, False)
        Form1.SavePlayTimeToIni(Form1.Rtm1)
        If Me.CheckBox_UpdatePlayTime.Checked Then MsgBox("Rtm1 play time has been updated" +
                              vbCr + "Please make a note of it for your config.cpp")
        Form1.DisplayRtm1Info()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogFramesInsertFrame_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim timeupdate As Boolean

        For i = 0 To Form1.Rtm1.FrameCount - 1
            Me.ListBox_rtm1.Items.Add("Rtm1 : " & CStr(i) + " : " & Form1.Rtm1.Frames(i).Time)
        Next
        Me.ListBox_rtm1.SelectedIndex = 0
        Me.Disp_Rtm1Path.Text = Form1.Disp_Rtm1Path.Text

        If Form1.Rtm2 IsNot Nothing Then
            For i = 0 To Form1.Rtm2.FrameCount - 1
                Me.ListBox_rtm2.Items.Add("Rtm2 : " & CStr(i) + " : " & Form1.Rtm2.Frames(i).Time)
            Next
            Me.ListBox_rtm2.SelectedIndex = 0
            Me.Disp_Rtm2path.Text = Form1.Disp_Rtm2path.Text
        Else
            Me.Button_insert.Enabled = False
        End If
        ' Rtm3 starts from Rtm1 so that Insert and Remove act on Rtm3 until OK.
        Form1.Rtm3.SetAnim(Form1.Rtm1)

        timeupdate = False
        ' Time updates need nonzero play times for both animations, so the boxes are disabled if
        ' either is zero. With no Rtm2, only Rtm1's play time is checked.
        If Form1.Rtm2 IsNot Nothing Then
            If Form1.Rtm2.PlayTime = 0 Then timeupdate = True
        End If
        If Form1.Rtm1.PlayTime = 0 Or timeupdate = True Then
            Me.CheckBox_UpdateFrameTime.Enabled = False
            Me.CheckBox_UpdatePlayTime.Enabled = False
            Me.CheckBox_UpdateFrameTime.Text = "To enable Time updates, please enter playtime value in main form"
            Me.CheckBox_UpdatePlayTime.Text = ""
        Else
            Me.CheckBox_UpdateFrameTime.Checked = True
            Me.CheckBox_UpdatePlayTime.Checked = True
        End If

        ' Removal is allowed only while more than two frames remain, so this dialog cannot take
        ' the animation below two frames.
        If Form1.Rtm3.FrameCount <= 2 Then
            Me.Button_remove.Enabled = False
        End If

    End Sub

    Private Sub Button_insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_insert.Click
        Dim sel1, sel2 As Integer
        sel1 = Me.ListBox_rtm1.SelectedIndex
        sel2 = Me.ListBox_rtm2.SelectedIndex
        ' The list item goes in at the same index as the frame in Rtm3, so the list and Rtm3 stay
        ' aligned by position.
        Form1.Rtm3.InsertFrame(Form1.Rtm2, sel2, sel1, Me.CheckBox_UpdateFrameTime.Checked, CheckBox_UpdatePlayTime.Checked)
        Me.ListBox_rtm1.Items.Insert(sel1, Me.ListBox_rtm2.SelectedItem)

        ' With frame times updated, the list is rebuilt from Rtm3 to show the new times and
        ' indices. Only the frame at sel1 is labelled Rtm2.
        If Me.CheckBox_UpdateFrameTime.Checked Then
            Me.ListBox_rtm1.Items.Clear()
            For i = 0 To Form1.Rtm3.FrameCount - 1
                If i = sel1 Then
                    Me.ListBox_rtm1.Items.Add("Rtm2 : " + CStr(i) + " : " & Form1.Rtm3.Frames(i).Time)
                Else
                    Me.ListBox_rtm1.Items.Add("Rtm1 : " + CStr(i) + " : " & Form1.Rtm3.Frames(i).Time)
                End If
            Next
            Me.ListBox_rtm1.SelectedIndex = sel1
        End If

        If Form1.Rtm3.FrameCount > 2 Then
            Me.Button_remove.Enabled = True
        End If

    End Sub

    Private Sub Button_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_remove.Click
        Dim sel As Integer
        sel = Me.ListBox_rtm1.SelectedIndex
        ' The frame is removed from Rtm3 and from the list at the same index.
        Form1.Rtm3.DeleteFrame(sel, Me.CheckBox_UpdateFrameTime.Checked, Me.CheckBox_UpdatePlayTime.Checked)
        Me.ListBox_rtm1.Items.RemoveAt(sel)

        If Me.CheckBox_UpdateFrameTime.Checked Then
            Me.ListBox_rtm1.Items.Clear()
            ' p skips the removed index, so each entry keeps its number from before the removal:
            ' deleting frame 2 of 0..4 gives labels 0, 1, 3, 4.
            Dim p As Integer
            For i = 0 To Form1.Rtm3.FrameCount - 1
                If i = sel Then
                    p += 1
                End If
                Me.ListBox_rtm1.Items.Add("Rtm1 : " + CStr(p) + " : " & Form1.Rtm3.Frames(i).Time)
                p += 1
            Next
        End If

        ' The selection stays at the same position, or moves to the new last item when the last
        ' frame was removed.
        If sel < Form1.Rtm3.FrameCount Then
            Me.ListBox_rtm1.SelectedIndex = sel
        Else
            Me.ListBox_rtm1.SelectedIndex = sel - 1
        End If

        If Form1.Rtm3.FrameCount <= 2 Then
            Me.Button_remove.Enabled = False
        End If

    End Sub

    Private Sub CheckBox_UpdatePlayTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_UpdatePlayTime.CheckedChanged
        ' Checking play-time updating also checks the frame-time box. The handler below clears
        ' play-time updating when frame time is unchecked.
        If Me.CheckBox_UpdatePlayTime.Checked Then
            Me.CheckBox_UpdateFrameTime.Checked = True
        End If
    End Sub

    Private Sub CheckBox_UpdateFrameTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_UpdateFrameTime.CheckedChanged
        If Me.CheckBox_UpdateFrameTime.Checked = False Then
            Me.CheckBox_UpdatePlayTime.Checked = False
        End If
    End Sub

End Class
