''' <summary>
''' Fills the about dialog's caption and labels from the assembly information that
''' My.Application.Info reads when the form loads, and closes the dialog when OK is clicked.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Label_Title.Text = My.Application.Info.Title
        Label_Version.Text = "Version " & My.Application.Info.Version.ToString
        Label_Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
