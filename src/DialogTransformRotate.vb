''' <summary>
''' Dialog that rotates the selected node's data by the three entered angles, passing the pivot and
''' axis modes, the linking setting and the selected frames to Rtm1.Rotate, then saves Rtm1 and
''' closes with OK.
''' </summary>
Public Class DialogTransformRotate
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim trans As New Tcoords
        ' Dividing by 180/π converts degrees to radians, e.g. 90 becomes about 1.5708.
        trans.X = NumericUpDownX.Value / (180 / Math.PI)
        trans.Y = NumericUpDownY.Value / (180 / Math.PI)
        trans.Z = NumericUpDownZ.Value / (180 / Math.PI)

        Form1.Rtm1.Rotate(Form1.selectedNode.Tag, _
            trans, _
            RadioButtonAbsolutePivot.Checked, _
            RadioButtonAbsoluteAxis.Checked, _
            Form1.rtmLinking, _
            Form1.Disp_Rtm1FrameList.SelectedIndices)

        ' Saving happens only after the rotation, so the stored data includes it.
        Call SaveRtm(Form1.Rtm1, False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DialogTransformRotate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each load resets both modes to relative.
        RadioButtonRelativePivot.Checked = True
        RadioButtonRelativeAxis.Checked = True
    End Sub
End Class
