''' <summary>
''' Reads a per-axis scale factor from the three spinners and asks whether child components should
''' be rescaled too. OK passes these to Form1.Rtm1.ReScale, along with the selected node's Tag, the
''' absolute/relative choice, Form1's linking setting and the selected frame indices, then saves
''' Rtm1 at once; the uniform checkbox keeps Y and Z equal to X.
''' </summary>
Public Class DialogTransformRescale
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Answering No passes False, so only the selected node's own scale changes.
        Dim ReScaleChilds As Boolean = (MsgBox("Rescale child components ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes)
        Dim scale As New Tcoords With {
            .X = NumericUpDownX.Value,
            .Y = NumericUpDownY.Value,
            .Z = NumericUpDownZ.Value}
        Form1.Rtm1.ReScale(Form1.selectedNode.Tag, scale, RadioButtonAbsolute.Checked, ReScaleChilds, Form1.rtmLinking, Form1.Disp_Rtm1FrameList.SelectedIndices)
        SaveRtm(Form1.Rtm1,False)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogTransformRescale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Relative is the default, so ReScale gets False for absolute unless the user switches.
        RadioButtonRelative.Checked = True
    End Sub

    Private Sub CheckBoxUniform_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUniform.CheckedChanged
        NumericUpDownY.Enabled = Not CheckBoxUniform.Checked
        NumericUpDownZ.Enabled = Not CheckBoxUniform.Checked
        ' Copies X on both ticking and unticking, so Y and Z stay equal to X until edited.
        NumericUpDownY.Value = NumericUpDownX.Value
        NumericUpDownZ.Value = NumericUpDownX.Value
    End Sub

    Private Sub NumericUpDownX_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownX.ValueChanged
        ' With uniform off, changing X leaves Y and Z untouched.
        If CheckBoxUniform.Checked Then
            NumericUpDownY.Value = NumericUpDownX.Value
            NumericUpDownZ.Value = NumericUpDownX.Value
        End If
    End Sub
End Class
