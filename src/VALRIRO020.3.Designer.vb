Partial Class VALRIRO020
    Inherits System.Windows.Forms.Form

    Friend WithEvents F020021_6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F020021_7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F020021_8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F020021_9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnF020091 As System.Windows.Forms.Button
End Class
