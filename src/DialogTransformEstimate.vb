''' <summary>
''' Shows the estimated transform of the component selected in the main form, for the chosen frame.
''' On load it decomposes that frame's matrix into rotation, translation, pivot and scale and fills
''' the numeric fields. OK and Cancel only set the dialog result and close. A node and at least one
''' frame must be selected before the dialog opens.
''' </summary>
Public Class DialogTransformEstimate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogTransformEstimate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ComponentTransform As New matrix3d
        Dim selectedComponent As String = Form1.selectedNode.Tag
        ' Only the first selected frame is used; with no selection, indexing throws.
        Dim selectedMatrixIndex As Integer = Form1.Disp_Rtm1FrameList.SelectedIndices(0)

        ComponentTransform.SetTransform(Form1.Rtm1.GetTransform(selectedComponent, selectedMatrixIndex))

        Dim ComponentNode As LinkNode = Form1.rtmLinking.GetComponentNode(selectedComponent)

        Dim ComponentPivotCoords As New Tcoords
        Dim ComponentRelativePivotCoords As New Tcoords
        ComponentRelativePivotCoords.SetCoords(Form1.Rtm1.GetPivot(selectedComponent, Form1.rtmLinking, selectedMatrixIndex))
        ComponentPivotCoords.SetCoords(ComponentNode.pivot)

        Dim TransfScale As New Tcoords
        Dim TransfRotation As New Tcoords
        Dim TransfTranslation As New Tcoords

        TransfScale.SetCoords(ComponentTransform.GetScale())
        TransfRotation.SetCoords(ComponentTransform.GetRotation())
        TransfTranslation.SetCoords(ComponentTransform.GetTranslation())


        ' Radians become degrees rounded to three decimals, e.g. 0.5 rad → 28.6479 → 28.648.
        NumericUpDownRx.Value = Math.Round(TransfRotation.X * 1000 * (180 / Math.PI)) / 1000
        NumericUpDownRy.Value = Math.Round(TransfRotation.Y * 1000 * (180 / Math.PI)) / 1000
        NumericUpDownRz.Value = Math.Round(TransfRotation.Z * 1000 * (180 / Math.PI)) / 1000

        ' The pivot shift is removed from the translation, e.g. translation 5, frame pivot 3, node
        ' pivot 1 gives 5 − (3 − 1) = 3.
        NumericUpDownTx.Value = TransfTranslation.X - (ComponentRelativePivotCoords.X - ComponentPivotCoords.X)
        NumericUpDownTy.Value = TransfTranslation.Y - (ComponentRelativePivotCoords.Y - ComponentPivotCoords.Y)
        NumericUpDownTz.Value = TransfTranslation.Z - (ComponentRelativePivotCoords.Z - ComponentPivotCoords.Z)

        ' The pivot shown is the frame's own, not the node's.
        NumericUpDownPx.Value = ComponentRelativePivotCoords.X
        NumericUpDownPy.Value = ComponentRelativePivotCoords.Y
        NumericUpDownPz.Value = ComponentRelativePivotCoords.Z


        ' Values outside a field's Minimum/Maximum throw on assignment.
        NumericUpDownSx.Value = TransfScale.X
        NumericUpDownSy.Value = TransfScale.Y
        NumericUpDownSz.Value = TransfScale.Z

    End Sub
End Class
