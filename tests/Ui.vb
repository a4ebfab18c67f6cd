Imports System.Reflection

' The windows share one display, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Acts on the windows as a user does, and reads what they keep to themselves. Each test closes
''' the windows it left open.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Protected Shared Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Protected Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    ' The home window as the start opens it.
    Protected Shared Function Show_home() As frmHome
        Dim home As New frmHome(New Form)
        home.Show()
        Return home
    End Function

    ' A dialog is modal, so the user's answer to it runs from a timer while it is open.
    Protected Shared Sub Answer(ByVal open As Action, ByVal answer As Action)
        Dim answering As New Timer With {.Interval = 300}
        AddHandler answering.Tick,
            Sub()
                answering.Stop()
                answer()
            End Sub
        answering.Start()
        open()
        answering.Dispose()
    End Sub

    ' Runs the step with this folder first on PATH, so that its test doubles (xdg-open, espeak-ng)
    ' are run, and returns what the named double noted.
    Protected Shared Function Noted(ByVal double_name As String, ByVal [step] As Action) As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim log As String = IO.Path.Combine(folder, double_name & ".log")
        IO.File.Delete(log)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            [step]()
            Dim waited As Integer = 0
            While (Not IO.File.Exists(log) OrElse IO.File.ReadAllText(log) = "") And waited < 10000
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                waited += 100
            End While
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Return IO.File.ReadAllText(log)
    End Function

    Protected Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Single
    End Function

    ' The dictionary row of a word, read straight from the file the program ships.
    Protected Shared Function Row(ByVal chinese As String) As Data.DataRow
        Dim table As New Data.DataTable
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dictionary.db")),
              command As New Mono.Data.Sqlite.SqliteCommand("select * from dictionary where Chinese = ?", connection)
            command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = chinese})
            Call New Mono.Data.Sqlite.SqliteDataAdapter(command).Fill(table)
        End Using
        Return table.Rows(0)
    End Function

    ' The program's handles on the dictionary file: each open connection holds one.
    Protected Shared Function Open_connections() As Integer
        Return IO.Directory.GetFiles("/proc/self/fd").Count(Function(fd) If(Mono.Unix.UnixPath.TryReadLink(fd), "").EndsWith("dictionary.db"))
    End Function

    ' The same, once the connections that earlier windows left behind have been collected.
    Protected Shared Function Settled_connections() As Integer
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Return Open_connections()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList
            window.Dispose()
        Next
    End Sub

End Class
