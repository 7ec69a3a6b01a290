<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO040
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
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdF040000 = New System.Windows.Forms.DataGridView()
        Me.F040001 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F040002 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F040011 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnF040092 = New System.Windows.Forms.Button()
        Me.btnF040091 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdF040000, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Size = New System.Drawing.Size(524, 34)
        Me.Panel1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(170, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 19)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "測定対象者の検索"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdF040000)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(508, 239)
        Me.GroupBox3.TabIndex = 103
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "　　　測定者一覧　　　"
        '
        'grdF040000
        '
        Me.grdF040000.AllowUserToAddRows = False
        Me.grdF040000.AllowUserToDeleteRows = False
        Me.grdF040000.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdF040000.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F040001, Me.F040002, Me.F040011})
        Me.grdF040000.Location = New System.Drawing.Point(6, 18)
        Me.grdF040000.Name = "grdF040000"
        Me.grdF040000.RowHeadersVisible = False
        Me.grdF040000.RowTemplate.Height = 21
        Me.grdF040000.Size = New System.Drawing.Size(500, 211)
        Me.grdF040000.TabIndex = 1
        '
        'F040001
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.F040001.DefaultCellStyle = DataGridViewCellStyle25
        Me.F040001.HeaderText = "測定者名"
        Me.F040001.MaxInputLength = 40
        Me.F040001.Name = "F040001"
        Me.F040001.Width = 280
        '
        'F040002
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.F040002.DefaultCellStyle = DataGridViewCellStyle26
        Me.F040002.HeaderText = "生年月日"
        Me.F040002.MaxInputLength = 10
        Me.F040002.Name = "F040002"
        Me.F040002.Width = 200
        '
        'F040011
        '
        Me.F040011.HeaderText = "登録年月日"
        Me.F040011.MaxInputLength = 20
        Me.F040011.Name = "F040011"
        Me.F040011.Visible = False
        '
        'btnF040092
        '
        Me.btnF040092.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.btnF040092.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF040092.ForeColor = System.Drawing.Color.White
        Me.btnF040092.Location = New System.Drawing.Point(334, 291)
        Me.btnF040092.Name = "btnF040092"
        Me.btnF040092.Size = New System.Drawing.Size(80, 27)
        Me.btnF040092.TabIndex = 3
        Me.btnF040092.Text = "取　消"
        Me.btnF040092.UseVisualStyleBackColor = False
        '
        'btnF040091
        '
        Me.btnF040091.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF040091.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF040091.ForeColor = System.Drawing.Color.White
        Me.btnF040091.Location = New System.Drawing.Point(432, 291)
        Me.btnF040091.Name = "btnF040091"
        Me.btnF040091.Size = New System.Drawing.Size(80, 27)
        Me.btnF040091.TabIndex = 2
        Me.btnF040091.Text = "選　択"
        Me.btnF040091.UseVisualStyleBackColor = False
        '
        'VALRIRO040
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(524, 333)
        Me.Controls.Add(Me.btnF040092)
        Me.Controls.Add(Me.btnF040091)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "VALRIRO040"
        Me.Text = "VALRIRO040"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdF040000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grdF040000 As System.Windows.Forms.DataGridView
    Friend WithEvents btnF040092 As System.Windows.Forms.Button
    Friend WithEvents btnF040091 As System.Windows.Forms.Button
    Friend WithEvents F040001 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F040002 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F040011 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
