<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO010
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnF010099 = New System.Windows.Forms.Button()
        Me.lblIPNAM = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtF010002 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtF010001 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnF010091 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlSPLASH = New System.Windows.Forms.Panel()
        Me.pnlSPLASH_IMG = New System.Windows.Forms.Panel()
        Me.btnF020097 = New System.Windows.Forms.Button()
        Me.chbF010SPLASH = New System.Windows.Forms.CheckBox()
        Me.btnF010096 = New System.Windows.Forms.Button()
        Me.btnF010095 = New System.Windows.Forms.Button()
        Me.btnManual = New System.Windows.Forms.Button()
        Me.lblVER = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSPLASH.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnF010099)
        Me.Panel1.Controls.Add(Me.lblIPNAM)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(944, 34)
        Me.Panel1.TabIndex = 9
        '
        'btnF010099
        '
        Me.btnF010099.BackColor = System.Drawing.Color.Transparent
        Me.btnF010099.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnF010099.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF010099.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF010099.ForeColor = System.Drawing.Color.White
        Me.btnF010099.Location = New System.Drawing.Point(722, 4)
        Me.btnF010099.Name = "btnF010099"
        Me.btnF010099.Size = New System.Drawing.Size(36, 28)
        Me.btnF010099.TabIndex = 4
        Me.btnF010099.TabStop = False
        Me.btnF010099.Text = "×"
        Me.btnF010099.UseVisualStyleBackColor = False
        '
        'lblIPNAM
        '
        Me.lblIPNAM.AutoSize = True
        Me.lblIPNAM.BackColor = System.Drawing.Color.Transparent
        Me.lblIPNAM.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIPNAM.ForeColor = System.Drawing.Color.White
        Me.lblIPNAM.Location = New System.Drawing.Point(448, 10)
        Me.lblIPNAM.Name = "lblIPNAM"
        Me.lblIPNAM.Size = New System.Drawing.Size(144, 16)
        Me.lblIPNAM.TabIndex = 9
        Me.lblIPNAM.Text = "□□□□□□□□"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(339, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "利用者氏名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "利用者ログイン画面"
        '
        'txtF010002
        '
        Me.txtF010002.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF010002.Location = New System.Drawing.Point(134, 94)
        Me.txtF010002.MaxLength = 20
        Me.txtF010002.Name = "txtF010002"
        Me.txtF010002.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtF010002.Size = New System.Drawing.Size(169, 23)
        Me.txtF010002.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "パスワード"
        '
        'txtF010001
        '
        Me.txtF010001.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF010001.Location = New System.Drawing.Point(134, 66)
        Me.txtF010001.MaxLength = 20
        Me.txtF010001.Name = "txtF010001"
        Me.txtF010001.Size = New System.Drawing.Size(169, 23)
        Me.txtF010001.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "ログインｉｄ"
        '
        'btnF010091
        '
        Me.btnF010091.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF010091.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF010091.ForeColor = System.Drawing.Color.White
        Me.btnF010091.Location = New System.Drawing.Point(134, 142)
        Me.btnF010091.Name = "btnF010091"
        Me.btnF010091.Size = New System.Drawing.Size(127, 38)
        Me.btnF010091.TabIndex = 3
        Me.btnF010091.Text = "ログイン"
        Me.btnF010091.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(339, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(412, 114)
        Me.Panel2.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(189, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "失われます。ご了承ください。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(387, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "尚、再インストールした場合、これまでに登録されたデータは、"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "再度インストールを行ってください。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(308, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "お忘れの方は、本システムのアンインストール後、"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(315, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "利用者ｉｄと利用者パスワードを指定してください。"
        '
        'pnlSPLASH
        '
        Me.pnlSPLASH.Controls.Add(Me.pnlSPLASH_IMG)
        Me.pnlSPLASH.Controls.Add(Me.btnF020097)
        Me.pnlSPLASH.Controls.Add(Me.chbF010SPLASH)
        Me.pnlSPLASH.Location = New System.Drawing.Point(15, 262)
        Me.pnlSPLASH.Name = "pnlSPLASH"
        Me.pnlSPLASH.Size = New System.Drawing.Size(928, 270)
        Me.pnlSPLASH.TabIndex = 112
        '
        'pnlSPLASH_IMG
        '
        Me.pnlSPLASH_IMG.Location = New System.Drawing.Point(9, 10)
        Me.pnlSPLASH_IMG.Name = "pnlSPLASH_IMG"
        Me.pnlSPLASH_IMG.Size = New System.Drawing.Size(754, 223)
        Me.pnlSPLASH_IMG.TabIndex = 106
        '
        'btnF020097
        '
        Me.btnF020097.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF020097.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020097.ForeColor = System.Drawing.Color.White
        Me.btnF020097.Location = New System.Drawing.Point(819, 231)
        Me.btnF020097.Name = "btnF020097"
        Me.btnF020097.Size = New System.Drawing.Size(90, 28)
        Me.btnF020097.TabIndex = 105
        Me.btnF020097.TabStop = False
        Me.btnF020097.Text = "閉じる"
        Me.btnF020097.UseVisualStyleBackColor = False
        '
        'chbF010SPLASH
        '
        Me.chbF010SPLASH.AutoSize = True
        Me.chbF010SPLASH.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chbF010SPLASH.Location = New System.Drawing.Point(28, 244)
        Me.chbF010SPLASH.Name = "chbF010SPLASH"
        Me.chbF010SPLASH.Size = New System.Drawing.Size(207, 20)
        Me.chbF010SPLASH.TabIndex = 0
        Me.chbF010SPLASH.Text = "次回ログイン時に表示しない"
        Me.chbF010SPLASH.UseVisualStyleBackColor = True
        '
        'btnF010096
        '
        Me.btnF010096.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnF010096.ForeColor = System.Drawing.Color.White
        Me.btnF010096.Location = New System.Drawing.Point(676, 186)
        Me.btnF010096.Name = "btnF010096"
        Me.btnF010096.Size = New System.Drawing.Size(75, 21)
        Me.btnF010096.TabIndex = 116
        Me.btnF010096.TabStop = False
        Me.btnF010096.Text = "データ復元"
        Me.btnF010096.UseVisualStyleBackColor = False
        '
        'btnF010095
        '
        Me.btnF010095.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.btnF010095.ForeColor = System.Drawing.Color.White
        Me.btnF010095.Location = New System.Drawing.Point(595, 186)
        Me.btnF010095.Name = "btnF010095"
        Me.btnF010095.Size = New System.Drawing.Size(75, 21)
        Me.btnF010095.TabIndex = 115
        Me.btnF010095.TabStop = False
        Me.btnF010095.Text = "データ保存"
        Me.btnF010095.UseVisualStyleBackColor = False
        '
        'btnManual
        '
        Me.btnManual.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.btnManual.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnManual.ForeColor = System.Drawing.Color.White
        Me.btnManual.Location = New System.Drawing.Point(647, 40)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(104, 22)
        Me.btnManual.TabIndex = 117
        Me.btnManual.TabStop = False
        Me.btnManual.Text = "操作説明(PDF)"
        Me.btnManual.UseVisualStyleBackColor = False
        '
        'lblVER
        '
        Me.lblVER.AutoSize = True
        Me.lblVER.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVER.ForeColor = System.Drawing.Color.Silver
        Me.lblVER.Location = New System.Drawing.Point(12, 195)
        Me.lblVER.Name = "lblVER"
        Me.lblVER.Size = New System.Drawing.Size(39, 12)
        Me.lblVER.TabIndex = 12
        Me.lblVER.Text = "ver 9.9"
        '
        'VALRIRO010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 544)
        Me.Controls.Add(Me.pnlSPLASH)
        Me.Controls.Add(Me.btnManual)
        Me.Controls.Add(Me.btnF010096)
        Me.Controls.Add(Me.btnF010095)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnF010091)
        Me.Controls.Add(Me.txtF010002)
        Me.Controls.Add(Me.lblVER)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtF010001)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "VALRIRO010"
        Me.Text = "VALRIRO010"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSPLASH.ResumeLayout(False)
        Me.pnlSPLASH.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblIPNAM As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtF010002 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtF010001 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnF010091 As System.Windows.Forms.Button
    Friend WithEvents btnF010099 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlSPLASH As System.Windows.Forms.Panel
    Friend WithEvents chbF010SPLASH As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSPLASH_IMG As System.Windows.Forms.Panel
    Friend WithEvents btnF020097 As System.Windows.Forms.Button
    Friend WithEvents btnF010096 As System.Windows.Forms.Button
    Friend WithEvents btnF010095 As System.Windows.Forms.Button
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents lblVER As System.Windows.Forms.Label
End Class
