Public Class VALRIRO100
    Friend WithEvents TextBox1 As New TextBox
End Class
