''' <summary>
''' Applies an X, Y, Z offset from the numeric boxes to the component tagged on Form1's selected
''' node, over the frames selected in Form1's frame list, then saves Rtm1 and closes with OK.
''' Relative mode is preselected on load, and checking the absolute option passes True to Translate
''' instead.
''' </summary>
Public Class DialogTransformTranslate
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Translation_Vector As New Tcoords
        Translation_Vector.X = Me.NumericUpDownX.Value
        Translation_Vector.Y = Me.NumericUpDownY.Value
        Translation_Vector.Z = Me.NumericUpDownZ.Value
        Form1.Rtm1.Translate(Form1.selectedNode.Tag, Translation_Vector, Me.RadioButtonAbsolute.Checked, Form1.rtmLinking, Form1.Disp_Rtm1FrameList.SelectedIndices)
        ' Rtm1 is saved only on OK, so Cancel leaves this dialog's edits unsaved.
        SaveRtm(Form1.Rtm1, False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogTransformTranslate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.RadioButtonRelative.Checked = True
    End Sub

End Class
