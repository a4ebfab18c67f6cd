' Shows a full-width strip at the top of the screen in which three labels scroll left in a chain,
' each holding a random dictionary entry read through OLE DB. moveTmr drives the scroll: the label
' that current_pic points to leads, and once it has passed PictureBox1 it is refilled by Next_word
' and moved to the back of the chain. Next_word gets its row from Update_rdr, which keeps drawing
' random ids until Category_check accepts the row against the Setting form's str_Enable. When the
' next label crosses Mid, Highlight turns it red and speaks its stored pronunciation through SAPI.
' Every handler reacts to an error by stopping the timer, showing frmGeneralError and exiting.
Option Compare Text
Public Class frmBanner
    Private frmsetting As Setting
    ''' <summary>
    ''' Set while the pointer is over any of the three word labels; moveTmr_Tick does nothing while
    ''' it is True.
    ''' </summary>
    Private flag_stop As Boolean
    ''' <summary>
    ''' Which label (1 to 3) leads the chain; it also picks the Pronunciations slot that Next_word
    ''' fills, so it must name the label being filled before each Next_word call.
    ''' </summary>
    Private current_pic As Integer
    Private rdr As System.Data.OleDb.OleDbDataReader
    Private conn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Pixels the leading label moves per timer tick.
    ''' </summary>
    Private incr As Integer = 1
    ''' <summary>
    ''' Pronunciation per label, indexed by label number minus one; Highlight reads slot 1 for
    ''' Label2, slot 2 for Label3 and slot 0 for Label1.
    ''' </summary>
    Private Pronunciations(3) As String
    ''' <summary>
    ''' Horizontal trigger line for Highlight, halfway between PictureBox1's right side and Label4.
    ''' </summary>
    Private Mid As Integer
    ''' <summary>
    ''' Set only when a label is about to turn red for the first time, so each word is spoken once
    ''' rather than on every tick.
    ''' </summary>
    Private flag_sound As Boolean
    ''' <summary>
    ''' Untyped, so Close and Show on it are resolved at run time.
    ''' </summary>
    Private CallingForm
    Public Sub New(ByVal caller)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CallingForm = caller
    End Sub

    Private Sub frmBanner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Top = 0
            Me.Left = 0
            Me.Width = Screen.PrimaryScreen.Bounds.Width()
            ' Buttons are pinned by fixed offsets from the right edge; on a 1920-pixel screen
            ' btnClose sits at 1895, btnMin at 1870, btnSetting at 1777 and btnHome at 1690.
            btnClose.Left = Me.Width - 25
            btnMin.Left = Me.Width - 50
            btnSetting.Left = Me.Width - 143
            btnHome.Left = Me.Width - 230
            ' Label4 spans the button strip: with btnHome at 1690 it starts at 1680 and is 1920 -
            ' 1690 + 10 = 240 wide, reaching the right edge.
            Label4.Left = btnHome.Left - 10
            Label4.Width = Me.Width - btnHome.Left + 10
            Label4.Top = 0
            Label4.Height = Me.Height
            ' For example, PictureBox1.Width 100 and Label4.Left 1680 give Mid = 890.
            Mid = (PictureBox1.Width + Label4.Left) / 2

            ' frmsetting must exist before Update_rdr, whose loop reads str_Enable; "1234" lets
            ' Category_check accept any category containing 1, 2, 3 or 4.
            frmsetting = New Setting
            frmsetting.str_Enable = "1234"
            current_pic = 1
            ' Opens the first connection and reader; Next_word below calls Update_rdr again,
            ' closing this one first.
            Update_rdr()
            Label1.Left = btnHome.Left
            current_pic = 1
            Label1.Text = ""
            Label1.ForeColor = Color.Black
            ' current_pic is set to each label's number before Next_word so the pronunciation
            ' lands in that label's slot: Label2 in slot 1, Label3 in slot 2. Label1 starts empty
            ' and leads first.
            current_pic = 2
            Label2.Text = Next_word()
            Label2.ForeColor = Color.Black
            current_pic = 3
            Label3.Text = Next_word()
            Label3.ForeColor = Color.Black
            current_pic = 1
            Dim params As Global_parameters = New Global_parameters
            If params.Check_sapi = False Then
                Dim frm_w As New frmWarning
                frm_w.ShowDialog()
            End If
        Catch ex As Exception
            ' The timer is stopped before the modal error form because timer ticks can still fire
            ' while that dialog is open.
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub frmBanner_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            Dim g As Graphics = e.Graphics
            Dim p As New Pen(Color.FromArgb(99, 149, 175), 2)
            ' Top and Left are both 0 after Load, so the 2-pixel border starts at the form's
            ' corner.
            g.DrawRectangle(p, Me.Top, Me.Left, Me.Width, Me.Height)
            p.Dispose()
            ' Re-applies the pinned position, full screen width and button offsets on every
            ' repaint.
            Me.Top = 0
            Me.Left = 0
            Me.Width = Screen.PrimaryScreen.Bounds.Width()
            btnClose.Left = Me.Width - 25
            btnMin.Left = Me.Width - 50
            btnSetting.Left = Me.Width - 143
            btnHome.Left = Me.Width - 230
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            ' Closes the form passed to New, not this banner.
            CallingForm.Close()
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Try
            frmsetting.ShowDialog()
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub moveTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveTmr.Tick
        Try
            If flag_stop Then Return
            ' Each branch either moves the leading label left by incr and re-chains the other two
            ' 50 pixels apart behind it, or, once its right edge is at or left of PictureBox1's
            ' right edge, gives it a new word, moves it 50 pixels past the trailing label and
            ' hands the lead to the next label.
            Select Case current_pic
                Case 1
                    ' With PictureBox1 at Left 0 and Width 100, a label 300 wide keeps moving
                    ' until its Left reaches -200.
                    If Not (Label1.Left + Label1.Width) <= PictureBox1.Left + PictureBox1.Width Then
                        Label1.Left -= incr
                        Label2.Left = Label1.Left + Label1.Width + 50
                        Label3.Left = Label2.Left + Label2.Width + 50
                        Highlight()
                    Else
                        Label1.Text = Next_word()
                        ' Under Mono, Label1, empty until now, comes to the front once it has text;
                        ' this puts it back behind Label4, the buttons and PictureBox1.
                        Label1.SendToBack()
                        Label1.Left = Label3.Left + Label3.Width + 50
                        current_pic = 2
                    End If
                Case 2
                    If Not (Label2.Left + Label2.Width) <= PictureBox1.Left + PictureBox1.Width Then
                        Label2.Left -= incr
                        Label3.Left = Label2.Left + Label2.Width + 50
                        Label1.Left = Label3.Left + Label3.Width + 50
                        Highlight()
                    Else
                        Label2.Text = Next_word()
                        ' Placed behind Label1, which is now last in the chain; Label3 leads next.
                        Label2.Left = Label1.Left + Label1.Width + 50
                        current_pic = 3
                    End If
                Case 3
                    If Not (Label3.Left + Label3.Width) <= PictureBox1.Left + PictureBox1.Width Then
                        Label3.Left -= incr
                        Label1.Left = Label3.Left + Label3.Width + 50
                        Label2.Left = Label1.Left + Label1.Width + 50
                        Highlight()
                    Else
                        Label3.Text = Next_word()
                        Label3.Left = Label2.Left + Label2.Width + 50
                        current_pic = 1
                    End If
            End Select
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        Try
            flag_stop = True
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        Try
            flag_stop = False
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Function Next_word()

        Try
            Dim py As New Pinyin

            Update_rdr()
            If rdr.HasRows Then
                ' Only rows found by Update_rdr are used; with no row, the function returns
                ' Nothing and the slot keeps its old value.
                Pronunciations(current_pic - 1) = rdr("Pronunciation").ToString
                ' Displayed text is the Chinese, the pinyin after Pinyin.Convert and the English,
                ' separated by four spaces each.
                Return rdr("Chinese") & "    " & py.Convert(rdr("Pinyin").ToString) & "    " & rdr("English")


            End If
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Function


    Private Sub Update_rdr()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim params As New Global_parameters
            Dim _id As Integer = 0

            ' The last word has been read by now, so its reader and connection are closed.
            If Not rdr Is Nothing Then
                rdr.Close()
                conn.Close()
            End If
            ' Each call opens a fresh connection, and the reader is left open so Next_word can
            ' read the current row's fields.
            conn = New OleDb.OleDbConnection
            conn.ConnectionString = params.Conn_str
            conn.Open()
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            ' Reseeds Rnd from the system timer before each draw.
            Randomize()
            ' Gives an id from 1 to 8301; for example Rnd = 0.5 gives Int(4150.5) + 1 = 4151.
            _id = CInt(Int(Rnd() * 8301) + 1)
            cmd.CommandText = "select * from dictionary where id=" & _id & ";"
            rdr = cmd.ExecuteReader()
            rdr.Read()
            ' A row whose category is not enabled is replaced by another random id, until one is
            ' enabled. With no category ticked, the first row stays.
            While Not Category_check(rdr("Category").ToString, frmsetting.str_Enable) And frmsetting.str_Enable <> "0000"
                If Not rdr.IsClosed Then
                    rdr.Close()
                End If
                Randomize()
                _id = CInt(Int(Rnd() * 8301) + 1)
                cmd.CommandText = "select * from dictionary where id=" & _id & ";"
                rdr = cmd.ExecuteReader()
                rdr.Read()
            End While
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub
    
    Private Sub Pronounce(ByVal The_word As String)
        Try
            Dim Vc As New SpeechLib.SpVoice
            ' Takes the first installed voice whose Id contains "chinese"; Option Compare Text
            ' makes this InStr case-insensitive. With no such voice, the default voice speaks.
            For n As Integer = 0 To Vc.GetVoices.Count - 1
                If InStr(Vc.GetVoices.Item(n).Id, "chinese") > 0 Then
                    Vc.Voice = Vc.GetVoices.Item(n)
                    Exit For
                End If
            Next
            Vc.Volume = 100
            ' With default flags SpVoice.Speak returns only after speaking, so the timer and
            ' repainting pause until the word is read.
            Vc.Speak(The_word)
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub
    Private Sub Label2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        Try
            flag_stop = True
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Try
            flag_stop = False
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Try
            flag_stop = True
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Sub Label3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave
        Try
            flag_stop = False
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub


    Private Sub Highlight()
        Try
            ' Each case looks at the label right behind the leader; when its Left crosses Mid, it
            ' turns red, the leader turns black, and the label's pronunciation is spoken if it was
            ' still black.
            Select Case current_pic
                Case 1
                    If Label2.Left < Mid Then
                        If Label2.ForeColor = Color.Black Then
                            flag_sound = True
                        End If
                        Label2.ForeColor = Color.Red
                        ' Refresh repaints right away so the colour change shows before Pronounce
                        ' blocks.
                        Label2.Refresh()
                        Label1.ForeColor = Color.Black
                        Label1.Refresh()
                        If flag_sound Then
                            Pronounce(Pronunciations(1))
                            flag_sound = False
                        End If
                    End If
                Case 2
                    If Label3.Left < Mid Then
                        If Label3.ForeColor = Color.Black Then
                            flag_sound = True
                        End If
                        Label3.ForeColor = Color.Red
                        Label3.Refresh()
                        Label2.ForeColor = Color.Black
                        Label2.Refresh()
                        If flag_sound Then
                            Pronounce(Pronunciations(2))
                            flag_sound = False
                        End If
                    End If
                Case 3
                    If Label1.Left < Mid Then
                        If Label1.ForeColor = Color.Black Then
                            flag_sound = True
                        End If
                        Label1.ForeColor = Color.Red
                        Label1.Refresh()
                        Label3.ForeColor = Color.Black
                        Label3.Refresh()
                        If flag_sound Then
                            Pronounce(Pronunciations(0))
                            flag_sound = False
                        End If
                    End If
            End Select
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub

    Private Function Category_check(ByVal d_cc As String, ByVal f_cc As String) As Boolean
        Try
            ' Each of the first four characters of f_cc is searched for in d_cc. For example, with
            ' f_cc "1234" and category "3", "1" and "2" miss and "3" is found, so the result is
            ' True.
            If InStr(d_cc, f_cc.Substring(0, 1), CompareMethod.Text) > 0 Then
                Return True
            ElseIf InStr(d_cc, f_cc.Substring(1, 1), CompareMethod.Text) > 0 Then
                Return True
            ElseIf InStr(d_cc, f_cc.Substring(2, 1), CompareMethod.Text) > 0 Then
                Return True
            ElseIf InStr(d_cc, f_cc.Substring(3, 1), CompareMethod.Text) > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' An f_cc shorter than four characters makes Substring throw once the checks reach a
            ' missing position, and the row then counts as not enabled.
            Return False
        End Try
    End Function

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
        Try
            Me.Hide()
            ' The caller is shown before this form closes, so a window stays visible throughout.
            CallingForm.Show()
            CallingForm = Nothing
            Me.Close()
        Catch ex As Exception
            moveTmr.Stop()
            Dim frm_g As New frmGeneralError
            frm_g.ShowDialog()
            Application.Exit()
        End Try
    End Sub
End Class
