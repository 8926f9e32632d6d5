''' <summary>
''' Lets the user edit the translated name for the component tagged on Form1's selected node,
''' prefilled from Functions.Translate. OK stores it in Form1's ini under the Translator section,
''' keyed by component name, then refreshes the linkings and the translator checkbox.
''' </summary>
Public Class DialogTreeViewTranslateName
    Private CompName As String

    Private Sub DialogTreeViewTranslateName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CompName = Form1.selectedNode.Tag
        Dim TransName As String = Functions.Translate(CompName)
        Disp_CompName.Text = "Component Name: " & CompName
        Disp_TransName.Text = TransName
        ' This runs after the prefill because setting that text raises TextChanged, so OK stays
        ' disabled until the user edits the name.
        OK_Button.Enabled = False
    End Sub

    Private Sub Disp_TransName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disp_TransName.TextChanged
        OK_Button.Enabled = Disp_TransName.Text <> ""
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Form1.ini.Write("Translator", CompName, Disp_TransName.Text)
        Form1.rtmLinkings.UpdateTransName(CompName)
        ' Turning the checkbox off and then on leaves it checked, and its state changes at least
        ' once, so its change handling runs again.
        Form1.CheckBox_TranslatorOn.Checked = False
        Form1.CheckBox_TranslatorOn.Checked = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
