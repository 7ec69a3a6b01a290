<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO090
    Inherits System.Windows.Forms.Form
End Class
