<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO012
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnF012095 = New System.Windows.Forms.Button()
        Me.txtF012002 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnF012096 = New System.Windows.Forms.Button()
        Me.lblMSG01 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'btnF012095
        '
        Me.btnF012095.BackColor = System.Drawing.Color.FromArgb(CType(CType(165,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(129,Byte),Integer))
        Me.btnF012095.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.btnF012095.ForeColor = System.Drawing.Color.White
        Me.btnF012095.Location = New System.Drawing.Point(47, 59)
        Me.btnF012095.Name = "btnF012095"
        Me.btnF012095.Size = New System.Drawing.Size(342, 34)
        Me.btnF012095.TabIndex = 15
        Me.btnF012095.Text = "データ保存開始"
        Me.btnF012095.UseVisualStyleBackColor = false
        '
        'txtF012002
        '
        Me.txtF012002.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.txtF012002.Location = New System.Drawing.Point(249, 14)
        Me.txtF012002.MaxLength = 20
        Me.txtF012002.Name = "txtF012002"
        Me.txtF012002.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtF012002.Size = New System.Drawing.Size(169, 23)
        Me.txtF012002.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "保存パスワード(8桁以上の英数字)"
        '
        'btnF012096
        '
        Me.btnF012096.BackColor = System.Drawing.Color.FromArgb(CType(CType(200,Byte),Integer), CType(CType(204,Byte),Integer), CType(CType(179,Byte),Integer))
        Me.btnF012096.Font = New System.Drawing.Font("MS UI Gothic", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.btnF012096.ForeColor = System.Drawing.Color.White
        Me.btnF012096.Location = New System.Drawing.Point(47, 58)
        Me.btnF012096.Name = "btnF012096"
        Me.btnF012096.Size = New System.Drawing.Size(342, 35)
        Me.btnF012096.TabIndex = 15
        Me.btnF012096.Text = "データ復元開始"
        Me.btnF012096.UseVisualStyleBackColor = false
        '
        'lblMSG01
        '
        Me.lblMSG01.AutoSize = true
        Me.lblMSG01.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblMSG01.ForeColor = System.Drawing.Color.Red
        Me.lblMSG01.Location = New System.Drawing.Point(19, 39)
        Me.lblMSG01.Name = "lblMSG01"
        Me.lblMSG01.Size = New System.Drawing.Size(50, 12)
        Me.lblMSG01.TabIndex = 17
        Me.lblMSG01.Text = "メッセージ"
        '
        'VALRIRO012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(435, 99)
        Me.Controls.Add(Me.btnF012096)
        Me.Controls.Add(Me.btnF012095)
        Me.Controls.Add(Me.txtF012002)
        Me.Controls.Add(Me.lblMSG01)
        Me.Controls.Add(Me.Label3)
        Me.Name = "VALRIRO012"
        Me.Text = "Form1"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents btnF012095 As Button
    Friend WithEvents txtF012002 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnF012096 As Button
    Friend WithEvents lblMSG01 As Label
End Class
