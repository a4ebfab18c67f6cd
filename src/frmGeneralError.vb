''' <summary>
''' Error dialog with two label spans that open a mail link in the default client; OK, or any
''' failure while adding or opening a link, exits the application.
''' </summary>
Public Class frmGeneralError

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' End the Mess...
        Application.Exit()
    End Sub

    Private Sub frmGeneralError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Start and length are character positions in the label's text, so editing that text
            ' means shifting these offsets.
            lnkErrMsg.Links.Add(29, 2, "mailto:support@helpdesk.example")
            lnkErrMsg.Links.Add(132, 6, "mailto:support@helpdesk.example")
        Catch ex As Exception
            Application.Exit()
        End Try
    End Sub

    Private Sub lnkErrMsg_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkErrMsg.LinkClicked
        Try
            ' Start Default Client
            System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
        Catch ex As Exception
            Application.Exit()
        End Try
    End Sub
End Class
