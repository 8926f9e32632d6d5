''' <summary>
''' Fills the about box's title and version labels from the application's assembly info when it
''' loads.
''' </summary>
Public Class DialogAbout
    Private Sub DialogAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Title.Text = My.Application.Info.Title
        Label_Version.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
