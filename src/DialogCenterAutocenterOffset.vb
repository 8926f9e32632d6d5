Public Class DialogCenterAutocenterOffset
    ''' <summary>
    ''' Centers Rtm1 so that the linking's CenterOn component stands at the offset in the first
    ''' frame.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Offset As New Tcoords
        Offset.X = Me.NumericUpDownX.Value
        Offset.Y = Me.NumericUpDownY.Value
        Offset.Z = Me.NumericUpDownZ.Value
        Form1.Rtm1.Center(Form1.rtmLinkings, Offset)
        SaveRtm(Form1.Rtm1, False)
        Form1.DisplayRtm1Info()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
