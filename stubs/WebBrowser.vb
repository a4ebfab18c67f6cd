' Stand-in for the WebBrowser control of Windows Forms, whose engine Mono lacks here, with only the
' members the forms use. It shows a page plainly: its text, with the tags dropped and the entities
' decoded, in a read-only box over the whole control; no layout, styles or pictures.

Imports System.Text.RegularExpressions

Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits Control

        Private ReadOnly Page As New RichTextBox With {.ReadOnly = True, .Dock = DockStyle.Fill}
        Private Html As String = ""

        Public Property IsWebBrowserContextMenuEnabled As Boolean = True
        Public Property ScrollBarsEnabled As Boolean = True
        Public Property WebBrowserShortcutsEnabled As Boolean = True

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Public Sub New()
            Controls.Add(Page)
        End Sub

        Public Property DocumentText As String
            Get
                Return Html
            End Get
            Set(ByVal value As String)
                Show_page(value, New Uri("about:blank"))
            End Set
        End Property

        ' A local file or a web address, whose page is loaded before it is shown.
        Public Sub Navigate(ByVal url As String)
            Show_page(New Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}.DownloadString(url), New Uri(url))
        End Sub

        ' Each tag ends a line, and runs of white space fold as in HTML. DocumentCompleted comes
        ' once the code that set the page has returned, as from a browser that loads it.
        Private Sub Show_page(ByVal value As String, ByVal url As Uri)
            Html = value
            Page.Lines = (From piece In Regex.Split(value, "<[^>]*>")
                          Let line = Regex.Replace(Net.WebUtility.HtmlDecode(piece), "\s+", " ").Trim
                          Where line <> "" Select line).ToArray
            BeginInvoke(New MethodInvoker(Sub() RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(url))))
        End Sub

    End Class

End Namespace
