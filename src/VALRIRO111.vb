Public Class VALRIRO111
    Public Property FileName As String
End Class
