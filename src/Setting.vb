' Encodes four checkbox states as a four-character string in str_Enable: loading decodes it into
' the checkboxes, OK re-encodes them, and Cancel closes without touching it. Callers must set
' str_Enable before the form loads.
Option Explicit On 

Public Class Setting

    ''' <summary>
    ''' Position i holds digit i+1 when enabled and "0" otherwise, so A and C checked gives "1030".
    ''' </summary>
    Public str_Enable As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception      '处理通用异常
            ' Any failure shows the general error dialog modally, then ends the whole application.
            Dim frm As frmGeneralError = New frmGeneralError
            frm.ShowDialog()
            Application.Exit()
        End Try

    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' Plain assignment discards the old value, so the result is always exactly four
            ' characters.
            If chkA.Checked = True Then str_Enable = "1" Else str_Enable = "0"
            If chkB.Checked = True Then str_Enable += "2" Else str_Enable += "0"
            If chkC.Checked = True Then str_Enable += "3" Else str_Enable += "0"
            If chkD.Checked = True Then str_Enable += "4" Else str_Enable += "0"
            Me.Close()
        Catch ex As Exception      '处理通用异常
            Dim frm As frmGeneralError = New frmGeneralError
            frm.ShowDialog()
            Application.Exit()
        End Try

    End Sub
    Private Sub Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' A null or shorter-than-four string throws here, reaching the error dialog.
            If str_Enable.Substring(0, 1) = "1" Then
                Me.chkA.Checked = True
            Else
                Me.chkA.Checked = False
            End If
            If str_Enable.Substring(1, 1) = "2" Then
                Me.chkB.Checked = True
            Else
                Me.chkB.Checked = False
            End If
            If str_Enable.Substring(2, 1) = "3" Then
                Me.chkC.Checked = True
            Else
                Me.chkC.Checked = False
            End If
            If str_Enable.Substring(3, 1) = "4" Then
                Me.chkD.Checked = True
            Else
                Me.chkD.Checked = False
            End If
        Catch ex As Exception      '处理通用异常
            Dim frm As frmGeneralError = New frmGeneralError
            frm.ShowDialog()
            Application.Exit()
        End Try

    End Sub
End Class
