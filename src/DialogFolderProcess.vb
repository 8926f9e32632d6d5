Public Class DialogFolderProcess
    ''' <summary>
    ''' The process that OK runs on the folder, e.g. "ReCenter".
    ''' </summary>
    Private Process As String

    Public Overloads Function ShowDialog(ByVal Process As String) As System.Windows.Forms.DialogResult
        Me.Process = Process
        Return Me.ShowDialog()
    End Function

    Private Sub DialogFolderProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Disp_Folder.Text = GetDirectory(Form1.Rtm1.FileName)
    End Sub

    Private Sub Button_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Browse.Click
        FolderBrowserDialog1.SelectedPath = Disp_Folder.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then Disp_Folder.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Centers with offset (0, 0, 0) and writes back every .rtm file of Folder whose component list
    ''' matches Linking; the others are left alone and counted in PassedOver. Returns the number
    ''' of anims recentered.
    ''' </summary>
    Public Shared Function ReCenterFolder(ByVal Folder As String, ByVal Linking As LinkProfiles, ByRef PassedOver As Integer) As Integer
        Dim Recentered As Integer = 0
        PassedOver = 0
        For Each File As String In System.IO.Directory.GetFiles(Folder, "*.rtm")
            Dim Anim As New rtm With {.FileName = File}
            Anim.ReadFromRtm()
            If Linking.ComponentListMatches(Anim.ComponentNameList) Then
                Anim.Center(Linking, New Tcoords)
                Anim.WriteToRtm()
                Recentered += 1
            Else
                PassedOver += 1
            End If
        Next
        Return Recentered
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Process = "ReCenter" Then
            Dim PassedOver As Integer
            Dim Recentered As Integer = ReCenterFolder(Disp_Folder.Text, Form1.rtmLinkings, PassedOver)
            ' Rtm1's file was recentered on disk: Rtm1 is centered the same way, so that the next save keeps it.
            If GetDirectory(Form1.Rtm1.FileName) = Disp_Folder.Text Then
                Form1.Rtm1.Center(Form1.rtmLinkings, New Tcoords)
                Form1.DisplayRtm1Info()
            End If
            MsgBox(Recentered & " anim(s) recentered" & vbCr & PassedOver & " anim(s) passed over: their components do not match the linking")
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
