' Runs a four-choice vocabulary quiz. Each round picks a random answer position, fills four labels
' with English words from randomly drawn dictionary rows, shows the Chinese text of the row at the
' answer position as the question, and speaks its pronunciation through SAPI. Update_quiz drives a
' round by calling Update_key once and then Next_one four times, reading the shared reader rdr
' after each call before the next call replaces it. The four option click handlers score only the
' first pick of a round, guarded by Answered, and RW_flag marks it; btn_Next advances the round
' counter and builds the next round. The event handlers and quiz routines turn any exception into
' a modal error form followed by Application.Exit, while Category_check answers False instead.
Option Explicit On

Imports SpeechLib
Public Class frmQuiz
    ''' <summary>
    ''' Read only for str_Enable, whose first four characters Next_one compares against each drawn
    ''' row's Category value.
    ''' </summary>
    Dim frmsetting As New Setting
    ''' <summary>
    ''' Reader for the most recently drawn dictionary row; it stays open, with cnn, until the next
    ''' Next_one call closes both.
    ''' </summary>
    Dim rdr As OleDb.OleDbDataReader
    Dim cnn As OleDb.OleDbConnection
    ''' <summary>
    ''' Position 1 to 4 (A to D) of the correct option in the current round, set by Update_key
    ''' before any option is drawn.
    ''' </summary>
    Dim Key As Integer
    ''' <summary>
    ''' Round counter, set to 1 on load and raised by btn_Next before the new round is built, so it
    ''' counts shown rounds whether or not they were answered.
    ''' </summary>
    Dim Quiz_number As Integer
    Dim Correct_number As Integer
    ''' <summary>
    ''' True from the first option click until Update_quiz finishes the next round; it stops
    ''' rescoring and the hover border once a choice is made.
    ''' </summary>
    Dim Answered As Boolean

    ''' <summary>
    ''' Held as Object, so Show and Close on it are resolved at run time; pic_Return shows it again
    ''' and Pic_max closes it.
    ''' </summary>
    Dim CallingForm As Object '保存上级调用窗体

    ''' <summary>
    ''' Client coordinates of the last left-button press on the form, used by frmQuiz_MouseMove to
    ''' drag the window.
    ''' </summary>
    Private Original_X As Integer
    Private Original_Y As Integer

    '传入调用窗体
    Public Sub New(ByVal caller As Object)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        CallingForm = caller

    End Sub

    ''' <summary>
    ''' Scores option A once per round: a correct pick raises Correct_number, and the ratio becomes
    ''' right answers over rounds shown, so a right first answer gives 1/1. The B, C and D handlers
    ''' repeat this for positions 2, 3 and 4.
    ''' </summary>
    Private Sub lbl_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_A.Click
        Try
            If Not Answered Then
                If Key = 1 Then
                    Correct_number = Correct_number + 1
                End If

                lbl_Ratio.Text = Correct_number & "/" & Quiz_number

                ' RW_flag runs while Key still holds this round's answer; Answered is set after it
                ' so every later click on any option falls through the guard.
                RW_flag(1)

                Answered = True
            End If

        Catch ex As Exception

            ' Any failure ends the program once the user closes the modal error form; every catch
            ' below follows the same pattern.
            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' The border is a hover cue only while the round is open, but the tooltip is set to the full
    ''' label text whether or not the round is answered.
    ''' </summary>
    Private Sub lbl_A_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_A.MouseEnter
        Try

            If Not Answered Then
                lbl_A.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_A, lbl_A.Text)

            ' Processes pending messages, including the repaint for the border change, before the
            ' handler returns.
            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors MouseEnter, so the border and tooltip are also applied when the pointer rests on the
    ''' label.
    ''' </summary>
    Private Sub lbl_A_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_A.MouseHover
        Try
            If Not Answered Then
                lbl_A.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_A, lbl_A.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Tests the current cursor position in the label's client coordinates, so the border is
    ''' removed only when the pointer is really outside.
    ''' </summary>
    Private Sub lbl_A_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_A.MouseLeave
        Try
            ' A border change also raises MouseLeave under Mono while the pointer stays over the
            ' label; clearing the border then would set off MouseEnter again, without end.
            If Not lbl_A.ClientRectangle.Contains(lbl_A.PointToClient(MousePosition)) Then lbl_A.BorderStyle = BorderStyle.None

            Application.DoEvents()
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Position 2 version of lbl_A_Click; the same Answered guard keeps a second pick from scoring.
    ''' </summary>
    Private Sub lbl_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_B.Click
        Try
            If Not Answered Then
                If Key = 2 Then
                    Correct_number = Correct_number + 1
                End If

                lbl_Ratio.Text = Correct_number & "/" & Quiz_number

                RW_flag(2)

                Answered = True
            End If

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Same hover cue as lbl_A_MouseEnter, for option B.
    ''' </summary>
    Private Sub lbl_B_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_B.MouseEnter
        Try
            If Not Answered Then
                lbl_B.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_B, lbl_B.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub lbl_B_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_B.MouseHover
        Try
            If Not Answered Then
                lbl_B.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_B, lbl_B.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Same pointer test as lbl_A_MouseLeave, for the Mono MouseLeave loop described there.
    ''' </summary>
    Private Sub lbl_B_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_B.MouseLeave
        Try
            If Not lbl_B.ClientRectangle.Contains(lbl_B.PointToClient(MousePosition)) Then lbl_B.BorderStyle = BorderStyle.None

            Application.DoEvents()
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Position 3 version of lbl_A_Click.
    ''' </summary>
    Private Sub lbl_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_C.Click
        Try
            If Not Answered Then
                If Key = 3 Then
                    Correct_number = Correct_number + 1
                End If

                lbl_Ratio.Text = Correct_number & "/" & Quiz_number

                RW_flag(3)

                Answered = True
            End If

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub lbl_C_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_C.MouseEnter
        Try
            If Not Answered Then
                lbl_C.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_C, lbl_C.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub lbl_C_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_C.MouseHover
        Try
            If Not Answered Then
                lbl_C.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_C, lbl_C.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Same pointer test as lbl_A_MouseLeave, for option C.
    ''' </summary>
    Private Sub lbl_C_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_C.MouseLeave
        Try
            If Not lbl_C.ClientRectangle.Contains(lbl_C.PointToClient(MousePosition)) Then lbl_C.BorderStyle = BorderStyle.None

            Application.DoEvents()
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Position 4 version of lbl_A_Click; RW_flag places the marks on the fourth row.
    ''' </summary>
    Private Sub lbl_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_D.Click
        Try
            If Not Answered Then
                If Key = 4 Then
                    Correct_number = Correct_number + 1
                End If

                lbl_Ratio.Text = Correct_number & "/" & Quiz_number

                RW_flag(4)
                Answered = True
            End If
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub lbl_D_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_D.MouseEnter
        Try
            If Not Answered Then
                lbl_D.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_D, lbl_D.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub lbl_D_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_D.MouseHover
        Try
            If Not Answered Then
                lbl_D.BorderStyle = BorderStyle.FixedSingle
            End If
            tt_Hover.SetToolTip(lbl_D, lbl_D.Text)

            Application.DoEvents()

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Same pointer test as lbl_A_MouseLeave, for option D.
    ''' </summary>
    Private Sub lbl_D_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_D.MouseLeave
        Try
            If Not lbl_D.ClientRectangle.Contains(lbl_D.PointToClient(MousePosition)) Then lbl_D.BorderStyle = BorderStyle.None

            Application.DoEvents()
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub


    ''' <summary>
    ''' A failed Check_sapi only shows a warning dialog; loading still goes on to build the first
    ''' round.
    ''' </summary>
    Private Sub frmQuiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim ChkSpeech As New Global_parameters

            If Not ChkSpeech.Check_sapi() Then
                Dim frmWrn As New frmWarning
                frmWrn.ShowDialog()
            End If

            ' Counters are set before Update_quiz so the question title numbers the first round 1.
            Quiz_number = 1
            Correct_number = 0

            Update_quiz()
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Only the left button starts a drag; the press point is kept in client coordinates.
    ''' </summary>
    Private Sub frmQuiz_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Original_X = e.X
                Original_Y = e.Y
            End If

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Clears every option border when the pointer rests on the form background, covering borders
    ''' the MouseLeave test left on.
    ''' </summary>
    Private Sub frmQuiz_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseHover
        Try
            lbl_A.BorderStyle = BorderStyle.None
            lbl_B.BorderStyle = BorderStyle.None
            lbl_C.BorderStyle = BorderStyle.None
            lbl_D.BorderStyle = BorderStyle.None

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Clears option borders on each move over the form, and drags the window while the left button
    ''' is held.
    ''' </summary>
    Private Sub frmQuiz_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            lbl_A.BorderStyle = BorderStyle.None
            lbl_B.BorderStyle = BorderStyle.None
            lbl_C.BorderStyle = BorderStyle.None
            lbl_D.BorderStyle = BorderStyle.None
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' e.X - Original_X is the drift since the press: pressing at X 100 and moving to
                ' 110 moves the form 10 pixels right.
                Me.Left = Me.Left + (e.X - Original_X)
                Me.Top = Me.Top + (e.Y - Original_Y)
            End If

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub


    ''' <summary>
    ''' Loads one random dictionary row into rdr for Update_quiz to read, on a new connection each
    ''' call. If Category_check rejects the row's Category it draws once more; Exit While ends the
    ''' loop after that single redraw, so the second row is kept without being checked.
    ''' </summary>
    Private Sub Next_one()
        Try
            Dim cmd As New OleDb.OleDbCommand
            Dim params As New Global_parameters

            ' The last option has been read by now, so its reader and connection are closed.
            If Not rdr Is Nothing Then
                rdr.Close()
                cnn.Close()
            End If
            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = params.Conn_str
            cnn.Open()
            cmd.Connection = cnn

            cmd.CommandType = CommandType.Text
            Randomize()
            ' Rnd is at least 0 and below 1, so Int(Rnd() * 8301) is 0 to 8300 and the id is 1 to
            ' 8301; for Rnd 0.5 the id is Int(4150.5) + 1 = 4151.
            Dim R_id As Integer = CInt(Int(Rnd() * 8301) + 1)
            cmd.CommandText = "select * from dictionary where id=?;"
            ' OleDb binds ? placeholders by position, so the name only serves the retry below in
            ' finding and resetting this parameter's value.
            cmd.Parameters.AddWithValue("@id", R_id)
            ' rdr is a field because Update_quiz reads the current record's columns right after
            ' each call; every call closes it and replaces it with the reader for the next option.
            rdr = cmd.ExecuteReader

            ' When no row has the drawn id, reading Category raises and the catch below ends the
            ' application.
            rdr.Read()
            While Not Category_check(rdr("Category").ToString, frmsetting.str_Enable)

                ' An OleDb connection holds one open reader at a time, so the rejected row's
                ' reader is closed before the command runs again.
                If Not rdr.IsClosed Then rdr.Close()
                Randomize()
                ' The retry draws from the same 1 to 8301 as the first draw.
                R_id = CInt(Int(Rnd() * 8301) + 1)
                cmd.CommandText = "select * from dictionary where id=?;"
                cmd.Parameters("@id").Value = R_id
                rdr = cmd.ExecuteReader
                rdr.Read()
                Exit While

            End While


        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any of the first four characters of f_cc appears anywhere in d_cc,
    ''' ignoring case, tested in order. For f_cc "ABCD" and d_cc "xc", the C test matches and gives
    ''' True. If f_cc has fewer than four characters and no earlier character matched, Substring
    ''' raises and the catch answers False.
    ''' </summary>
    Private Function Category_check(ByVal d_cc As String, ByVal f_cc As String) As Boolean
        Try

            If InStr(d_cc, f_cc.Substring(0, 1), CompareMethod.Text) > 0 Then
                Return True
            End If
            If InStr(d_cc, f_cc.Substring(1, 1), CompareMethod.Text) > 0 Then
                Return True
            End If
            If InStr(d_cc, f_cc.Substring(2, 1), CompareMethod.Text) > 0 Then
                Return True
            End If
            If InStr(d_cc, f_cc.Substring(3, 1), CompareMethod.Text) > 0 Then
                Return True
            End If

            Return False

        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Int(Rnd() * 4) + 1 is 1 to 4 since Rnd is below 1; Rnd 0.8 gives Int(3.2) + 1 = 4, option D.
    ''' </summary>
    Private Sub Update_key()
        Try
            Randomize()
            Key = CInt(Int(Rnd() * 4) + 1)
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one round: hides both flags, picks Key, then fills A to D in order, each label read
    ''' right after its own Next_one call because rdr holds only the latest row. The row at position
    ''' Key also supplies the title and the text to speak.
    ''' </summary>
    Private Sub Update_quiz()
        Try
            Dim i As Integer
            Dim Pronunciation As String
            Dim spvo As SpeechLib.SpVoice
            spvo = New SpeechLib.SpVoiceClass

            ' Marks from the previous answer are hidden before the new options appear.
            W_flag.Visible = False
            R_flag.Visible = False

            Update_key()

            Next_one()
            ' Because Key is always 1 to 4, exactly one of the four blocks below assigns the title
            ' and Pronunciation.
            lbl_A.Text = "A. " & rdr("English").ToString
            If Key = 1 Then
                lbl_Title.Text = Quiz_number & ". " & rdr("Chinese").ToString
                Pronunciation = rdr("Pronunciation").ToString

            End If

            Next_one()
            lbl_B.Text = "B. " & rdr("English").ToString
            If Key = 2 Then
                lbl_Title.Text = Quiz_number & ". " & rdr("Chinese").ToString
                Pronunciation = rdr("Pronunciation").ToString

            End If

            Next_one()
            lbl_C.Text = "C. " & rdr("English").ToString
            If Key = 3 Then
                lbl_Title.Text = Quiz_number & ". " & rdr("Chinese").ToString
                Pronunciation = rdr("Pronunciation").ToString

            End If


            Next_one()
            lbl_D.Text = "D. " & rdr("English").ToString
            If Key = 4 Then
                lbl_Title.Text = Quiz_number & ". " & rdr("Chinese").ToString
                Pronunciation = rdr("Pronunciation").ToString

            End If

            ' Processes pending paint messages so the new labels and title show before the speech
            ' call, which under SVSFDefault returns only when speaking ends.
            Application.DoEvents()

            ' Takes the first installed voice whose Id contains "chinese" in any case; if none
            ' does, SpVoice keeps its default voice.
            For i = 0 To spvo.GetVoices("", "").Count - 1
                If InStr(spvo.GetVoices("", "").Item(i).Id, "chinese", CompareMethod.Text) > 0 Then
                    spvo.Voice = spvo.GetVoices("", "").Item(i)
                    Exit For
                End If
            Next i

            spvo.Speak(Pronunciation, SpeechVoiceSpeakFlags.SVSFDefault)

            ' Scoring reopens only after the round is built and spoken; a click processed during
            ' the DoEvents above still sees the previous round's Answered value.
            Answered = False

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the new round before building it, then shows the ratio with the new total: 3 right
    ''' after round 4 reads 3/5 while round 5 is open.
    ''' </summary>
    Private Sub btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Next.Click
        Try
            Quiz_number = Quiz_number + 1
            Update_quiz()

            lbl_Ratio.Text = Correct_number & "/" & Quiz_number


        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the right mark beside the option at Key and, for a wrong pick, the wrong mark beside
    ''' the chosen option. Rows are 93 pixels apart starting at 151, so Sel 3 gives Top 151 + 2 * 93
    ''' = 337; both marks share Left 586.
    ''' </summary>
    Private Sub RW_flag(ByVal Sel As Integer)
        Try
            If Sel <> Key Then
                W_flag.Visible = True
                W_flag.Left = 586
                W_flag.Top = 151 + (Sel - 1) * 93
            End If
            R_flag.Visible = True
            R_flag.Left = 586
            R_flag.Top = 151 + (Key - 1) * 93

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Border hover cue for the next button; unlike the option labels it does not depend on
    ''' Answered.
    ''' </summary>
    Private Sub btn_Next_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Next.MouseEnter
        Try
            btn_Next.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub btn_Next_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Next.MouseHover
        Try
            btn_Next.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Same pointer test as the option labels, so the border stays while the cursor is still over
    ''' the button.
    ''' </summary>
    Private Sub btn_Next_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Next.MouseLeave
        Try
            If Not btn_Next.ClientRectangle.Contains(btn_Next.PointToClient(MousePosition)) Then btn_Next.BorderStyle = BorderStyle.None
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Minimizes only this form; the calling form is left as it is.
    ''' </summary>
    Private Sub pic_Min_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.Click
        Try
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the calling form rather than this one, through the late-bound reference.
    ''' </summary>
    Private Sub Pic_max_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_max.Click
        Try
            CallingForm.Close()


        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Swaps in the highlighted image from this form's resource set, named by the type's full name;
    ''' a key the set lacks gives Nothing, leaving the picture empty.
    ''' </summary>
    Private Sub pic_Min_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.MouseEnter
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            pic_Min.Image = CType(rm_h.GetObject("min_h"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Restores the designer's original image, stored under the control's Image property key.
    ''' </summary>
    Private Sub pic_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.MouseLeave
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            pic_Min.Image = CType(rm_h.GetObject("pic_Min.Image"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Highlighted image for the close-caller button, loaded the same way as for pic_Min.
    ''' </summary>
    Private Sub Pic_max_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_max.MouseEnter
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            Pic_max.Image = CType(rm_h.GetObject("max_h"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub Pic_max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic_max.MouseLeave
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            Pic_max.Image = CType(rm_h.GetObject("Pic_max.Image"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Hides this form, shows the caller, drops the reference, then closes this form, so the caller
    ''' is visible before this one goes away.
    ''' </summary>
    Private Sub pic_Return_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_Return.MouseClick
        Try
            Me.Hide()

            CallingForm.Show()

            CallingForm = Nothing

            Me.Close()


        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Highlighted image for the return button; pic_Return_MouseLeave puts back the plain
    ''' btn_return image.
    ''' </summary>
    Private Sub pic_Return_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Return.MouseEnter
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            pic_Return.Image = CType(rm_h.GetObject("btn_return_h"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub

    Private Sub pic_Return_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Return.MouseLeave
        Try
            Dim rm_h As New System.Resources.ResourceManager(GetType(frmQuiz).ToString, System.Reflection.Assembly.GetExecutingAssembly)
            pic_Return.Image = CType(rm_h.GetObject("btn_return"), System.Drawing.Image)

        Catch ex As Exception

            Dim frmerror As New frmGeneralError
            frmerror.ShowDialog()

            Application.Exit()
        End Try
    End Sub
End Class
