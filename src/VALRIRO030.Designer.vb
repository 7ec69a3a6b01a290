<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VALRIRO030
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドし、コンテナー一覧をクリーンアップします。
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblF030TIT = New System.Windows.Forms.Label
        Me.btnF030091 = New System.Windows.Forms.Button
        Me.gbxF030013 = New System.Windows.Forms.GroupBox
        Me.tpnF030013 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdF030032 = New System.Windows.Forms.ComboBox
        Me.txtF030033 = New System.Windows.Forms.TextBox
        Me.mtxF030031 = New System.Windows.Forms.MaskedTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtF030034 = New System.Windows.Forms.TextBox
        Me.mtxF030041 = New System.Windows.Forms.MaskedTextBox
        Me.mtxF030051 = New System.Windows.Forms.MaskedTextBox
        Me.mtxF030061 = New System.Windows.Forms.MaskedTextBox
        Me.cmdF030042 = New System.Windows.Forms.ComboBox
        Me.cmdF030052 = New System.Windows.Forms.ComboBox
        Me.cmdF030062 = New System.Windows.Forms.ComboBox
        Me.txtF030043 = New System.Windows.Forms.TextBox
        Me.txtF030053 = New System.Windows.Forms.TextBox
        Me.txtF030063 = New System.Windows.Forms.TextBox
        Me.txtF030044 = New System.Windows.Forms.TextBox
        Me.txtF030054 = New System.Windows.Forms.TextBox
        Me.txtF030064 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.tpnF030012 = New System.Windows.Forms.TableLayoutPanel
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtF030012 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.mtxF030011 = New System.Windows.Forms.MaskedTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.mtxF030013 = New System.Windows.Forms.MaskedTextBox
        Me.txtF030014 = New System.Windows.Forms.TextBox
        Me.tpnF030011 = New System.Windows.Forms.TableLayoutPanel
        Me.mtxF030002 = New System.Windows.Forms.MaskedTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbF030003 = New System.Windows.Forms.ComboBox
        Me.txtF030001 = New System.Windows.Forms.TextBox
        Me.mtxF030004 = New System.Windows.Forms.MaskedTextBox
        Me.btnF030099 = New System.Windows.Forms.Button
        Me.lblKEYDT = New System.Windows.Forms.Label
        Me.lblF030101 = New System.Windows.Forms.Label
        Me.lblF030102 = New System.Windows.Forms.Label
        Me.lblDBG = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.gbxF030013.SuspendLayout()
        Me.tpnF030013.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tpnF030012.SuspendLayout()
        Me.tpnF030011.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblF030TIT)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(722, 34)
        Me.Panel1.TabIndex = 11
        '
        'lblF030TIT
        '
        Me.lblF030TIT.AutoSize = True
        Me.lblF030TIT.BackColor = System.Drawing.Color.Transparent
        Me.lblF030TIT.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF030TIT.ForeColor = System.Drawing.Color.White
        Me.lblF030TIT.Location = New System.Drawing.Point(235, 9)
        Me.lblF030TIT.Name = "lblF030TIT"
        Me.lblF030TIT.Size = New System.Drawing.Size(219, 19)
        Me.lblF030TIT.TabIndex = 7
        Me.lblF030TIT.Text = "測定対象者の新規登録"
        '
        'btnF030091
        '
        Me.btnF030091.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF030091.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF030091.ForeColor = System.Drawing.Color.White
        Me.btnF030091.Location = New System.Drawing.Point(618, 386)
        Me.btnF030091.Name = "btnF030091"
        Me.btnF030091.Size = New System.Drawing.Size(80, 27)
        Me.btnF030091.TabIndex = 91
        Me.btnF030091.Text = "登　録"
        Me.btnF030091.UseVisualStyleBackColor = False
        '
        'gbxF030013
        '
        Me.gbxF030013.Controls.Add(Me.tpnF030013)
        Me.gbxF030013.Location = New System.Drawing.Point(24, 223)
        Me.gbxF030013.Name = "gbxF030013"
        Me.gbxF030013.Size = New System.Drawing.Size(674, 152)
        Me.gbxF030013.TabIndex = 105
        Me.gbxF030013.TabStop = False
        Me.gbxF030013.Text = "兄弟姉妹の身長・体重"
        '
        'tpnF030013
        '
        Me.tpnF030013.BackColor = System.Drawing.Color.White
        Me.tpnF030013.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF030013.ColumnCount = 5
        Me.tpnF030013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tpnF030013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tpnF030013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tpnF030013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tpnF030013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tpnF030013.Controls.Add(Me.cmdF030032, 1, 1)
        Me.tpnF030013.Controls.Add(Me.txtF030033, 1, 2)
        Me.tpnF030013.Controls.Add(Me.mtxF030031, 1, 0)
        Me.tpnF030013.Controls.Add(Me.Label14, 0, 0)
        Me.tpnF030013.Controls.Add(Me.Label15, 0, 1)
        Me.tpnF030013.Controls.Add(Me.Label16, 0, 2)
        Me.tpnF030013.Controls.Add(Me.Label17, 0, 3)
        Me.tpnF030013.Controls.Add(Me.txtF030034, 1, 3)
        Me.tpnF030013.Controls.Add(Me.mtxF030041, 2, 0)
        Me.tpnF030013.Controls.Add(Me.mtxF030051, 3, 0)
        Me.tpnF030013.Controls.Add(Me.mtxF030061, 4, 0)
        Me.tpnF030013.Controls.Add(Me.cmdF030042, 2, 1)
        Me.tpnF030013.Controls.Add(Me.cmdF030052, 3, 1)
        Me.tpnF030013.Controls.Add(Me.cmdF030062, 4, 1)
        Me.tpnF030013.Controls.Add(Me.txtF030043, 2, 2)
        Me.tpnF030013.Controls.Add(Me.txtF030053, 3, 2)
        Me.tpnF030013.Controls.Add(Me.txtF030063, 4, 2)
        Me.tpnF030013.Controls.Add(Me.txtF030044, 2, 3)
        Me.tpnF030013.Controls.Add(Me.txtF030054, 3, 3)
        Me.tpnF030013.Controls.Add(Me.txtF030064, 4, 3)
        Me.tpnF030013.Location = New System.Drawing.Point(14, 18)
        Me.tpnF030013.Name = "tpnF030013"
        Me.tpnF030013.RowCount = 4
        Me.tpnF030013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030013.Size = New System.Drawing.Size(652, 117)
        Me.tpnF030013.TabIndex = 1
        '
        'cmdF030032
        '
        Me.cmdF030032.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdF030032.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdF030032.FormattingEnabled = True
        Me.cmdF030032.Items.AddRange(New Object() {"女", "男"})
        Me.cmdF030032.Location = New System.Drawing.Point(134, 33)
        Me.cmdF030032.Name = "cmdF030032"
        Me.cmdF030032.Size = New System.Drawing.Size(45, 24)
        Me.cmdF030032.TabIndex = 22
        '
        'txtF030033
        '
        Me.txtF030033.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030033.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030033.Location = New System.Drawing.Point(134, 62)
        Me.txtF030033.MaxLength = 5
        Me.txtF030033.Name = "txtF030033"
        Me.txtF030033.Size = New System.Drawing.Size(48, 23)
        Me.txtF030033.TabIndex = 23
        Me.txtF030033.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mtxF030031
        '
        Me.mtxF030031.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030031.Location = New System.Drawing.Point(134, 4)
        Me.mtxF030031.Mask = "0000/90/90"
        Me.mtxF030031.Name = "mtxF030031"
        Me.mtxF030031.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030031.TabIndex = 21
        Me.mtxF030031.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(29, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "生年月日"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(45, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "性別"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(30, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 16)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "身長(cm)"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(33, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "体重(kg)"
        '
        'txtF030034
        '
        Me.txtF030034.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030034.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030034.Location = New System.Drawing.Point(134, 91)
        Me.txtF030034.MaxLength = 5
        Me.txtF030034.Name = "txtF030034"
        Me.txtF030034.Size = New System.Drawing.Size(48, 23)
        Me.txtF030034.TabIndex = 24
        Me.txtF030034.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mtxF030041
        '
        Me.mtxF030041.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030041.Location = New System.Drawing.Point(264, 4)
        Me.mtxF030041.Mask = "0000/90/90"
        Me.mtxF030041.Name = "mtxF030041"
        Me.mtxF030041.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030041.TabIndex = 31
        Me.mtxF030041.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mtxF030051
        '
        Me.mtxF030051.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030051.Location = New System.Drawing.Point(394, 4)
        Me.mtxF030051.Mask = "0000/90/90"
        Me.mtxF030051.Name = "mtxF030051"
        Me.mtxF030051.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030051.TabIndex = 41
        Me.mtxF030051.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mtxF030061
        '
        Me.mtxF030061.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030061.Location = New System.Drawing.Point(524, 4)
        Me.mtxF030061.Mask = "0000/90/90"
        Me.mtxF030061.Name = "mtxF030061"
        Me.mtxF030061.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030061.TabIndex = 51
        Me.mtxF030061.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdF030042
        '
        Me.cmdF030042.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdF030042.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdF030042.FormattingEnabled = True
        Me.cmdF030042.Items.AddRange(New Object() {"女", "男"})
        Me.cmdF030042.Location = New System.Drawing.Point(264, 33)
        Me.cmdF030042.Name = "cmdF030042"
        Me.cmdF030042.Size = New System.Drawing.Size(45, 24)
        Me.cmdF030042.TabIndex = 32
        '
        'cmdF030052
        '
        Me.cmdF030052.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdF030052.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdF030052.FormattingEnabled = True
        Me.cmdF030052.Items.AddRange(New Object() {"女", "男"})
        Me.cmdF030052.Location = New System.Drawing.Point(394, 33)
        Me.cmdF030052.Name = "cmdF030052"
        Me.cmdF030052.Size = New System.Drawing.Size(45, 24)
        Me.cmdF030052.TabIndex = 42
        '
        'cmdF030062
        '
        Me.cmdF030062.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdF030062.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdF030062.FormattingEnabled = True
        Me.cmdF030062.Items.AddRange(New Object() {"女", "男"})
        Me.cmdF030062.Location = New System.Drawing.Point(524, 33)
        Me.cmdF030062.Name = "cmdF030062"
        Me.cmdF030062.Size = New System.Drawing.Size(45, 24)
        Me.cmdF030062.TabIndex = 52
        '
        'txtF030043
        '
        Me.txtF030043.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030043.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030043.Location = New System.Drawing.Point(264, 62)
        Me.txtF030043.MaxLength = 5
        Me.txtF030043.Name = "txtF030043"
        Me.txtF030043.Size = New System.Drawing.Size(48, 23)
        Me.txtF030043.TabIndex = 33
        Me.txtF030043.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF030053
        '
        Me.txtF030053.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030053.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030053.Location = New System.Drawing.Point(394, 62)
        Me.txtF030053.MaxLength = 5
        Me.txtF030053.Name = "txtF030053"
        Me.txtF030053.Size = New System.Drawing.Size(48, 23)
        Me.txtF030053.TabIndex = 43
        Me.txtF030053.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF030063
        '
        Me.txtF030063.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030063.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030063.Location = New System.Drawing.Point(524, 62)
        Me.txtF030063.MaxLength = 5
        Me.txtF030063.Name = "txtF030063"
        Me.txtF030063.Size = New System.Drawing.Size(48, 23)
        Me.txtF030063.TabIndex = 53
        Me.txtF030063.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF030044
        '
        Me.txtF030044.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030044.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030044.Location = New System.Drawing.Point(264, 91)
        Me.txtF030044.MaxLength = 5
        Me.txtF030044.Name = "txtF030044"
        Me.txtF030044.Size = New System.Drawing.Size(48, 23)
        Me.txtF030044.TabIndex = 34
        Me.txtF030044.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF030054
        '
        Me.txtF030054.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030054.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030054.Location = New System.Drawing.Point(394, 91)
        Me.txtF030054.MaxLength = 5
        Me.txtF030054.Name = "txtF030054"
        Me.txtF030054.Size = New System.Drawing.Size(48, 23)
        Me.txtF030054.TabIndex = 44
        Me.txtF030054.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF030064
        '
        Me.txtF030064.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030064.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030064.Location = New System.Drawing.Point(524, 91)
        Me.txtF030064.MaxLength = 5
        Me.txtF030064.Name = "txtF030064"
        Me.txtF030064.Size = New System.Drawing.Size(48, 23)
        Me.txtF030064.TabIndex = 54
        Me.txtF030064.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tpnF030012)
        Me.GroupBox4.Controls.Add(Me.tpnF030011)
        Me.GroupBox4.Location = New System.Drawing.Point(24, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(674, 151)
        Me.GroupBox4.TabIndex = 104
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "本人の基本情報"
        '
        'tpnF030012
        '
        Me.tpnF030012.BackColor = System.Drawing.Color.White
        Me.tpnF030012.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF030012.ColumnCount = 2
        Me.tpnF030012.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpnF030012.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpnF030012.Controls.Add(Me.Label18, 0, 0)
        Me.tpnF030012.Controls.Add(Me.txtF030012, 1, 1)
        Me.tpnF030012.Controls.Add(Me.Label19, 0, 1)
        Me.tpnF030012.Controls.Add(Me.mtxF030011, 1, 0)
        Me.tpnF030012.Controls.Add(Me.Label20, 0, 2)
        Me.tpnF030012.Controls.Add(Me.Label21, 0, 3)
        Me.tpnF030012.Controls.Add(Me.mtxF030013, 1, 2)
        Me.tpnF030012.Controls.Add(Me.txtF030014, 1, 3)
        Me.tpnF030012.Location = New System.Drawing.Point(387, 18)
        Me.tpnF030012.Name = "tpnF030012"
        Me.tpnF030012.RowCount = 4
        Me.tpnF030012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030012.Size = New System.Drawing.Size(281, 118)
        Me.tpnF030012.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 16)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "父の生年月日"
        '
        'txtF030012
        '
        Me.txtF030012.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030012.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030012.Location = New System.Drawing.Point(144, 33)
        Me.txtF030012.MaxLength = 5
        Me.txtF030012.Name = "txtF030012"
        Me.txtF030012.Size = New System.Drawing.Size(48, 23)
        Me.txtF030012.TabIndex = 12
        Me.txtF030012.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(21, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 16)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "父の身長(cm)"
        '
        'mtxF030011
        '
        Me.mtxF030011.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030011.Location = New System.Drawing.Point(144, 4)
        Me.mtxF030011.Mask = "0000/90/90"
        Me.mtxF030011.Name = "mtxF030011"
        Me.mtxF030011.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030011.TabIndex = 11
        Me.mtxF030011.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 16)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "母の生年月日"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(21, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "母の身長(cm)"
        '
        'mtxF030013
        '
        Me.mtxF030013.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030013.Location = New System.Drawing.Point(144, 62)
        Me.mtxF030013.Mask = "0000/90/90"
        Me.mtxF030013.Name = "mtxF030013"
        Me.mtxF030013.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030013.TabIndex = 13
        Me.mtxF030013.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtF030014
        '
        Me.txtF030014.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030014.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030014.Location = New System.Drawing.Point(144, 91)
        Me.txtF030014.MaxLength = 5
        Me.txtF030014.Name = "txtF030014"
        Me.txtF030014.Size = New System.Drawing.Size(48, 23)
        Me.txtF030014.TabIndex = 14
        Me.txtF030014.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpnF030011
        '
        Me.tpnF030011.BackColor = System.Drawing.Color.White
        Me.tpnF030011.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF030011.ColumnCount = 2
        Me.tpnF030011.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.62874!))
        Me.tpnF030011.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.37126!))
        Me.tpnF030011.Controls.Add(Me.mtxF030002, 1, 1)
        Me.tpnF030011.Controls.Add(Me.Label10, 0, 0)
        Me.tpnF030011.Controls.Add(Me.Label11, 0, 1)
        Me.tpnF030011.Controls.Add(Me.Label12, 0, 2)
        Me.tpnF030011.Controls.Add(Me.Label13, 0, 3)
        Me.tpnF030011.Controls.Add(Me.cmbF030003, 1, 2)
        Me.tpnF030011.Controls.Add(Me.txtF030001, 1, 0)
        Me.tpnF030011.Controls.Add(Me.mtxF030004, 1, 3)
        Me.tpnF030011.Location = New System.Drawing.Point(14, 18)
        Me.tpnF030011.Name = "tpnF030011"
        Me.tpnF030011.RowCount = 4
        Me.tpnF030011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF030011.Size = New System.Drawing.Size(365, 118)
        Me.tpnF030011.TabIndex = 0
        '
        'mtxF030002
        '
        Me.mtxF030002.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.mtxF030002.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030002.Location = New System.Drawing.Point(133, 33)
        Me.mtxF030002.Mask = "0000/90/90"
        Me.mtxF030002.Name = "mtxF030002"
        Me.mtxF030002.Size = New System.Drawing.Size(89, 23)
        Me.mtxF030002.TabIndex = 2
        Me.mtxF030002.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(45, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "氏名"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(29, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "生年月日"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(45, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "性別"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "初経年月"
        '
        'cmbF030003
        '
        Me.cmbF030003.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbF030003.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbF030003.FormattingEnabled = True
        Me.cmbF030003.Items.AddRange(New Object() {"女", "男"})
        Me.cmbF030003.Location = New System.Drawing.Point(133, 62)
        Me.cmbF030003.Name = "cmbF030003"
        Me.cmbF030003.Size = New System.Drawing.Size(45, 24)
        Me.cmbF030003.TabIndex = 3
        '
        'txtF030001
        '
        Me.txtF030001.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtF030001.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF030001.Location = New System.Drawing.Point(133, 4)
        Me.txtF030001.MaxLength = 40
        Me.txtF030001.Name = "txtF030001"
        Me.txtF030001.Size = New System.Drawing.Size(228, 23)
        Me.txtF030001.TabIndex = 1
        '
        'mtxF030004
        '
        Me.mtxF030004.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.mtxF030004.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF030004.Location = New System.Drawing.Point(133, 91)
        Me.mtxF030004.Mask = "0000年90月頃"
        Me.mtxF030004.Name = "mtxF030004"
        Me.mtxF030004.Size = New System.Drawing.Size(105, 23)
        Me.mtxF030004.TabIndex = 4
        Me.mtxF030004.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'btnF030099
        '
        Me.btnF030099.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.btnF030099.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF030099.ForeColor = System.Drawing.Color.White
        Me.btnF030099.Location = New System.Drawing.Point(520, 386)
        Me.btnF030099.Name = "btnF030099"
        Me.btnF030099.Size = New System.Drawing.Size(80, 27)
        Me.btnF030099.TabIndex = 92
        Me.btnF030099.Text = "取　消"
        Me.btnF030099.UseVisualStyleBackColor = False
        '
        'lblKEYDT
        '
        Me.lblKEYDT.AutoSize = True
        Me.lblKEYDT.Location = New System.Drawing.Point(36, 395)
        Me.lblKEYDT.Name = "lblKEYDT"
        Me.lblKEYDT.Size = New System.Drawing.Size(38, 12)
        Me.lblKEYDT.TabIndex = 106
        Me.lblKEYDT.Text = "Label2"
        '
        'lblF030101
        '
        Me.lblF030101.AutoSize = True
        Me.lblF030101.Location = New System.Drawing.Point(200, 395)
        Me.lblF030101.Name = "lblF030101"
        Me.lblF030101.Size = New System.Drawing.Size(38, 12)
        Me.lblF030101.TabIndex = 107
        Me.lblF030101.Text = "Label2"
        '
        'lblF030102
        '
        Me.lblF030102.AutoSize = True
        Me.lblF030102.Location = New System.Drawing.Point(251, 395)
        Me.lblF030102.Name = "lblF030102"
        Me.lblF030102.Size = New System.Drawing.Size(38, 12)
        Me.lblF030102.TabIndex = 107
        Me.lblF030102.Text = "Label2"
        '
        'lblDBG
        '
        Me.lblDBG.BackColor = System.Drawing.Color.Transparent
        Me.lblDBG.Location = New System.Drawing.Point(25, 381)
        Me.lblDBG.Name = "lblDBG"
        Me.lblDBG.Size = New System.Drawing.Size(429, 39)
        Me.lblDBG.TabIndex = 108
        '
        'VALRIRO030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(722, 428)
        Me.Controls.Add(Me.lblDBG)
        Me.Controls.Add(Me.lblF030102)
        Me.Controls.Add(Me.lblF030101)
        Me.Controls.Add(Me.lblKEYDT)
        Me.Controls.Add(Me.gbxF030013)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnF030099)
        Me.Controls.Add(Me.btnF030091)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "VALRIRO030"
        Me.Text = "VALRIRO030"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbxF030013.ResumeLayout(False)
        Me.tpnF030013.ResumeLayout(False)
        Me.tpnF030013.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.tpnF030012.ResumeLayout(False)
        Me.tpnF030012.PerformLayout()
        Me.tpnF030011.ResumeLayout(False)
        Me.tpnF030011.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnF030091 As System.Windows.Forms.Button
    Friend WithEvents lblF030TIT As System.Windows.Forms.Label
    Friend WithEvents gbxF030013 As System.Windows.Forms.GroupBox
    Friend WithEvents tpnF030013 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdF030032 As System.Windows.Forms.ComboBox
    Friend WithEvents txtF030033 As System.Windows.Forms.TextBox
    Friend WithEvents mtxF030031 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtF030034 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents tpnF030012 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtF030012 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents mtxF030011 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents mtxF030013 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtF030014 As System.Windows.Forms.TextBox
    Friend WithEvents tpnF030011 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mtxF030002 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbF030003 As System.Windows.Forms.ComboBox
    Friend WithEvents txtF030001 As System.Windows.Forms.TextBox
    Friend WithEvents mtxF030004 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnF030099 As System.Windows.Forms.Button
    Friend WithEvents mtxF030041 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtxF030051 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtxF030061 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdF030042 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdF030052 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdF030062 As System.Windows.Forms.ComboBox
    Friend WithEvents txtF030043 As System.Windows.Forms.TextBox
    Friend WithEvents txtF030053 As System.Windows.Forms.TextBox
    Friend WithEvents txtF030063 As System.Windows.Forms.TextBox
    Friend WithEvents txtF030044 As System.Windows.Forms.TextBox
    Friend WithEvents txtF030054 As System.Windows.Forms.TextBox
    Friend WithEvents txtF030064 As System.Windows.Forms.TextBox
    Friend WithEvents lblKEYDT As System.Windows.Forms.Label
    Friend WithEvents lblF030101 As System.Windows.Forms.Label
    Friend WithEvents lblF030102 As System.Windows.Forms.Label
    Friend WithEvents lblDBG As System.Windows.Forms.Label
End Class
