Public Class frmSplash

    ''' <summary>
    ''' Shows the application's title from its assembly information.
    ''' </summary>
    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTitle.Text = My.Application.Info.Title
    End Sub

End Class
