Partial Class VALRIRO020
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnF020099 = New System.Windows.Forms.Button()
        Me.lblIPNAM = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtF020002 = New System.Windows.Forms.TextBox()
        Me.txtF020003 = New System.Windows.Forms.TextBox()
        Me.tpnF020001 = New System.Windows.Forms.TableLayoutPanel()
        Me.mtxF020001 = New System.Windows.Forms.MaskedTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblF020005 = New System.Windows.Forms.Label()
        Me.lblF020004 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtF020009 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblF020076 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblF020075 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblF020074 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblF020073 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblF020072 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblF020071 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlDBG01 = New System.Windows.Forms.Panel()
        Me.lblKEYDT = New System.Windows.Forms.Label()
        Me.lblF020005_D = New System.Windows.Forms.Label()
        Me.lblF020006_D = New System.Windows.Forms.Label()
        Me.lblF020007_D = New System.Windows.Forms.Label()
        Me.lblF020008_D = New System.Windows.Forms.Label()
        Me.pnlDBG02 = New System.Windows.Forms.Panel()
        Me.lblKINID = New System.Windows.Forms.Label()
        Me.lblKINID1 = New System.Windows.Forms.Label()
        Me.lblKINID2 = New System.Windows.Forms.Label()
        Me.btnF020081 = New System.Windows.Forms.Button()
        Me.btnF020084 = New System.Windows.Forms.Button()
        Me.btnF020083 = New System.Windows.Forms.Button()
        Me.btnF020082 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdF020020 = New System.Windows.Forms.DataGridView()
        Me.F020021_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F020021_9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tpnF020012 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblF020D11 = New System.Windows.Forms.Label()
        Me.lblF020D12 = New System.Windows.Forms.Label()
        Me.lblF020D13 = New System.Windows.Forms.Label()
        Me.lblF020D14 = New System.Windows.Forms.Label()
        Me.tpnF020011 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblF020D01 = New System.Windows.Forms.Label()
        Me.lblF020D02 = New System.Windows.Forms.Label()
        Me.lblF020D03 = New System.Windows.Forms.Label()
        Me.lblF020D04 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.tpnF020013 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblF020D31 = New System.Windows.Forms.Label()
        Me.lblF020D32 = New System.Windows.Forms.Label()
        Me.lblF020D33 = New System.Windows.Forms.Label()
        Me.lblF020D34 = New System.Windows.Forms.Label()
        Me.lblF020D41 = New System.Windows.Forms.Label()
        Me.lblF020D51 = New System.Windows.Forms.Label()
        Me.lblF020D61 = New System.Windows.Forms.Label()
        Me.lblF020D42 = New System.Windows.Forms.Label()
        Me.lblF020D52 = New System.Windows.Forms.Label()
        Me.lblF020D62 = New System.Windows.Forms.Label()
        Me.lblF020D43 = New System.Windows.Forms.Label()
        Me.lblF020D53 = New System.Windows.Forms.Label()
        Me.lblF020D63 = New System.Windows.Forms.Label()
        Me.lblF020D44 = New System.Windows.Forms.Label()
        Me.lblF020D54 = New System.Windows.Forms.Label()
        Me.lblF020D64 = New System.Windows.Forms.Label()
        Me.btnF020095 = New System.Windows.Forms.Button()
        Me.lblF020000 = New System.Windows.Forms.Label()
        Me.btnF020096 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblF020000_NB = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblF020000_MM = New System.Windows.Forms.Label()
        Me.lblF020000_YY = New System.Windows.Forms.Label()
        Me.btnF020097 = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.pnlSPLASH = New System.Windows.Forms.Panel()
        Me.btnF020100 = New System.Windows.Forms.Button()
        Me.btnF020102 = New System.Windows.Forms.Button()
        Me.btnF020101 = New System.Windows.Forms.Button()
        Me.btnF020092 = New System.Windows.Forms.Button()
        Me.btnF020091 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.tpnF020001.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlDBG01.SuspendLayout()
        Me.pnlDBG02.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdF020020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.tpnF020012.SuspendLayout()
        Me.tpnF020011.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tpnF020013.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnF020099)
        Me.Panel1.Controls.Add(Me.lblIPNAM)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1360, 34)
        Me.Panel1.TabIndex = 10
        '
        'btnF020099
        '
        Me.btnF020099.BackColor = System.Drawing.Color.Transparent
        Me.btnF020099.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnF020099.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020099.ForeColor = System.Drawing.Color.White
        Me.btnF020099.Location = New System.Drawing.Point(1307, 3)
        Me.btnF020099.Name = "btnF020099"
        Me.btnF020099.Size = New System.Drawing.Size(36, 28)
        Me.btnF020099.TabIndex = 16
        Me.btnF020099.TabStop = False
        Me.btnF020099.Text = "×"
        Me.btnF020099.UseVisualStyleBackColor = False
        '
        'lblIPNAM
        '
        Me.lblIPNAM.AutoSize = True
        Me.lblIPNAM.BackColor = System.Drawing.Color.Transparent
        Me.lblIPNAM.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIPNAM.ForeColor = System.Drawing.Color.White
        Me.lblIPNAM.Location = New System.Drawing.Point(973, 9)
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
        Me.Label1.Location = New System.Drawing.Point(875, 9)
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
        Me.Label4.Size = New System.Drawing.Size(235, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "基本情報及び測定値登録・確認"
        '
        'txtF020002
        '
        Me.txtF020002.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtF020002.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF020002.Location = New System.Drawing.Point(4, 2)
        Me.txtF020002.Name = "txtF020002"
        Me.txtF020002.Size = New System.Drawing.Size(57, 23)
        Me.txtF020002.TabIndex = 2
        Me.txtF020002.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtF020003
        '
        Me.txtF020003.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtF020003.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF020003.Location = New System.Drawing.Point(5, 2)
        Me.txtF020003.Name = "txtF020003"
        Me.txtF020003.Size = New System.Drawing.Size(57, 23)
        Me.txtF020003.TabIndex = 3
        Me.txtF020003.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tpnF020001
        '
        Me.tpnF020001.BackColor = System.Drawing.Color.White
        Me.tpnF020001.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF020001.ColumnCount = 6
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.21854!))
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.56291!))
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.39735!))
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.23841!))
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.54305!))
        Me.tpnF020001.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.87417!))
        Me.tpnF020001.Controls.Add(Me.mtxF020001, 0, 1)
        Me.tpnF020001.Controls.Add(Me.Panel3, 1, 1)
        Me.tpnF020001.Controls.Add(Me.Label3, 1, 0)
        Me.tpnF020001.Controls.Add(Me.Label6, 2, 0)
        Me.tpnF020001.Controls.Add(Me.Label5, 0, 0)
        Me.tpnF020001.Controls.Add(Me.Panel4, 2, 1)
        Me.tpnF020001.Controls.Add(Me.lblF020005, 5, 1)
        Me.tpnF020001.Controls.Add(Me.lblF020004, 4, 1)
        Me.tpnF020001.Controls.Add(Me.Label31, 3, 0)
        Me.tpnF020001.Controls.Add(Me.Panel11, 3, 1)
        Me.tpnF020001.Controls.Add(Me.Label7, 4, 0)
        Me.tpnF020001.Controls.Add(Me.Label8, 5, 0)
        Me.tpnF020001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tpnF020001.Location = New System.Drawing.Point(12, 40)
        Me.tpnF020001.Name = "tpnF020001"
        Me.tpnF020001.RowCount = 2
        Me.tpnF020001.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tpnF020001.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.tpnF020001.Size = New System.Drawing.Size(605, 60)
        Me.tpnF020001.TabIndex = 15
        '
        'mtxF020001
        '
        Me.mtxF020001.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mtxF020001.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mtxF020001.Location = New System.Drawing.Point(8, 32)
        Me.mtxF020001.Mask = "0000/90/90"
        Me.mtxF020001.Name = "mtxF020001"
        Me.mtxF020001.Size = New System.Drawing.Size(89, 23)
        Me.mtxF020001.TabIndex = 0
        Me.mtxF020001.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtF020002)
        Me.Panel3.Location = New System.Drawing.Point(108, 31)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(87, 25)
        Me.Panel3.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(69, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "cm"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(131, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "身長"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(225, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "体重"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "測定年月日"
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.txtF020003)
        Me.Panel4.Location = New System.Drawing.Point(202, 31)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(86, 25)
        Me.Panel4.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(69, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "kg"
        '
        'lblF020005
        '
        Me.lblF020005.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020005.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020005.Location = New System.Drawing.Point(507, 28)
        Me.lblF020005.Name = "lblF020005"
        Me.lblF020005.Size = New System.Drawing.Size(80, 31)
        Me.lblF020005.TabIndex = 16
        Me.lblF020005.Text = "999.9"
        Me.lblF020005.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020004
        '
        Me.lblF020004.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020004.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020004.Location = New System.Drawing.Point(393, 34)
        Me.lblF020004.Name = "lblF020004"
        Me.lblF020004.Size = New System.Drawing.Size(80, 19)
        Me.lblF020004.TabIndex = 16
        Me.lblF020004.Text = "999.9"
        Me.lblF020004.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(298, 11)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "体脂肪率"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label27)
        Me.Panel11.Controls.Add(Me.txtF020009)
        Me.Panel11.Location = New System.Drawing.Point(295, 31)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(79, 25)
        Me.Panel11.TabIndex = 20
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(67, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 12)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "%"
        '
        'txtF020009
        '
        Me.txtF020009.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtF020009.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtF020009.Location = New System.Drawing.Point(1, 2)
        Me.txtF020009.Name = "txtF020009"
        Me.txtF020009.Size = New System.Drawing.Size(57, 23)
        Me.txtF020009.TabIndex = 4
        Me.txtF020009.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(381, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "年間成長速度"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(498, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "偏差値(身長)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Panel10)
        Me.GroupBox1.Controls.Add(Me.Panel9)
        Me.GroupBox1.Controls.Add(Me.Panel8)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Location = New System.Drawing.Point(684, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(658, 297)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "最終測定値のスコア"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(352, 206)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(280, 85)
        Me.PictureBox3.TabIndex = 118
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(352, 113)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(280, 85)
        Me.PictureBox2.TabIndex = 118
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(352, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(280, 85)
        Me.PictureBox1.TabIndex = 117
        Me.PictureBox1.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Label38)
        Me.Panel10.Controls.Add(Me.lblF020076)
        Me.Panel10.Location = New System.Drawing.Point(14, 250)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(310, 38)
        Me.Panel10.TabIndex = 17
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(8, 10)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(145, 21)
        Me.Label38.TabIndex = 16
        Me.Label38.Text = "体重偏差値:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblF020076
        '
        Me.lblF020076.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020076.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020076.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020076.Location = New System.Drawing.Point(130, 13)
        Me.lblF020076.Name = "lblF020076"
        Me.lblF020076.Size = New System.Drawing.Size(80, 16)
        Me.lblF020076.TabIndex = 16
        Me.lblF020076.Text = "99.9"
        Me.lblF020076.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Label36)
        Me.Panel9.Controls.Add(Me.lblF020075)
        Me.Panel9.Location = New System.Drawing.Point(14, 203)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(310, 38)
        Me.Panel9.TabIndex = 17
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(8, 10)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(145, 21)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "体重ＳＤスコア:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblF020075
        '
        Me.lblF020075.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020075.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020075.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020075.Location = New System.Drawing.Point(130, 13)
        Me.lblF020075.Name = "lblF020075"
        Me.lblF020075.Size = New System.Drawing.Size(80, 16)
        Me.lblF020075.TabIndex = 16
        Me.lblF020075.Text = "9.99"
        Me.lblF020075.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label33)
        Me.Panel8.Controls.Add(Me.lblF020074)
        Me.Panel8.Location = New System.Drawing.Point(14, 157)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(310, 38)
        Me.Panel8.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(145, 21)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "身長偏差値:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblF020074
        '
        Me.lblF020074.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020074.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020074.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020074.Location = New System.Drawing.Point(130, 13)
        Me.lblF020074.Name = "lblF020074"
        Me.lblF020074.Size = New System.Drawing.Size(80, 16)
        Me.lblF020074.TabIndex = 16
        Me.lblF020074.Text = "99.9"
        Me.lblF020074.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label32)
        Me.Panel7.Controls.Add(Me.lblF020073)
        Me.Panel7.Location = New System.Drawing.Point(13, 111)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(310, 38)
        Me.Panel7.TabIndex = 17
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 10)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(145, 21)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = "身長ＳＤスコア:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblF020073
        '
        Me.lblF020073.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020073.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020073.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020073.Location = New System.Drawing.Point(130, 13)
        Me.lblF020073.Name = "lblF020073"
        Me.lblF020073.Size = New System.Drawing.Size(80, 16)
        Me.lblF020073.TabIndex = 16
        Me.lblF020073.Text = "9.99"
        Me.lblF020073.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.lblF020072)
        Me.Panel6.Location = New System.Drawing.Point(12, 65)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(310, 38)
        Me.Panel6.TabIndex = 17
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(145, 19)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "年間成長速度:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(217, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(86, 17)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "(cm/year)"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020072
        '
        Me.lblF020072.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020072.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020072.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020072.Location = New System.Drawing.Point(129, 13)
        Me.lblF020072.Name = "lblF020072"
        Me.lblF020072.Size = New System.Drawing.Size(80, 16)
        Me.lblF020072.TabIndex = 16
        Me.lblF020072.Text = "9.9"
        Me.lblF020072.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Label25)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.lblF020071)
        Me.Panel5.Controls.Add(Me.Label42)
        Me.Panel5.Location = New System.Drawing.Point(11, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(310, 38)
        Me.Panel5.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(145, 23)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "予測最終身長:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(219, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 17)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "cm"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020071
        '
        Me.lblF020071.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020071.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.lblF020071.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020071.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020071.Location = New System.Drawing.Point(130, 13)
        Me.lblF020071.Name = "lblF020071"
        Me.lblF020071.Size = New System.Drawing.Size(80, 16)
        Me.lblF020071.TabIndex = 16
        Me.lblF020071.Text = "999.9"
        Me.lblF020071.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(2, 2)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(306, 34)
        Me.Label42.TabIndex = 117
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Silver
        Me.Label37.Location = New System.Drawing.Point(15, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(310, 36)
        Me.Label37.TabIndex = 110
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Silver
        Me.Label47.Location = New System.Drawing.Point(16, 70)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(310, 36)
        Me.Label47.TabIndex = 111
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Silver
        Me.Label48.Location = New System.Drawing.Point(17, 114)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(310, 38)
        Me.Label48.TabIndex = 112
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Silver
        Me.Label49.Location = New System.Drawing.Point(18, 160)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(310, 38)
        Me.Label49.TabIndex = 113
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Silver
        Me.Label50.Location = New System.Drawing.Point(18, 206)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(310, 38)
        Me.Label50.TabIndex = 114
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Silver
        Me.Label51.Location = New System.Drawing.Point(18, 253)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(310, 38)
        Me.Label51.TabIndex = 115
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pnlDBG01)
        Me.GroupBox2.Controls.Add(Me.pnlDBG02)
        Me.GroupBox2.Controls.Add(Me.btnF020081)
        Me.GroupBox2.Controls.Add(Me.btnF020084)
        Me.GroupBox2.Controls.Add(Me.btnF020083)
        Me.GroupBox2.Controls.Add(Me.btnF020082)
        Me.GroupBox2.Location = New System.Drawing.Point(684, 407)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(658, 271)
        Me.GroupBox2.TabIndex = 102
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "最終測定値のスコア"
        '
        'pnlDBG01
        '
        Me.pnlDBG01.BackColor = System.Drawing.Color.Transparent
        Me.pnlDBG01.Controls.Add(Me.lblKEYDT)
        Me.pnlDBG01.Controls.Add(Me.lblF020005_D)
        Me.pnlDBG01.Controls.Add(Me.lblF020006_D)
        Me.pnlDBG01.Controls.Add(Me.lblF020007_D)
        Me.pnlDBG01.Controls.Add(Me.lblF020008_D)
        Me.pnlDBG01.Location = New System.Drawing.Point(16, 201)
        Me.pnlDBG01.Name = "pnlDBG01"
        Me.pnlDBG01.Size = New System.Drawing.Size(405, 23)
        Me.pnlDBG01.TabIndex = 112
        '
        'lblKEYDT
        '
        Me.lblKEYDT.AutoSize = True
        Me.lblKEYDT.ForeColor = System.Drawing.Color.Gray
        Me.lblKEYDT.Location = New System.Drawing.Point(23, 8)
        Me.lblKEYDT.Name = "lblKEYDT"
        Me.lblKEYDT.Size = New System.Drawing.Size(41, 12)
        Me.lblKEYDT.TabIndex = 109
        Me.lblKEYDT.Text = "Label2"
        '
        'lblF020005_D
        '
        Me.lblF020005_D.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020005_D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020005_D.ForeColor = System.Drawing.Color.Gray
        Me.lblF020005_D.Location = New System.Drawing.Point(118, 6)
        Me.lblF020005_D.Name = "lblF020005_D"
        Me.lblF020005_D.Size = New System.Drawing.Size(55, 13)
        Me.lblF020005_D.TabIndex = 16
        Me.lblF020005_D.Text = "999.9"
        Me.lblF020005_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020006_D
        '
        Me.lblF020006_D.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020006_D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020006_D.ForeColor = System.Drawing.Color.Gray
        Me.lblF020006_D.Location = New System.Drawing.Point(188, 6)
        Me.lblF020006_D.Name = "lblF020006_D"
        Me.lblF020006_D.Size = New System.Drawing.Size(57, 13)
        Me.lblF020006_D.TabIndex = 16
        Me.lblF020006_D.Text = "999.9"
        Me.lblF020006_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020007_D
        '
        Me.lblF020007_D.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020007_D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020007_D.ForeColor = System.Drawing.Color.Gray
        Me.lblF020007_D.Location = New System.Drawing.Point(259, 6)
        Me.lblF020007_D.Name = "lblF020007_D"
        Me.lblF020007_D.Size = New System.Drawing.Size(57, 13)
        Me.lblF020007_D.TabIndex = 16
        Me.lblF020007_D.Text = "999.9"
        Me.lblF020007_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020008_D
        '
        Me.lblF020008_D.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020008_D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020008_D.ForeColor = System.Drawing.Color.Gray
        Me.lblF020008_D.Location = New System.Drawing.Point(337, 5)
        Me.lblF020008_D.Name = "lblF020008_D"
        Me.lblF020008_D.Size = New System.Drawing.Size(49, 13)
        Me.lblF020008_D.TabIndex = 16
        Me.lblF020008_D.Text = "999.9"
        Me.lblF020008_D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlDBG02
        '
        Me.pnlDBG02.BackColor = System.Drawing.Color.Transparent
        Me.pnlDBG02.Controls.Add(Me.lblKINID)
        Me.pnlDBG02.Controls.Add(Me.lblKINID1)
        Me.pnlDBG02.Controls.Add(Me.lblKINID2)
        Me.pnlDBG02.Location = New System.Drawing.Point(16, 131)
        Me.pnlDBG02.Name = "pnlDBG02"
        Me.pnlDBG02.Size = New System.Drawing.Size(497, 60)
        Me.pnlDBG02.TabIndex = 805
        '
        'lblKINID
        '
        Me.lblKINID.AutoSize = True
        Me.lblKINID.ForeColor = System.Drawing.Color.Gray
        Me.lblKINID.Location = New System.Drawing.Point(15, 6)
        Me.lblKINID.Name = "lblKINID"
        Me.lblKINID.Size = New System.Drawing.Size(53, 12)
        Me.lblKINID.TabIndex = 109
        Me.lblKINID.Text = "lblKINID"
        '
        'lblKINID1
        '
        Me.lblKINID1.AutoSize = True
        Me.lblKINID1.ForeColor = System.Drawing.Color.Gray
        Me.lblKINID1.Location = New System.Drawing.Point(15, 23)
        Me.lblKINID1.Name = "lblKINID1"
        Me.lblKINID1.Size = New System.Drawing.Size(59, 12)
        Me.lblKINID1.TabIndex = 112
        Me.lblKINID1.Text = "lblKINID1"
        '
        'lblKINID2
        '
        Me.lblKINID2.AutoSize = True
        Me.lblKINID2.ForeColor = System.Drawing.Color.Gray
        Me.lblKINID2.Location = New System.Drawing.Point(15, 40)
        Me.lblKINID2.Name = "lblKINID2"
        Me.lblKINID2.Size = New System.Drawing.Size(59, 12)
        Me.lblKINID2.TabIndex = 113
        Me.lblKINID2.Text = "lblKINID2"
        '
        'btnF020081
        '
        Me.btnF020081.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF020081.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnF020081.BackgroundImage = My.Resources.Resources.btn81
        Me.btnF020081.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020081.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020081.ForeColor = System.Drawing.Color.Red
        Me.btnF020081.Location = New System.Drawing.Point(12, 18)
        Me.btnF020081.Name = "btnF020081"
        Me.btnF020081.Size = New System.Drawing.Size(152, 240)
        Me.btnF020081.TabIndex = 801
        Me.btnF020081.TabStop = False
        Me.btnF020081.UseVisualStyleBackColor = False
        '
        'btnF020084
        '
        Me.btnF020084.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF020084.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnF020084.BackgroundImage = My.Resources.Resources.btn84
        Me.btnF020084.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020084.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020084.ForeColor = System.Drawing.Color.Red
        Me.btnF020084.Location = New System.Drawing.Point(334, 18)
        Me.btnF020084.Name = "btnF020084"
        Me.btnF020084.Size = New System.Drawing.Size(152, 240)
        Me.btnF020084.TabIndex = 803
        Me.btnF020084.TabStop = False
        Me.btnF020084.UseVisualStyleBackColor = False
        '
        'btnF020083
        '
        Me.btnF020083.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF020083.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnF020083.BackgroundImage = My.Resources.Resources.btn83
        Me.btnF020083.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020083.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020083.ForeColor = System.Drawing.Color.Red
        Me.btnF020083.Location = New System.Drawing.Point(173, 18)
        Me.btnF020083.Name = "btnF020083"
        Me.btnF020083.Size = New System.Drawing.Size(152, 240)
        Me.btnF020083.TabIndex = 802
        Me.btnF020083.TabStop = False
        Me.btnF020083.UseVisualStyleBackColor = False
        '
        'btnF020082
        '
        Me.btnF020082.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF020082.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnF020082.BackgroundImage = My.Resources.Resources.btn82
        Me.btnF020082.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020082.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020082.ForeColor = System.Drawing.Color.Red
        Me.btnF020082.Location = New System.Drawing.Point(495, 18)
        Me.btnF020082.Name = "btnF020082"
        Me.btnF020082.Size = New System.Drawing.Size(152, 240)
        Me.btnF020082.TabIndex = 804
        Me.btnF020082.TabStop = False
        Me.btnF020082.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdF020020)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(636, 297)
        Me.GroupBox3.TabIndex = 102
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "前回までの登録値"
        '
        'grdF020020
        '
        Me.grdF020020.AllowUserToAddRows = False
        Me.grdF020020.AllowUserToDeleteRows = False
        Me.grdF020020.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdF020020.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.F020021_1, Me.F020021_2, Me.F020021_3, Me.F020021_10, Me.F020021_4, Me.F020021_5, Me.F020021_6, Me.F020021_7, Me.F020021_8, Me.F020021_9})
        Me.grdF020020.Location = New System.Drawing.Point(13, 18)
        Me.grdF020020.Name = "grdF020020"
        Me.grdF020020.RowHeadersVisible = False
        Me.grdF020020.RowTemplate.Height = 21
        Me.grdF020020.Size = New System.Drawing.Size(610, 271)
        Me.grdF020020.TabIndex = 12
        Me.grdF020020.TabStop = False
        '
        'F020021_1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_1.DefaultCellStyle = DataGridViewCellStyle1
        Me.F020021_1.HeaderText = "測定年月日"
        Me.F020021_1.Name = "F020021_1"
        Me.F020021_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_1.Width = 90
        '
        'F020021_2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_2.DefaultCellStyle = DataGridViewCellStyle2
        Me.F020021_2.HeaderText = "身長(cm)"
        Me.F020021_2.Name = "F020021_2"
        Me.F020021_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_2.Width = 94
        '
        'F020021_3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_3.DefaultCellStyle = DataGridViewCellStyle3
        Me.F020021_3.HeaderText = "体重(kg)"
        Me.F020021_3.Name = "F020021_3"
        Me.F020021_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_3.Width = 94
        '
        'F020021_10
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_10.DefaultCellStyle = DataGridViewCellStyle4
        Me.F020021_10.HeaderText = "体脂肪率(%)"
        Me.F020021_10.Name = "F020021_10"
        Me.F020021_10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_10.Width = 87
        '
        'F020021_4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_4.DefaultCellStyle = DataGridViewCellStyle5
        Me.F020021_4.HeaderText = "年間成長速度"
        Me.F020021_4.Name = "F020021_4"
        Me.F020021_4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_4.Width = 110
        '
        'F020021_5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.F020021_5.DefaultCellStyle = DataGridViewCellStyle6
        Me.F020021_5.HeaderText = "偏差値（身長）"
        Me.F020021_5.Name = "F020021_5"
        Me.F020021_5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.F020021_5.Width = 115
        '
        'F020021_6
        '
        Me.F020021_6.HeaderText = "偏差値（身長）更新用"
        Me.F020021_6.Name = "F020021_6"
        Me.F020021_6.Visible = False
        Me.F020021_6.Width = 120
        '
        'F020021_7
        '
        Me.F020021_7.HeaderText = "身長ＳＤスコア更新用"
        Me.F020021_7.Name = "F020021_7"
        Me.F020021_7.Visible = False
        '
        'F020021_8
        '
        Me.F020021_8.HeaderText = "体重偏差値更新用"
        Me.F020021_8.Name = "F020021_8"
        Me.F020021_8.Visible = False
        '
        'F020021_9
        '
        Me.F020021_9.HeaderText = "体重ＳＤスコア更新用"
        Me.F020021_9.Name = "F020021_9"
        Me.F020021_9.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.tpnF020012)
        Me.GroupBox4.Controls.Add(Me.tpnF020011)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 436)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(636, 119)
        Me.GroupBox4.TabIndex = 102
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "本人の基本情報"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(380, 1)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(82, 12)
        Me.Label35.TabIndex = 109
        Me.Label35.Text = "ご両親の情報"
        '
        'tpnF020012
        '
        Me.tpnF020012.BackColor = System.Drawing.Color.White
        Me.tpnF020012.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF020012.ColumnCount = 2
        Me.tpnF020012.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpnF020012.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tpnF020012.Controls.Add(Me.Label18, 0, 0)
        Me.tpnF020012.Controls.Add(Me.Label19, 0, 1)
        Me.tpnF020012.Controls.Add(Me.Label20, 0, 2)
        Me.tpnF020012.Controls.Add(Me.Label21, 0, 3)
        Me.tpnF020012.Controls.Add(Me.lblF020D11, 1, 0)
        Me.tpnF020012.Controls.Add(Me.lblF020D12, 1, 1)
        Me.tpnF020012.Controls.Add(Me.lblF020D13, 1, 2)
        Me.tpnF020012.Controls.Add(Me.lblF020D14, 1, 3)
        Me.tpnF020012.Location = New System.Drawing.Point(336, 16)
        Me.tpnF020012.Name = "tpnF020012"
        Me.tpnF020012.RowCount = 4
        Me.tpnF020012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020012.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020012.Size = New System.Drawing.Size(284, 94)
        Me.tpnF020012.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(29, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "父の生年月日"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(30, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "父の身長(cm)"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(29, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "母の生年月日"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(30, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "母の身長(cm)"
        '
        'lblF020D11
        '
        Me.lblF020D11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D11.Location = New System.Drawing.Point(174, 5)
        Me.lblF020D11.Name = "lblF020D11"
        Me.lblF020D11.Size = New System.Drawing.Size(77, 13)
        Me.lblF020D11.TabIndex = 16
        Me.lblF020D11.Text = "9999/99/99"
        '
        'lblF020D12
        '
        Me.lblF020D12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D12.Location = New System.Drawing.Point(190, 28)
        Me.lblF020D12.Name = "lblF020D12"
        Me.lblF020D12.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D12.TabIndex = 16
        Me.lblF020D12.Text = "999.9"
        Me.lblF020D12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D13
        '
        Me.lblF020D13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D13.Location = New System.Drawing.Point(174, 51)
        Me.lblF020D13.Name = "lblF020D13"
        Me.lblF020D13.Size = New System.Drawing.Size(77, 13)
        Me.lblF020D13.TabIndex = 16
        Me.lblF020D13.Text = "9999/99/99"
        '
        'lblF020D14
        '
        Me.lblF020D14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D14.Location = New System.Drawing.Point(190, 75)
        Me.lblF020D14.Name = "lblF020D14"
        Me.lblF020D14.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D14.TabIndex = 16
        Me.lblF020D14.Text = "999.9"
        Me.lblF020D14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpnF020011
        '
        Me.tpnF020011.BackColor = System.Drawing.Color.White
        Me.tpnF020011.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF020011.ColumnCount = 2
        Me.tpnF020011.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.17933!))
        Me.tpnF020011.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.82067!))
        Me.tpnF020011.Controls.Add(Me.Label10, 0, 0)
        Me.tpnF020011.Controls.Add(Me.Label11, 0, 1)
        Me.tpnF020011.Controls.Add(Me.Label12, 0, 2)
        Me.tpnF020011.Controls.Add(Me.Label13, 0, 3)
        Me.tpnF020011.Controls.Add(Me.lblF020D01, 1, 0)
        Me.tpnF020011.Controls.Add(Me.lblF020D02, 1, 1)
        Me.tpnF020011.Controls.Add(Me.lblF020D03, 1, 2)
        Me.tpnF020011.Controls.Add(Me.lblF020D04, 1, 3)
        Me.tpnF020011.Location = New System.Drawing.Point(13, 16)
        Me.tpnF020011.Name = "tpnF020011"
        Me.tpnF020011.RowCount = 4
        Me.tpnF020011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020011.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020011.Size = New System.Drawing.Size(303, 94)
        Me.tpnF020011.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "氏名"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "生年月日"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(28, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "性別"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "初経年月"
        '
        'lblF020D01
        '
        Me.lblF020D01.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblF020D01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D01.Location = New System.Drawing.Point(92, 5)
        Me.lblF020D01.Name = "lblF020D01"
        Me.lblF020D01.Size = New System.Drawing.Size(207, 13)
        Me.lblF020D01.TabIndex = 16
        Me.lblF020D01.Text = "ＸＸＸＸＸＸＸＸＸＸ"
        '
        'lblF020D02
        '
        Me.lblF020D02.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D02.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D02.Location = New System.Drawing.Point(156, 28)
        Me.lblF020D02.Name = "lblF020D02"
        Me.lblF020D02.Size = New System.Drawing.Size(79, 13)
        Me.lblF020D02.TabIndex = 16
        Me.lblF020D02.Text = "9999/99/99"
        '
        'lblF020D03
        '
        Me.lblF020D03.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D03.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D03.Location = New System.Drawing.Point(185, 51)
        Me.lblF020D03.Name = "lblF020D03"
        Me.lblF020D03.Size = New System.Drawing.Size(21, 13)
        Me.lblF020D03.TabIndex = 16
        Me.lblF020D03.Text = "女"
        '
        'lblF020D04
        '
        Me.lblF020D04.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D04.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D04.Location = New System.Drawing.Point(146, 75)
        Me.lblF020D04.Name = "lblF020D04"
        Me.lblF020D04.Size = New System.Drawing.Size(99, 13)
        Me.lblF020D04.TabIndex = 16
        Me.lblF020D04.Text = "9999年99月　頃"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.tpnF020013)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 561)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(636, 119)
        Me.GroupBox5.TabIndex = 103
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "兄弟姉妹の身長・体重"
        '
        'tpnF020013
        '
        Me.tpnF020013.BackColor = System.Drawing.Color.White
        Me.tpnF020013.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tpnF020013.ColumnCount = 5
        Me.tpnF020013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.tpnF020013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tpnF020013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tpnF020013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tpnF020013.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tpnF020013.Controls.Add(Me.Label14, 0, 0)
        Me.tpnF020013.Controls.Add(Me.Label15, 0, 1)
        Me.tpnF020013.Controls.Add(Me.Label16, 0, 2)
        Me.tpnF020013.Controls.Add(Me.Label17, 0, 3)
        Me.tpnF020013.Controls.Add(Me.lblF020D31, 1, 0)
        Me.tpnF020013.Controls.Add(Me.lblF020D32, 1, 1)
        Me.tpnF020013.Controls.Add(Me.lblF020D33, 1, 2)
        Me.tpnF020013.Controls.Add(Me.lblF020D34, 1, 3)
        Me.tpnF020013.Controls.Add(Me.lblF020D41, 2, 0)
        Me.tpnF020013.Controls.Add(Me.lblF020D51, 3, 0)
        Me.tpnF020013.Controls.Add(Me.lblF020D61, 4, 0)
        Me.tpnF020013.Controls.Add(Me.lblF020D42, 2, 1)
        Me.tpnF020013.Controls.Add(Me.lblF020D52, 3, 1)
        Me.tpnF020013.Controls.Add(Me.lblF020D62, 4, 1)
        Me.tpnF020013.Controls.Add(Me.lblF020D43, 2, 2)
        Me.tpnF020013.Controls.Add(Me.lblF020D53, 3, 2)
        Me.tpnF020013.Controls.Add(Me.lblF020D63, 4, 2)
        Me.tpnF020013.Controls.Add(Me.lblF020D44, 2, 3)
        Me.tpnF020013.Controls.Add(Me.lblF020D54, 3, 3)
        Me.tpnF020013.Controls.Add(Me.lblF020D64, 4, 3)
        Me.tpnF020013.Location = New System.Drawing.Point(13, 16)
        Me.tpnF020013.Name = "tpnF020013"
        Me.tpnF020013.RowCount = 4
        Me.tpnF020013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020013.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tpnF020013.Size = New System.Drawing.Size(607, 94)
        Me.tpnF020013.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "生年月日"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(20, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "性別"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "身長(cm)"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(10, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "体重(kg)"
        '
        'lblF020D31
        '
        Me.lblF020D31.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D31.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D31.Location = New System.Drawing.Point(101, 5)
        Me.lblF020D31.Name = "lblF020D31"
        Me.lblF020D31.Size = New System.Drawing.Size(78, 13)
        Me.lblF020D31.TabIndex = 16
        Me.lblF020D31.Text = "9999/99/99"
        '
        'lblF020D32
        '
        Me.lblF020D32.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D32.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D32.Location = New System.Drawing.Point(129, 28)
        Me.lblF020D32.Name = "lblF020D32"
        Me.lblF020D32.Size = New System.Drawing.Size(21, 13)
        Me.lblF020D32.TabIndex = 16
        Me.lblF020D32.Text = "男"
        '
        'lblF020D33
        '
        Me.lblF020D33.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D33.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D33.Location = New System.Drawing.Point(116, 51)
        Me.lblF020D33.Name = "lblF020D33"
        Me.lblF020D33.Size = New System.Drawing.Size(47, 13)
        Me.lblF020D33.TabIndex = 16
        Me.lblF020D33.Text = "999.9"
        Me.lblF020D33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D34
        '
        Me.lblF020D34.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D34.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D34.Location = New System.Drawing.Point(117, 75)
        Me.lblF020D34.Name = "lblF020D34"
        Me.lblF020D34.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D34.TabIndex = 16
        Me.lblF020D34.Text = "999.9"
        Me.lblF020D34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D41
        '
        Me.lblF020D41.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D41.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D41.Location = New System.Drawing.Point(234, 5)
        Me.lblF020D41.Name = "lblF020D41"
        Me.lblF020D41.Size = New System.Drawing.Size(78, 13)
        Me.lblF020D41.TabIndex = 16
        Me.lblF020D41.Text = "9999/99/99"
        '
        'lblF020D51
        '
        Me.lblF020D51.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D51.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D51.Location = New System.Drawing.Point(367, 5)
        Me.lblF020D51.Name = "lblF020D51"
        Me.lblF020D51.Size = New System.Drawing.Size(78, 13)
        Me.lblF020D51.TabIndex = 16
        Me.lblF020D51.Text = "9999/99/99"
        '
        'lblF020D61
        '
        Me.lblF020D61.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D61.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D61.Location = New System.Drawing.Point(500, 5)
        Me.lblF020D61.Name = "lblF020D61"
        Me.lblF020D61.Size = New System.Drawing.Size(78, 13)
        Me.lblF020D61.TabIndex = 16
        Me.lblF020D61.Text = "9999/99/99"
        '
        'lblF020D42
        '
        Me.lblF020D42.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D42.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D42.Location = New System.Drawing.Point(262, 28)
        Me.lblF020D42.Name = "lblF020D42"
        Me.lblF020D42.Size = New System.Drawing.Size(21, 13)
        Me.lblF020D42.TabIndex = 16
        Me.lblF020D42.Text = "男"
        '
        'lblF020D52
        '
        Me.lblF020D52.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D52.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D52.Location = New System.Drawing.Point(395, 28)
        Me.lblF020D52.Name = "lblF020D52"
        Me.lblF020D52.Size = New System.Drawing.Size(21, 13)
        Me.lblF020D52.TabIndex = 16
        Me.lblF020D52.Text = "男"
        '
        'lblF020D62
        '
        Me.lblF020D62.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D62.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D62.Location = New System.Drawing.Point(529, 28)
        Me.lblF020D62.Name = "lblF020D62"
        Me.lblF020D62.Size = New System.Drawing.Size(21, 13)
        Me.lblF020D62.TabIndex = 16
        Me.lblF020D62.Text = "男"
        '
        'lblF020D43
        '
        Me.lblF020D43.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D43.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D43.Location = New System.Drawing.Point(249, 51)
        Me.lblF020D43.Name = "lblF020D43"
        Me.lblF020D43.Size = New System.Drawing.Size(47, 13)
        Me.lblF020D43.TabIndex = 16
        Me.lblF020D43.Text = "999.9"
        Me.lblF020D43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D53
        '
        Me.lblF020D53.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D53.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D53.Location = New System.Drawing.Point(382, 51)
        Me.lblF020D53.Name = "lblF020D53"
        Me.lblF020D53.Size = New System.Drawing.Size(47, 13)
        Me.lblF020D53.TabIndex = 16
        Me.lblF020D53.Text = "999.9"
        Me.lblF020D53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D63
        '
        Me.lblF020D63.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D63.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D63.Location = New System.Drawing.Point(516, 51)
        Me.lblF020D63.Name = "lblF020D63"
        Me.lblF020D63.Size = New System.Drawing.Size(47, 13)
        Me.lblF020D63.TabIndex = 16
        Me.lblF020D63.Text = "999.9"
        Me.lblF020D63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D44
        '
        Me.lblF020D44.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D44.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D44.Location = New System.Drawing.Point(250, 75)
        Me.lblF020D44.Name = "lblF020D44"
        Me.lblF020D44.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D44.TabIndex = 16
        Me.lblF020D44.Text = "999.9"
        Me.lblF020D44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D54
        '
        Me.lblF020D54.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D54.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D54.Location = New System.Drawing.Point(383, 75)
        Me.lblF020D54.Name = "lblF020D54"
        Me.lblF020D54.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D54.TabIndex = 16
        Me.lblF020D54.Text = "999.9"
        Me.lblF020D54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020D64
        '
        Me.lblF020D64.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblF020D64.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020D64.Location = New System.Drawing.Point(517, 75)
        Me.lblF020D64.Name = "lblF020D64"
        Me.lblF020D64.Size = New System.Drawing.Size(45, 13)
        Me.lblF020D64.TabIndex = 16
        Me.lblF020D64.Text = "999.9"
        Me.lblF020D64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnF020095
        '
        Me.btnF020095.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnF020095.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020095.ForeColor = System.Drawing.Color.White
        Me.btnF020095.Location = New System.Drawing.Point(1161, 40)
        Me.btnF020095.Name = "btnF020095"
        Me.btnF020095.Size = New System.Drawing.Size(181, 29)
        Me.btnF020095.TabIndex = 104
        Me.btnF020095.TabStop = False
        Me.btnF020095.Text = "測定対象者の新規登録"
        Me.btnF020095.UseVisualStyleBackColor = False
        '
        'lblF020000
        '
        Me.lblF020000.BackColor = System.Drawing.Color.White
        Me.lblF020000.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020000.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020000.Location = New System.Drawing.Point(3, 4)
        Me.lblF020000.Name = "lblF020000"
        Me.lblF020000.Size = New System.Drawing.Size(227, 18)
        Me.lblF020000.TabIndex = 106
        Me.lblF020000.Text = "○○　○○○様"
        '
        'btnF020096
        '
        Me.btnF020096.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnF020096.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020096.ForeColor = System.Drawing.Color.White
        Me.btnF020096.Location = New System.Drawing.Point(972, 40)
        Me.btnF020096.Name = "btnF020096"
        Me.btnF020096.Size = New System.Drawing.Size(181, 29)
        Me.btnF020096.TabIndex = 107
        Me.btnF020096.TabStop = False
        Me.btnF020096.Text = "測定対象者の検索"
        Me.btnF020096.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.lblF020000_NB)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.lblF020000_MM)
        Me.Panel2.Controls.Add(Me.lblF020000_YY)
        Me.Panel2.Controls.Add(Me.lblF020000)
        Me.Panel2.Location = New System.Drawing.Point(862, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(475, 24)
        Me.Panel2.TabIndex = 108
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(271, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 15)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "歳"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(429, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 15)
        Me.Label26.TabIndex = 106
        Me.Label26.Text = "ヶ月)"
        '
        'lblF020000_NB
        '
        Me.lblF020000_NB.BackColor = System.Drawing.Color.White
        Me.lblF020000_NB.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020000_NB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020000_NB.Location = New System.Drawing.Point(393, 4)
        Me.lblF020000_NB.Name = "lblF020000_NB"
        Me.lblF020000_NB.Size = New System.Drawing.Size(38, 15)
        Me.lblF020000_NB.TabIndex = 106
        Me.lblF020000_NB.Text = "zz9"
        Me.lblF020000_NB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(358, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 15)
        Me.Label24.TabIndex = 106
        Me.Label24.Text = "(延"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(320, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 15)
        Me.Label23.TabIndex = 106
        Me.Label23.Text = "ヶ月"
        '
        'lblF020000_MM
        '
        Me.lblF020000_MM.BackColor = System.Drawing.Color.White
        Me.lblF020000_MM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020000_MM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020000_MM.Location = New System.Drawing.Point(290, 4)
        Me.lblF020000_MM.Name = "lblF020000_MM"
        Me.lblF020000_MM.Size = New System.Drawing.Size(33, 15)
        Me.lblF020000_MM.TabIndex = 106
        Me.lblF020000_MM.Text = "mm"
        Me.lblF020000_MM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF020000_YY
        '
        Me.lblF020000_YY.BackColor = System.Drawing.Color.White
        Me.lblF020000_YY.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblF020000_YY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblF020000_YY.Location = New System.Drawing.Point(225, 4)
        Me.lblF020000_YY.Name = "lblF020000_YY"
        Me.lblF020000_YY.Size = New System.Drawing.Size(50, 15)
        Me.lblF020000_YY.TabIndex = 106
        Me.lblF020000_YY.Text = "YY"
        Me.lblF020000_YY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnF020097
        '
        Me.btnF020097.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.btnF020097.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020097.ForeColor = System.Drawing.Color.White
        Me.btnF020097.Location = New System.Drawing.Point(12, 407)
        Me.btnF020097.Name = "btnF020097"
        Me.btnF020097.Size = New System.Drawing.Size(181, 25)
        Me.btnF020097.TabIndex = 104
        Me.btnF020097.TabStop = False
        Me.btnF020097.Text = "基本情報の変更"
        Me.btnF020097.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Silver
        Me.Label39.Location = New System.Drawing.Point(869, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(472, 25)
        Me.Label39.TabIndex = 110
        '
        'pnlSPLASH
        '
        Me.pnlSPLASH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlSPLASH.Location = New System.Drawing.Point(830, 42)
        Me.pnlSPLASH.Name = "pnlSPLASH"
        Me.pnlSPLASH.Size = New System.Drawing.Size(36, 27)
        Me.pnlSPLASH.TabIndex = 111
        '
        'btnF020100
        '
        Me.btnF020100.BackColor = System.Drawing.Color.Green
        Me.btnF020100.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020100.ForeColor = System.Drawing.Color.White
        Me.btnF020100.Location = New System.Drawing.Point(872, 40)
        Me.btnF020100.Name = "btnF020100"
        Me.btnF020100.Size = New System.Drawing.Size(90, 29)
        Me.btnF020100.TabIndex = 113
        Me.btnF020100.TabStop = False
        Me.btnF020100.Text = "グラフ印刷"
        Me.btnF020100.UseVisualStyleBackColor = False
        '
        'btnF020102
        '
        Me.btnF020102.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnF020102.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020102.ForeColor = System.Drawing.Color.White
        Me.btnF020102.Location = New System.Drawing.Point(466, 408)
        Me.btnF020102.Name = "btnF020102"
        Me.btnF020102.Size = New System.Drawing.Size(180, 25)
        Me.btnF020102.TabIndex = 112
        Me.btnF020102.TabStop = False
        Me.btnF020102.Text = "PC→Excelデータ取出し"
        Me.btnF020102.UseVisualStyleBackColor = False
        '
        'btnF020101
        '
        Me.btnF020101.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.btnF020101.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020101.ForeColor = System.Drawing.Color.White
        Me.btnF020101.Location = New System.Drawing.Point(282, 408)
        Me.btnF020101.Name = "btnF020101"
        Me.btnF020101.Size = New System.Drawing.Size(180, 25)
        Me.btnF020101.TabIndex = 113
        Me.btnF020101.TabStop = False
        Me.btnF020101.Text = "Excel→PCデータ取込み"
        Me.btnF020101.UseVisualStyleBackColor = False
        '
        'btnF020092
        '
        Me.btnF020092.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(143, Byte), Integer))
        Me.btnF020092.BackgroundImage = My.Resources.Resources.btndel
        Me.btnF020092.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020092.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020092.ForeColor = System.Drawing.Color.White
        Me.btnF020092.Location = New System.Drawing.Point(690, 40)
        Me.btnF020092.Name = "btnF020092"
        Me.btnF020092.Size = New System.Drawing.Size(36, 60)
        Me.btnF020092.TabIndex = 105
        Me.btnF020092.Text = "削除"
        Me.btnF020092.UseVisualStyleBackColor = False
        '
        'btnF020091
        '
        Me.btnF020091.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnF020091.BackgroundImage = My.Resources.Resources.btninp
        Me.btnF020091.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF020091.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnF020091.ForeColor = System.Drawing.Color.White
        Me.btnF020091.Location = New System.Drawing.Point(641, 41)
        Me.btnF020091.Name = "btnF020091"
        Me.btnF020091.Size = New System.Drawing.Size(46, 59)
        Me.btnF020091.TabIndex = 99
        Me.btnF020091.Text = "登録"
        Me.btnF020091.UseVisualStyleBackColor = False
        '
        'VALRIRO020
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1360, 730)
        Me.Controls.Add(Me.pnlSPLASH)
        Me.Controls.Add(Me.btnF020101)
        Me.Controls.Add(Me.btnF020102)
        Me.Controls.Add(Me.btnF020100)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnF020096)
        Me.Controls.Add(Me.btnF020092)
        Me.Controls.Add(Me.btnF020097)
        Me.Controls.Add(Me.btnF020095)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tpnF020001)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnF020091)
        Me.Controls.Add(Me.Label39)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(99, 82)
        Me.Name = "VALRIRO020"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "女性アスリートヘルスサポートシステム (入力処理/F020)"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpnF020001.ResumeLayout(False)
        Me.tpnF020001.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.pnlDBG01.ResumeLayout(False)
        Me.pnlDBG01.PerformLayout()
        Me.pnlDBG02.ResumeLayout(False)
        Me.pnlDBG02.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdF020020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.tpnF020012.ResumeLayout(False)
        Me.tpnF020012.PerformLayout()
        Me.tpnF020011.ResumeLayout(False)
        Me.tpnF020011.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.tpnF020013.ResumeLayout(False)
        Me.tpnF020013.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
