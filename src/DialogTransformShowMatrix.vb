''' <summary>
''' Shows the transform of the selected component at the selected frame as an editable grid, and
''' writes the edited transform back. On load the transform goes into matrix, with a second copy in
''' OldMatrix. Cell edits flow from the grid into matrix, while the null and invert buttons change
''' matrix and redraw the grid. Whether Button_save is enabled marks unsaved changes. Saving, or
''' confirming on close, passes both matrices to ApplyRelativeTransform and then calls SaveRtm.
''' </summary>
Public Class DialogTransformShowMatrix

    Dim matrix As New matrix3d

    Dim OldMatrix As New matrix3d

    ''' <summary>
    ''' DataGridView.Item takes (column, row), so i covers three columns and j covers four rows.
    ''' This is why Load must add four rows first.
    ''' </summary>
    Public Sub LoadMatrixToDataGrid()
        For i As Integer = 0 To 2
            For j As Integer = 0 To 3
                DataGridView1.Item(i, j).Value = CDec(matrix.Transform(i, j))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads back every cell, not only the edited one, using the same index order as
    ''' LoadMatrixToDataGrid.
    ''' </summary>
    Public Sub SaveDataGridToMatrix()
        For i As Integer = 0 To 2
            For j As Integer = 0 To 3
                ' A cell left empty or holding no number keeps the matrix value.
                If IsNumeric(DataGridView1.Item(i, j).Value) Then matrix.Transform(i, j) = DataGridView1.Item(i, j).Value
            Next
        Next
    End Sub

    Public Sub applyToRtm()
        ' Uses only the first selected frame index. The transform loaded at open and the edited
        ' one are both passed.
        Form1.Rtm1.ApplyRelativeTransform(Form1.Disp_Rtm1FrameList.SelectedIndices(0), CType(Form1.selectedNode.Tag, String), OldMatrix, matrix, Form1.rtmLinking)
        SaveRtm(Form1.Rtm1, False)
    End Sub

    Private Sub DialogTransformShowMatrix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Save starts disabled, and each change handler enables it.
        Button_save.Enabled = False
        Dim name As String = Translate(Form1.selectedNode.Tag)
        ' The raw tag is shown in brackets only when Translate returns a different text.
        If (name <> Form1.selectedNode.Tag) Then
            Label_Component.Text = "Component : " & name & " (" & Form1.selectedNode.Tag & ")"
        Else
            Label_Component.Text = "Component : " & name
        End If
        Label_Frame.Text = "Frame : " & Form1.Disp_Rtm1FrameList.SelectedIndices(0)


        DataGridView1.Rows.Add()
        DataGridView1.Rows.Add()
        DataGridView1.Rows.Add()
        DataGridView1.Rows.Add()

        matrix.Init()
        matrix.SetTransform(Form1.Rtm1.GetTransform(CType(Form1.selectedNode.Tag, String), Form1.Disp_Rtm1FrameList.SelectedIndices(0)))
        ' OldMatrix keeps the transform as loaded, so it stays the reference passed with the
        ' edited matrix.
        OldMatrix.Init()
        OldMatrix.SetTransform(matrix)
        LoadMatrixToDataGrid()
    End Sub

    Private Sub DialogTransformShowMatrix_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Button_save_Click disables the button before closing, so a saved dialog does not ask
        ' again.
        If Button_save.Enabled Then
            If MsgBox("Transform matrix has been modified. Would you like to save it ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                applyToRtm()
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        SaveDataGridToMatrix()
        Button_save.Enabled = True
    End Sub

    Private Sub Button_NullTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NullTransform.Click
        matrix.SetNull()
        LoadMatrixToDataGrid()
        Button_save.Enabled = True
    End Sub

    Private Sub Button_Invert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Invert.Click
        matrix.Invert()
        LoadMatrixToDataGrid()
        Button_save.Enabled = True
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        applyToRtm()
        Button_save.Enabled = False
        Me.Close()
    End Sub
End Class
