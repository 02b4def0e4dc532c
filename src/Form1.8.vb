Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend Function clozakk(ByVal a As Boolean) As Boolean
        Return True
    End Function

End Class
