Public Class VALRIRO102
    Public uname As String
    Public udate As String
    Friend WithEvents Button1 As New Button
    Friend WithEvents DataGridView1 As New DataGridView
End Class
