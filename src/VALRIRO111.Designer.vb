<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO111
    Inherits System.Windows.Forms.Form
End Class
