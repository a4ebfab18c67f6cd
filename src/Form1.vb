' Runs a word-lookup window over an OLE DB table named dictionary: typed text fills lstMatch with
' matching rows, and choosing a row shows that entry as an HTML page in wbDetails and speaks its
' Pronunciation value through a SAPI voice. Control passes from txtLookup_TextChanged or
' btnLookup_Click to Data_update, which binds lstMatch. Selection changes then call Sel_changed,
' which builds the page and stores The_pronunciation, and wbDetails_DocumentCompleted reads that
' value. Two flags order these steps: flag_ValueChanged stops queries until Form1_Load has run,
' and flag_UpdateComplete stops selection handling while the list is being rebound. Most handlers
' end the application after showing frmGeneralError.
Imports System.Data.OleDb
Imports System.Web
Public Class Form1
    ''' <summary>
    ''' The form passed to the constructor. It is typed Object, so its Close and Show calls are
    ''' resolved at run time. pic_Return_Click shows it again and PictureBox2_Click closes it.
    ''' </summary>
    Private CallingForm As Object

    ''' <summary>
    ''' InitializeComponent has to run first, because every handler below uses controls that it
    ''' creates.
    ''' </summary>
    Public Sub New(ByVal caller As Object)
        InitializeComponent()
        CallingForm = caller
    End Sub

    ''' <summary>
    ''' Gate read and written only by Data_update. Form1_Load sets it once the ad page is chosen.
    ''' </summary>
    Private flag_ValueChanged As Boolean

    ''' <summary>
    ''' The button runs the exact-match query on the current text, while typing in txtLookup runs
    ''' the prefix query.
    ''' </summary>
    Private Sub btnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        Try
            Call Data_update(False)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Each text change requeries the table. Non-empty text uses the prefix pattern. Empty text
    ''' runs the exact query with an empty value, so only rows whose Chinese value is the empty
    ''' string can match.
    ''' </summary>
    Private Sub txtLookup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLookup.TextChanged
        Try
            ' Cleared first so that any SelectedValueChanged raised while Data_update rebinds
            ' lstMatch is ignored, rather than calling Sel_changed on a half-built list.
            flag_UpdateComplete = False
            If txtLookup.Text <> "" Then
                Call Data_update(True)
            Else
                Call Data_update(False)
            End If
            flag_UpdateComplete = True
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            ' This handler ends the process at once with exit code -1, unlike the others, which
            ' call Application.Exit.
            Environment.Exit(-1)
        End Try
    End Sub

    ''' <summary>
    ''' Stays False until the first txtLookup change completes. btnLookup_Click never sets it, so a
    ''' list filled only by the button does not react to selection until the text has changed once.
    ''' </summary>
    Private flag_UpdateComplete As Boolean = False

    ''' <summary>
    ''' There is no Try here, so an exception from Sel_changed is not routed to frmGeneralError by
    ''' this handler.
    ''' </summary>
    Private Sub lstMatch_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMatch.SelectedValueChanged
        If flag_UpdateComplete Then Call Sel_changed()
    End Sub

    ''' <summary>
    ''' The ad page is chosen by probing the remote URL first. Only a WebException falls back to the
    ''' local page; any other failure reaches the outer handler and ends the application.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim p As New Global_parameters
            Try
                Dim objreq As Net.WebRequest
                Dim objres As Net.WebResponse
                objreq = Net.WebRequest.Create(p.Ad_url_horizontal)
                ' 10000 milliseconds, so loading the form can block the UI thread for up to ten
                ' seconds when the remote host does not answer.
                objreq.Timeout = 10000
                ' GetResponse throws WebException on a timeout or an error status, and that
                ' selects the local page. The response body is never read. It is closed to release
                ' the connection, and the browser then requests the same URL again.
                objres = objreq.GetResponse
                objres.Close()
                wbAd.Navigate(p.Ad_url_horizontal)
            Catch ex As Net.WebException
                wbAd.Navigate(p.Ad_local_horizontal)
            End Try
            ' Set after the ad is chosen, so only lookups made from here on run queries.
            flag_ValueChanged = True
            ' A failed Check_sapi shows a modal warning, but loading continues. Speech is still
            ' attempted later in wbDetails_DocumentCompleted.
            If Not p.Check_sapi() Then
                Dim warningForm As New frmWarning
                warningForm.ShowDialog()
            End If
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Each hover event builds a new ResourceManager and loads the image by key from this form's
    ''' resources. Entering shows the "_h" image, and leaving restores the designer's image key.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Try
            Dim res As Resources.ResourceManager
            res = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            PictureBox1.Image = DirectCast(res.GetObject("min_h"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Try
            Dim res As Resources.ResourceManager = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            PictureBox1.Image = DirectCast(res.GetObject("PictureBox1.Image"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form that opened this one, not this form itself.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Try
            CallingForm.Close()
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        Try
            Dim res As Resources.ResourceManager
            res = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            PictureBox2.Image = DirectCast(res.GetObject("max_h"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Try
            Dim res As Resources.ResourceManager = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            PictureBox2.Image = DirectCast(res.GetObject("PictureBox2.Image"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Data_update(ByVal fuzzy As Boolean)
        If flag_ValueChanged Then
            Dim sqlstr As String
            Dim oleDbDataAdapter1 As OleDbDataAdapter
            Dim oleDbSelectCommand1 As OleDbCommand
            Dim myDataSet As DataSet
            Dim oleDbConnection1 As New OleDbConnection
            Dim p As New Global_parameters
            oleDbConnection1.ConnectionString = p.Conn_str
            oleDbConnection1.Open()
            If fuzzy Then
                sqlstr = "select * from dictionary where Chinese Like ? order by id asc "
            Else
                sqlstr = "select * from dictionary where Chinese = ? order by id asc "
            End If
            oleDbSelectCommand1 = New OleDbCommand(sqlstr, oleDbConnection1)
            oleDbDataAdapter1 = New OleDbDataAdapter
            oleDbDataAdapter1.SelectCommand = oleDbSelectCommand1
            If fuzzy Then
                ' Appending "%" turns the text into a prefix pattern. For example, typing "ab"
                ' searches for "ab%", which matches every Chinese value that starts with "ab".
                oleDbSelectCommand1.Parameters.Add("@chinese", OleDbType.VarWChar).Value = txtLookup.Text & "%"
            Else
                oleDbSelectCommand1.Parameters.Add("@chinese", OleDbType.VarWChar).Value = txtLookup.Text
            End If
            myDataSet = New DataSet
            oleDbDataAdapter1.Fill(myDataSet, "Dictionary")
            oleDbConnection1.Close()
            ' With ValueMember set to "ID", lstMatch.SelectedValue returns the row's ID, which is
            ' the key Sel_changed queries by.
            lstMatch.DataSource = myDataSet.Tables("Dictionary")
            lstMatch.DisplayMember = "Chinese"
            lstMatch.ValueMember = "ID"
        Else
            ' When the flag is False, this call only sets it and runs no query, so the next call
            ' is the first to reach the database. The flag starts False and Form1_Load sets it
            ' True.
            flag_ValueChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no item is selected. Otherwise it reads only the first row returned for
    ''' the selected ID and builds the whole page as one string. If no row comes back, wbDetails and
    ''' The_pronunciation keep their previous values.
    ''' </summary>
    Private Sub Sel_changed()
        Dim oleDbConn As New OleDbConnection
        Dim oleDbComm As New OleDbCommand
        Dim py As New Pinyin
        Dim p As Global_parameters
        Dim html As String
        Dim i As Integer
        p = New Global_parameters
        If lstMatch.SelectedItems.Count > 0 Then
            oleDbConn.ConnectionString = p.Conn_str
            oleDbConn.Open()
            oleDbComm.Connection = oleDbConn
            oleDbComm.CommandType = CommandType.Text
            oleDbComm.CommandText = "select * from dictionary where ID = ?"
            oleDbComm.Parameters.AddWithValue("@id", lstMatch.SelectedValue)
            Dim oleDbReader As OleDbDataReader = oleDbComm.ExecuteReader()
            If oleDbReader.HasRows Then
                oleDbReader.Read()
                html = ""
                html = html & " <html>"
                html = html & " "
                html = html & " <head>"
                html = html & " </head>"
                html = html & " "
                html = html & " <body>"
                html = html & " "
                html = html & " <table border='0' width='100%' cellspacing='0' cellpadding='0' height='100%' id='table1'>"
                html = html & " 	<tr>"
                html = html & " 		<td align='center' valign='center' height='31' width='61'>"
                html = html & " 				</td>"
                html = html & " 		<td align='center' valign='bottom' height='31' style='border-left-width: 1px; border-right-width: 1px; border-top-width: 1px; border-bottom-style: solid; border-bottom-width: 1px'>"
                html = html & " 				<font size='2' color='#C0C0C0'>示例汉语 HSK 简明词典</font></td>"
                html = html & " 		<td align='center' valign='center' height='31' width='53'>"
                html = html & " 				</td>"
                html = html & " 	</tr>"
                html = html & " 	<tr>"
                html = html & " 		<td align='center' valign='center' width='61' rowspan='2'>"
                html = html & " 				</td>"
                html = html & " 		<td align='center' valign='top' height='200'>"
                html = html & " 				<table border='0' width='90%' cellspacing='0' cellpadding='0' id='table2' height='145'>"
                html = html & " 					<tr>"
                html = html & " 						<td colspan='2' height='59'>"
                html = html & " 						<table border='0' width='100%' cellspacing='0' cellpadding='0' id='table3' height='59'>"
                html = html & " 							<tr>"
                html = html & " 								<td width='189'><b>"
                ' Font size shrinks as the word gets longer. A 2-character word gets 7, a
                ' 5-character word gets 6, and an 8-character word gets 4. The same size is used
                ' for both the original and the traditional form, so they stay aligned.
                Dim ChnSize As Integer
                If Len(oleDbReader("Chinese").ToString) > 6 Then
                    ChnSize = 4
                ElseIf Len(oleDbReader("Chinese").ToString) > 3 Then
                    ChnSize = 6
                Else
                    ChnSize = 7
                End If
                html = html & " 								<font face='华文楷体' size='" & ChnSize & "' color='#FF0000'>" & oleDbReader("Chinese").ToString & "</font></b></td>"
                html = html & " 								<td align='right'>"
                ' StrConv with vbTraditionalChinese shows the traditional-character form in blue
                ' beside the stored form.
                html = html & " 								<font size='" & ChnSize & "' face='华文楷体' color='#0000FF'>" & StrConv(oleDbReader("Chinese").ToString, vbTraditionalChinese) & "</font></td>"
                html = html & " 							</tr>"
                html = html & " 						</table>"
                html = html & " 						</td>"
                html = html & " 					</tr>"
                html = html & " 					<tr>"
                html = html & " 						<td width='14%'><font size='3'>笔画：</font></td>"
                html = html & " 						<td width='86%'><font size='3' face='simsun'>&nbsp; " & oleDbReader("Strokes").ToString & "</font></td>"
                html = html & " 					</tr>"
                html = html & " 					<tr>"
                html = html & " 						<td width='14%' height='26'><font size='3' face='宋体'>拼音：</font></td>"
                html = html & " 						<td width='86%' height='26'>&nbsp;"
                html = html & " 						<font size='6' face='宋体'>" & py.Convert(oleDbReader("PinYin").ToString) & "</font></td>"
                html = html & " 					</tr>"
                html = html & " 					<tr>"
                html = html & " 						<td width='14%' valign='top' height='35'>"
                html = html & " 						<font size='3'>释义：</font></td>"
                html = html & " 						<td width='86%' valign='top' height='35'>"
                html = html & " 						<ol>"
                ' Definitions are split on every ";" (a limit of -1 means no limit), and each
                ' piece becomes one list item. For example, "to eat;food" gives two items. An
                ' empty English value still gives one empty item.
                Dim aryEng() As String = Split(oleDbReader("English").ToString, ";", -1, CompareMethod.Text)
                For i = 0 To aryEng.Length - 1
                    html = html & " 							<li><font face='Arial' size='2'>" & aryEng(i) & "</font></li>"
                Next i
                html = html & " 						</ol>"
                html = html & " 						</td>"
                html = html & " 					</tr>"
                html = html & " 				</table>"
                html = html & " 				<p></td>"
                html = html & " 		<td align='center' valign='center' width='53' rowspan='2'>"
                html = html & " 				</td>"
                html = html & " 	</tr>"
                html = html & " 	<tr>"
                html = html & " 		<td align='center' valign='top'>"
                html = html & " 				<table border='0' width='90%' cellspacing='0' cellpadding='0' id='table4' height='76'>"
                html = html & " 					<tr>"
                html = html & "						<td valign='top' style='border-left-width: 1px; border-right-width: 1px; border-top-style: solid; border-top-width: 1px; border-bottom-width: 1px'>"
                html = html & "						<p align='justify'><font size='2'>"
                html = html & "						如果上面的内容还是不能让您掌握本词汇的话，您可以到<i><b>用户编辑区</b></i>去看看，那里可能有其它用户提供的关于本词汇的更详细信息。您也可以将您对本词汇的问题和理解发送到用户编辑区与其它用户分享(If"
                html = html & "						the content above is not enough for you to master this"
                html = html & "						word, you may refer to the <i><b>user contribution </b>"
                html = html & "						</i>where users can share their questions, tips and"
                html = html & "						knowledge on this word)</font></p>"
                ' The word is URL-encoded so that its characters survive in the query string. The
                ' ID is inserted as its string form. The POST carries no fields except the submit
                ' button, so the server gets id and word only from the URL.
                html = html & "						<form method='POST' action='" & p.Domain_name & "dict/search.php?id=" & lstMatch.SelectedValue.ToString & "&word=" & HttpUtility.UrlEncode(oleDbReader.Item("Chinese").ToString()) & "' >"
                html = html & "							<p align='right'>"
                html = html & "							<input type='submit' value='用户编辑区(User contribution)' name='B1'></p>"
                html = html & "						</form>"
                html = html & "						</td>"
                html = html & " 					</tr>"
                html = html & " 				</table>"
                html = html & " 		</td>"
                html = html & " 	</tr>"
                html = html & " 	<tr>"
                html = html & " 		<td align='center' valign='center' height='32' width='61'>"
                html = html & " 				</td>"
                html = html & " 		<td align='center' valign='top' height='32' style='border-left-width: 1px; border-right-width: 1px; border-top-style: solid; border-top-width: 1px; border-bottom-width: 1px'>"
                html = html & " 				<font size='2' color='#C0C0C0'>示例汉语 版权所有</font></td>"
                html = html & " 		<td align='center' valign='center' height='32' width='53'>"
                html = html & " 				</td>"
                html = html & " 	</tr>"
                html = html & " </table>"
                html = html & " "
                html = html & " </body>"
                html = html & " "
                html = html & " </html>"
                ' Assigning DocumentText loads the page asynchronously. DocumentCompleted is
                ' handled later on this same UI thread, so the pronunciation stored on the next
                ' line is the one that gets spoken.
                wbDetails.DocumentText = html
                The_pronunciation = oleDbReader("Pronunciation").ToString
            End If
            ' The reader is closed before its connection. The connection is opened anew on every
            ' selection.
            oleDbReader.Close()
            oleDbConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Where the left button was pressed, in form coordinates, used to drag the form. For example,
    ''' pressing at (50,20) and moving to (60,25) shifts the form 10 right and 5 down. That puts the
    ''' cursor back at (50,20) within the form, so the grab point stays fixed.
    ''' </summary>
    Private Original_X As Integer
    Private Original_Y As Integer
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Original_X = e.X
                Original_Y = e.Y
            End If
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Me.Left += e.X - Original_X
                Me.Top += e.Y - Original_Y
            End If
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Hides this form, shows the caller again, and clears the reference before closing, so the
    ''' closed form no longer holds the caller.
    ''' </summary>
    Private Sub pic_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_Return.Click
        Try
            Me.Hide()
            CallingForm.Show()
            CallingForm = Nothing
            Me.Close()
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub pic_Return_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Return.MouseEnter
        Try
            Dim res As Resources.ResourceManager
            res = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            pic_Return.Image = DirectCast(res.GetObject("btn_return_h"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub pic_Return_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Return.MouseLeave
        Try
            Dim res As Resources.ResourceManager = New Resources.ResourceManager("dortaVia.Form1", System.Reflection.Assembly.GetExecutingAssembly)
            pic_Return.Image = DirectCast(res.GetObject("pic_Return.Image"), Image)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Written by Sel_changed and read by wbDetails_DocumentCompleted. It is Nothing until the
    ''' first entry is shown.
    ''' </summary>
    Private The_pronunciation As String
    ''' <summary>
    ''' Uses the first installed voice whose Id contains "chinese" in any letter case. If none is
    ''' found, the voice keeps its default. The voice list is fetched again on each pass of the
    ''' loop. The speech is asynchronous, so the UI is not blocked while it plays.
    ''' </summary>
    Private Sub wbDetails_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbDetails.DocumentCompleted
        Try
            Dim vc As New SpeechLib.SpVoice
            Dim i As Integer
            For i = 0 To vc.GetVoices(String.Empty, String.Empty).Count - 1
                If InStr(vc.GetVoices(String.Empty, String.Empty).Item(i).Id, "chinese", vbTextCompare) > 0 Then
                    vc.Voice = vc.GetVoices(String.Empty, String.Empty).Item(i)
                    Exit For
                End If
            Next i
            vc.Speak(The_pronunciation, SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync)
        Catch ex As Exception
            Dim errorForm As New frmGeneralError
            errorForm.ShowDialog()
            Application.Exit()
        End Try
    End Sub

End Class
