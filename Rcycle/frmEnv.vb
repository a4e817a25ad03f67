''' <summary>
''' Hides the form after a button click runs subEnv, and can save sTunit and sPunit to settings.
''' </summary>
Public Class frmEnv

    Private Sub btnEnv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnv.Click
        Call subEnv()
        Me.Visible = False
        ' The values are written to My.Settings only when chkUnit is ticked; otherwise the stored
        ' values stay as they were.
        If chkUnit.Checked Then
            My.Settings._sTunit = sTunit
            My.Settings._sPunit = sPunit
        End If
    End Sub

End Class
