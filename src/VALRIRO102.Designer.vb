<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO102
    Inherits System.Windows.Forms.Form
End Class
