''' <summary>
''' The start. The home window's caller is a form that is never shown: closing the home window
''' closes it too, and the program ends.
''' </summary>
Module Program

    <STAThread()> _
    Public Sub Main()
        Application.Run(New frmHome(New Form))
    End Sub

End Module
