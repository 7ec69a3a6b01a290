Public Class VALRIRO110
End Class
