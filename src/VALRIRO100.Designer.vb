<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO100
    Inherits System.Windows.Forms.Form
End Class
