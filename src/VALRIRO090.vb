Public Class VALRIRO090
End Class
