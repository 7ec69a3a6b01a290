<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO090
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkF090001 = New System.Windows.Forms.CheckBox()
        Me.chkF090002 = New System.Windows.Forms.CheckBox()
        Me.chkF090003 = New System.Windows.Forms.CheckBox()
        Me.chkF090004 = New System.Windows.Forms.CheckBox()
        Me.chkF090005 = New System.Windows.Forms.CheckBox()
        Me.btnF090099 = New System.Windows.Forms.Button()
        Me.btnF090091 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(324, 34)
        Me.Panel1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(110, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 19)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "グラフ印刷"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkF090001)
        Me.GroupBox1.Controls.Add(Me.chkF090002)
        Me.GroupBox1.Controls.Add(Me.chkF090003)
        Me.GroupBox1.Controls.Add(Me.chkF090004)
        Me.GroupBox1.Controls.Add(Me.chkF090005)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(306, 190)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "　印刷するグラフ　"
        '
        'chkF090001
        '
        Me.chkF090001.AutoSize = True
        Me.chkF090001.Location = New System.Drawing.Point(40, 28)
        Me.chkF090001.Name = "chkF090001"
        Me.chkF090001.Size = New System.Drawing.Size(120, 20)
        Me.chkF090001.TabIndex = 1
        Me.chkF090001.Text = "身長"
        Me.chkF090001.UseVisualStyleBackColor = True
        '
        'chkF090002
        '
        Me.chkF090002.AutoSize = True
        Me.chkF090002.Location = New System.Drawing.Point(40, 59)
        Me.chkF090002.Name = "chkF090002"
        Me.chkF090002.Size = New System.Drawing.Size(120, 20)
        Me.chkF090002.TabIndex = 2
        Me.chkF090002.Text = "成長率"
        Me.chkF090002.UseVisualStyleBackColor = True
        '
        'chkF090003
        '
        Me.chkF090003.AutoSize = True
        Me.chkF090003.Location = New System.Drawing.Point(40, 90)
        Me.chkF090003.Name = "chkF090003"
        Me.chkF090003.Size = New System.Drawing.Size(120, 20)
        Me.chkF090003.TabIndex = 3
        Me.chkF090003.Text = "体重"
        Me.chkF090003.UseVisualStyleBackColor = True
        '
        'chkF090004
        '
        Me.chkF090004.AutoSize = True
        Me.chkF090004.Location = New System.Drawing.Point(40, 121)
        Me.chkF090004.Name = "chkF090004"
        Me.chkF090004.Size = New System.Drawing.Size(120, 20)
        Me.chkF090004.TabIndex = 4
        Me.chkF090004.Text = "ＢＭＩ"
        Me.chkF090004.UseVisualStyleBackColor = True
        '
        'chkF090005
        '
        Me.chkF090005.AutoSize = True
        Me.chkF090005.Location = New System.Drawing.Point(40, 152)
        Me.chkF090005.Name = "chkF090005"
        Me.chkF090005.Size = New System.Drawing.Size(120, 20)
        Me.chkF090005.TabIndex = 5
        Me.chkF090005.Text = "除脂肪体重"
        Me.chkF090005.UseVisualStyleBackColor = True
        '
        'btnF090099
        '
        Me.btnF090099.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.btnF090099.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF090099.ForeColor = System.Drawing.Color.White
        Me.btnF090099.Location = New System.Drawing.Point(137, 242)
        Me.btnF090099.Name = "btnF090099"
        Me.btnF090099.Size = New System.Drawing.Size(80, 27)
        Me.btnF090099.TabIndex = 7
        Me.btnF090099.Text = "閉じる"
        Me.btnF090099.UseVisualStyleBackColor = False
        '
        'btnF090091
        '
        Me.btnF090091.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF090091.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF090091.ForeColor = System.Drawing.Color.White
        Me.btnF090091.Location = New System.Drawing.Point(235, 242)
        Me.btnF090091.Name = "btnF090091"
        Me.btnF090091.Size = New System.Drawing.Size(80, 27)
        Me.btnF090091.TabIndex = 6
        Me.btnF090091.Text = "印　刷"
        Me.btnF090091.UseVisualStyleBackColor = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "ヘルスメイト"
        '
        'VALRIRO090
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 284)
        Me.Controls.Add(Me.btnF090099)
        Me.Controls.Add(Me.btnF090091)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "VALRIRO090"
        Me.Text = "VALRIRO090"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkF090001 As System.Windows.Forms.CheckBox
    Friend WithEvents chkF090002 As System.Windows.Forms.CheckBox
    Friend WithEvents chkF090003 As System.Windows.Forms.CheckBox
    Friend WithEvents chkF090004 As System.Windows.Forms.CheckBox
    Friend WithEvents chkF090005 As System.Windows.Forms.CheckBox
    Friend WithEvents btnF090099 As System.Windows.Forms.Button
    Friend WithEvents btnF090091 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
