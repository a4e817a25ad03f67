''' <summary>
''' ヘルプ → バージョン: the program's title and version.
''' </summary>
Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Runs as the form loads, filling the caption, title and version label from the application's
    ''' assembly information.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & "について"
        Me.lblTitle.Text = My.Application.Info.Title
        Me.lblVersion.Text = "バージョン " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
