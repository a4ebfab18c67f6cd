''' <summary>
''' Declares the class with an empty body, adding no fields, methods or behaviour.
''' </summary>
Public Class frm_Community

End Class
