<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO110
    Inherits System.Windows.Forms.Form
End Class
