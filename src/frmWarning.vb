''' <summary>
''' Shown when no speech engine is found. Its OK button closes only this dialog, and the window
''' that showed it goes on loading.
''' </summary>
Public Class frmWarning

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
