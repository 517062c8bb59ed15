Partial Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SymbolPair2 = New System.Windows.Forms.CheckedListBox()
        Me.KikanGBox = New System.Windows.Forms.GroupBox()
        Me.Kikan7 = New System.Windows.Forms.CheckBox()
        Me.Kikan6 = New System.Windows.Forms.CheckBox()
        Me.Kikan5 = New System.Windows.Forms.CheckBox()
        Me.Kikan4 = New System.Windows.Forms.CheckBox()
        Me.Kikan3 = New System.Windows.Forms.CheckBox()
        Me.Kikan2 = New System.Windows.Forms.CheckBox()
        Me.Kikan1 = New System.Windows.Forms.CheckBox()
        Me.ModelGBox = New System.Windows.Forms.GroupBox()
        Me.Model3 = New System.Windows.Forms.RadioButton()
        Me.Model2 = New System.Windows.Forms.RadioButton()
        Me.Model1 = New System.Windows.Forms.RadioButton()
        Me.CheckOptim1 = New System.Windows.Forms.CheckBox()
        Me.StartBtn = New System.Windows.Forms.Button()
        Me.MT4Folder = New System.Windows.Forms.TextBox()
        Me.MT4DataFolder = New System.Windows.Forms.TextBox()
        Me.MT4TesterFolder = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.CheckOptim2 = New System.Windows.Forms.CheckBox()
        Me.Endbtn = New System.Windows.Forms.Button()
        Me.ParaFilelist = New System.Windows.Forms.ListBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.cboEnd = New System.Windows.Forms.ComboBox()
        Me.lblMesRet = New System.Windows.Forms.Label()
        Me.EAList = New System.Windows.Forms.CheckedListBox()
        Me.TBDate = New System.Windows.Forms.TabControl()
        Me.TP1 = New System.Windows.Forms.TabPage()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.CloseDate1 = New System.Windows.Forms.DateTimePicker()
        Me.OpenDate1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckDate1 = New System.Windows.Forms.CheckBox()
        Me.TP2 = New System.Windows.Forms.TabPage()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.CloseDate2 = New System.Windows.Forms.DateTimePicker()
        Me.OpenDate2 = New System.Windows.Forms.DateTimePicker()
        Me.CheckDate2 = New System.Windows.Forms.CheckBox()
        Me.TP3 = New System.Windows.Forms.TabPage()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.CloseDate3 = New System.Windows.Forms.DateTimePicker()
        Me.OpenDate3 = New System.Windows.Forms.DateTimePicker()
        Me.CheckDate3 = New System.Windows.Forms.CheckBox()
        Me.TP4 = New System.Windows.Forms.TabPage()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.CloseDate4 = New System.Windows.Forms.DateTimePicker()
        Me.OpenDate4 = New System.Windows.Forms.DateTimePicker()
        Me.CheckDate4 = New System.Windows.Forms.CheckBox()
        Me.TP5 = New System.Windows.Forms.TabPage()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.CloseDate5 = New System.Windows.Forms.DateTimePicker()
        Me.OpenDate5 = New System.Windows.Forms.DateTimePicker()
        Me.CheckDate5 = New System.Windows.Forms.CheckBox()
        Me.DGTable = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolPair = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OptimGBox = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbo49 = New System.Windows.Forms.ComboBox()
        Me.cbo48 = New System.Windows.Forms.ComboBox()
        Me.cbo47 = New System.Windows.Forms.ComboBox()
        Me.cbo46 = New System.Windows.Forms.ComboBox()
        Me.cbo45 = New System.Windows.Forms.ComboBox()
        Me.cbo44 = New System.Windows.Forms.ComboBox()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.txt36 = New System.Windows.Forms.TextBox()
        Me.cbo43 = New System.Windows.Forms.ComboBox()
        Me.cbo42 = New System.Windows.Forms.ComboBox()
        Me.txt35 = New System.Windows.Forms.TextBox()
        Me.cbo41 = New System.Windows.Forms.ComboBox()
        Me.cbo40 = New System.Windows.Forms.ComboBox()
        Me.txt34 = New System.Windows.Forms.TextBox()
        Me.cbo39 = New System.Windows.Forms.ComboBox()
        Me.cbo38 = New System.Windows.Forms.ComboBox()
        Me.txt33 = New System.Windows.Forms.TextBox()
        Me.cbo37 = New System.Windows.Forms.ComboBox()
        Me.cbo36 = New System.Windows.Forms.ComboBox()
        Me.txt32 = New System.Windows.Forms.TextBox()
        Me.cbo35 = New System.Windows.Forms.ComboBox()
        Me.cbo34 = New System.Windows.Forms.ComboBox()
        Me.txt31 = New System.Windows.Forms.TextBox()
        Me.cbo33 = New System.Windows.Forms.ComboBox()
        Me.cbo32 = New System.Windows.Forms.ComboBox()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.txt37 = New System.Windows.Forms.TextBox()
        Me.lbl33 = New System.Windows.Forms.Label()
        Me.cbo31 = New System.Windows.Forms.ComboBox()
        Me.lbl30 = New System.Windows.Forms.Label()
        Me.CheckOptim3 = New System.Windows.Forms.CheckBox()
        Me.MT4Option = New System.Windows.Forms.TextBox()
        Me.OptionBtn = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl34 = New System.Windows.Forms.Label()
        Me.ReportFolder = New System.Windows.Forms.TextBox()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.KikanGBox.SuspendLayout()
        Me.ModelGBox.SuspendLayout()
        Me.TBDate.SuspendLayout()
        Me.TP1.SuspendLayout()
        Me.TP2.SuspendLayout()
        Me.TP3.SuspendLayout()
        Me.TP4.SuspendLayout()
        Me.TP5.SuspendLayout()
        CType(Me.DGTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SymbolPair, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptimGBox.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SymbolPair2
        '
        Me.SymbolPair2.CheckOnClick = True
        Me.SymbolPair2.FormattingEnabled = True
        Me.SymbolPair2.Location = New System.Drawing.Point(361, 54)
        Me.SymbolPair2.Name = "SymbolPair2"
        Me.SymbolPair2.Size = New System.Drawing.Size(146, 382)
        Me.SymbolPair2.TabIndex = 3
        Me.SymbolPair2.Visible = False
        '
        'KikanGBox
        '
        Me.KikanGBox.Controls.Add(Me.Kikan7)
        Me.KikanGBox.Controls.Add(Me.Kikan6)
        Me.KikanGBox.Controls.Add(Me.Kikan5)
        Me.KikanGBox.Controls.Add(Me.Kikan4)
        Me.KikanGBox.Controls.Add(Me.Kikan3)
        Me.KikanGBox.Controls.Add(Me.Kikan2)
        Me.KikanGBox.Controls.Add(Me.Kikan1)
        Me.KikanGBox.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KikanGBox.Location = New System.Drawing.Point(513, 34)
        Me.KikanGBox.Name = "KikanGBox"
        Me.KikanGBox.Size = New System.Drawing.Size(316, 75)
        Me.KikanGBox.TabIndex = 4
        Me.KikanGBox.TabStop = False
        Me.KikanGBox.Text = "時間"
        '
        'Kikan7
        '
        Me.Kikan7.AutoSize = True
        Me.Kikan7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan7.Location = New System.Drawing.Point(14, 49)
        Me.Kikan7.Name = "Kikan7"
        Me.Kikan7.Size = New System.Drawing.Size(50, 16)
        Me.Kikan7.TabIndex = 10
        Me.Kikan7.Text = "Daily"
        Me.Kikan7.UseVisualStyleBackColor = True
        '
        'Kikan6
        '
        Me.Kikan6.AutoSize = True
        Me.Kikan6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan6.Location = New System.Drawing.Point(268, 23)
        Me.Kikan6.Name = "Kikan6"
        Me.Kikan6.Size = New System.Drawing.Size(38, 16)
        Me.Kikan6.TabIndex = 9
        Me.Kikan6.Text = "H4"
        Me.Kikan6.UseVisualStyleBackColor = True
        '
        'Kikan5
        '
        Me.Kikan5.AutoSize = True
        Me.Kikan5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan5.Location = New System.Drawing.Point(218, 23)
        Me.Kikan5.Name = "Kikan5"
        Me.Kikan5.Size = New System.Drawing.Size(38, 16)
        Me.Kikan5.TabIndex = 8
        Me.Kikan5.Text = "H1"
        Me.Kikan5.UseVisualStyleBackColor = True
        '
        'Kikan4
        '
        Me.Kikan4.AutoSize = True
        Me.Kikan4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan4.Location = New System.Drawing.Point(167, 23)
        Me.Kikan4.Name = "Kikan4"
        Me.Kikan4.Size = New System.Drawing.Size(45, 16)
        Me.Kikan4.TabIndex = 7
        Me.Kikan4.Text = "M30"
        Me.Kikan4.UseVisualStyleBackColor = True
        '
        'Kikan3
        '
        Me.Kikan3.AutoSize = True
        Me.Kikan3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan3.Location = New System.Drawing.Point(116, 23)
        Me.Kikan3.Name = "Kikan3"
        Me.Kikan3.Size = New System.Drawing.Size(45, 16)
        Me.Kikan3.TabIndex = 6
        Me.Kikan3.Text = "M15"
        Me.Kikan3.UseVisualStyleBackColor = True
        '
        'Kikan2
        '
        Me.Kikan2.AutoSize = True
        Me.Kikan2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan2.Location = New System.Drawing.Point(65, 23)
        Me.Kikan2.Name = "Kikan2"
        Me.Kikan2.Size = New System.Drawing.Size(39, 16)
        Me.Kikan2.TabIndex = 5
        Me.Kikan2.Text = "M5"
        Me.Kikan2.UseVisualStyleBackColor = True
        '
        'Kikan1
        '
        Me.Kikan1.AutoSize = True
        Me.Kikan1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kikan1.Location = New System.Drawing.Point(14, 23)
        Me.Kikan1.Name = "Kikan1"
        Me.Kikan1.Size = New System.Drawing.Size(39, 16)
        Me.Kikan1.TabIndex = 4
        Me.Kikan1.Text = "M1"
        Me.Kikan1.UseVisualStyleBackColor = True
        '
        'ModelGBox
        '
        Me.ModelGBox.Controls.Add(Me.Model3)
        Me.ModelGBox.Controls.Add(Me.Model2)
        Me.ModelGBox.Controls.Add(Me.Model1)
        Me.ModelGBox.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ModelGBox.Location = New System.Drawing.Point(514, 115)
        Me.ModelGBox.Name = "ModelGBox"
        Me.ModelGBox.Size = New System.Drawing.Size(315, 52)
        Me.ModelGBox.TabIndex = 5
        Me.ModelGBox.TabStop = False
        Me.ModelGBox.Text = "モデル"
        '
        'Model3
        '
        Me.Model3.AutoSize = True
        Me.Model3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Model3.Location = New System.Drawing.Point(212, 24)
        Me.Model3.Name = "Model3"
        Me.Model3.Size = New System.Drawing.Size(72, 16)
        Me.Model3.TabIndex = 13
        Me.Model3.TabStop = True
        Me.Model3.Text = "OpenOnly"
        Me.Model3.UseVisualStyleBackColor = True
        '
        'Model2
        '
        Me.Model2.AutoSize = True
        Me.Model2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Model2.Location = New System.Drawing.Point(114, 24)
        Me.Model2.Name = "Model2"
        Me.Model2.Size = New System.Drawing.Size(86, 16)
        Me.Model2.TabIndex = 12
        Me.Model2.TabStop = True
        Me.Model2.Text = "ControlPoint"
        Me.Model2.UseVisualStyleBackColor = True
        '
        'Model1
        '
        Me.Model1.AutoSize = True
        Me.Model1.Checked = True
        Me.Model1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Model1.Location = New System.Drawing.Point(16, 24)
        Me.Model1.Name = "Model1"
        Me.Model1.Size = New System.Drawing.Size(74, 16)
        Me.Model1.TabIndex = 11
        Me.Model1.TabStop = True
        Me.Model1.Text = "EveryTick"
        Me.Model1.UseVisualStyleBackColor = True
        '
        'CheckOptim1
        '
        Me.CheckOptim1.AutoSize = True
        Me.CheckOptim1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckOptim1.Location = New System.Drawing.Point(527, 280)
        Me.CheckOptim1.Name = "CheckOptim1"
        Me.CheckOptim1.Size = New System.Drawing.Size(68, 17)
        Me.CheckOptim1.TabIndex = 29
        Me.CheckOptim1.Text = "最適化"
        Me.CheckOptim1.UseVisualStyleBackColor = True
        '
        'StartBtn
        '
        Me.StartBtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StartBtn.Location = New System.Drawing.Point(678, 405)
        Me.StartBtn.Name = "StartBtn"
        Me.StartBtn.Size = New System.Drawing.Size(150, 31)
        Me.StartBtn.TabIndex = 32
        Me.StartBtn.Text = "実　　行"
        Me.StartBtn.UseVisualStyleBackColor = True
        '
        'MT4Folder
        '
        Me.MT4Folder.Location = New System.Drawing.Point(470, 314)
        Me.MT4Folder.Name = "MT4Folder"
        Me.MT4Folder.Size = New System.Drawing.Size(196, 19)
        Me.MT4Folder.TabIndex = 15
        Me.MT4Folder.Text = "C:\MT4"
        Me.MT4Folder.Visible = False
        '
        'MT4DataFolder
        '
        Me.MT4DataFolder.Location = New System.Drawing.Point(470, 314)
        Me.MT4DataFolder.Name = "MT4DataFolder"
        Me.MT4DataFolder.Size = New System.Drawing.Size(196, 19)
        Me.MT4DataFolder.TabIndex = 16
        Me.MT4DataFolder.Visible = False
        '
        'MT4TesterFolder
        '
        Me.MT4TesterFolder.Location = New System.Drawing.Point(470, 338)
        Me.MT4TesterFolder.Name = "MT4TesterFolder"
        Me.MT4TesterFolder.Size = New System.Drawing.Size(196, 19)
        Me.MT4TesterFolder.TabIndex = 17
        Me.MT4TesterFolder.Visible = False
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.DesktopDirectory
        Me.FolderBrowserDialog.ShowNewFolderButton = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1.Location = New System.Drawing.Point(10, 34)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(52, 13)
        Me.lbl1.TabIndex = 22
        Me.lbl1.Text = "EA一覧"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2.Location = New System.Drawing.Point(358, 34)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(61, 13)
        Me.lbl2.TabIndex = 23
        Me.lbl2.Text = "通貨ペア"
        '
        'CheckOptim2
        '
        Me.CheckOptim2.AutoSize = True
        Me.CheckOptim2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckOptim2.Location = New System.Drawing.Point(596, 280)
        Me.CheckOptim2.Name = "CheckOptim2"
        Me.CheckOptim2.Size = New System.Drawing.Size(118, 17)
        Me.CheckOptim2.TabIndex = 30
        Me.CheckOptim2.Text = "最適化繰り返し"
        Me.CheckOptim2.UseVisualStyleBackColor = True
        '
        'Endbtn
        '
        Me.Endbtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Endbtn.Location = New System.Drawing.Point(517, 405)
        Me.Endbtn.Name = "Endbtn"
        Me.Endbtn.Size = New System.Drawing.Size(150, 31)
        Me.Endbtn.TabIndex = 33
        Me.Endbtn.Text = "終　　了"
        Me.Endbtn.UseVisualStyleBackColor = True
        '
        'ParaFilelist
        '
        Me.ParaFilelist.FormattingEnabled = True
        Me.ParaFilelist.ItemHeight = 12
        Me.ParaFilelist.Location = New System.Drawing.Point(208, 12)
        Me.ParaFilelist.Name = "ParaFilelist"
        Me.ParaFilelist.Size = New System.Drawing.Size(99, 28)
        Me.ParaFilelist.Sorted = True
        Me.ParaFilelist.TabIndex = 26
        Me.ParaFilelist.Visible = False
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.Location = New System.Drawing.Point(561, 384)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(84, 12)
        Me.lbl10.TabIndex = 27
        Me.lbl10.Text = "テスト完了時："
        '
        'cboEnd
        '
        Me.cboEnd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEnd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEnd.FormattingEnabled = True
        Me.cboEnd.Items.AddRange(New Object() {"何もしない", "シャットダウン", "サスペンド", "休止", "MT4 BackTest Toolを終了"})
        Me.cboEnd.Location = New System.Drawing.Point(651, 381)
        Me.cboEnd.Name = "cboEnd"
        Me.cboEnd.Size = New System.Drawing.Size(178, 20)
        Me.cboEnd.TabIndex = 31
        '
        'lblMesRet
        '
        Me.lblMesRet.AutoSize = True
        Me.lblMesRet.Location = New System.Drawing.Point(123, 13)
        Me.lblMesRet.Name = "lblMesRet"
        Me.lblMesRet.Size = New System.Drawing.Size(11, 12)
        Me.lblMesRet.TabIndex = 29
        Me.lblMesRet.Text = "0"
        Me.lblMesRet.Visible = False
        '
        'EAList
        '
        Me.EAList.CheckOnClick = True
        Me.EAList.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EAList.FormattingEnabled = True
        Me.EAList.Location = New System.Drawing.Point(13, 54)
        Me.EAList.Name = "EAList"
        Me.EAList.Size = New System.Drawing.Size(342, 382)
        Me.EAList.Sorted = True
        Me.EAList.TabIndex = 1
        '
        'TBDate
        '
        Me.TBDate.Controls.Add(Me.TP1)
        Me.TBDate.Controls.Add(Me.TP2)
        Me.TBDate.Controls.Add(Me.TP3)
        Me.TBDate.Controls.Add(Me.TP4)
        Me.TBDate.Controls.Add(Me.TP5)
        Me.TBDate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TBDate.Location = New System.Drawing.Point(514, 173)
        Me.TBDate.Multiline = True
        Me.TBDate.Name = "TBDate"
        Me.TBDate.SelectedIndex = 0
        Me.TBDate.Size = New System.Drawing.Size(315, 101)
        Me.TBDate.TabIndex = 6
        '
        'TP1
        '
        Me.TP1.BackColor = System.Drawing.SystemColors.Control
        Me.TP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP1.Controls.Add(Me.lbl4)
        Me.TP1.Controls.Add(Me.lbl3)
        Me.TP1.Controls.Add(Me.CloseDate1)
        Me.TP1.Controls.Add(Me.OpenDate1)
        Me.TP1.Controls.Add(Me.CheckDate1)
        Me.TP1.Location = New System.Drawing.Point(4, 23)
        Me.TP1.Name = "TP1"
        Me.TP1.Padding = New System.Windows.Forms.Padding(3)
        Me.TP1.Size = New System.Drawing.Size(307, 74)
        Me.TP1.TabIndex = 0
        Me.TP1.Text = "＊"
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl4.Location = New System.Drawing.Point(57, 49)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(41, 12)
        Me.lbl4.TabIndex = 12
        Me.lbl4.Text = "終了日"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl3.Location = New System.Drawing.Point(57, 26)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(41, 12)
        Me.lbl3.TabIndex = 11
        Me.lbl3.Text = "開始日"
        '
        'CloseDate1
        '
        Me.CloseDate1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseDate1.Location = New System.Drawing.Point(143, 44)
        Me.CloseDate1.Name = "CloseDate1"
        Me.CloseDate1.Size = New System.Drawing.Size(136, 19)
        Me.CloseDate1.TabIndex = 16
        Me.CloseDate1.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'OpenDate1
        '
        Me.OpenDate1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OpenDate1.Location = New System.Drawing.Point(143, 21)
        Me.OpenDate1.Name = "OpenDate1"
        Me.OpenDate1.Size = New System.Drawing.Size(136, 19)
        Me.OpenDate1.TabIndex = 15
        Me.OpenDate1.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'CheckDate1
        '
        Me.CheckDate1.AutoSize = True
        Me.CheckDate1.Checked = True
        Me.CheckDate1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckDate1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckDate1.Location = New System.Drawing.Point(10, 2)
        Me.CheckDate1.Name = "CheckDate1"
        Me.CheckDate1.Size = New System.Drawing.Size(64, 17)
        Me.CheckDate1.TabIndex = 14
        Me.CheckDate1.Text = "期間１"
        Me.CheckDate1.UseVisualStyleBackColor = True
        '
        'TP2
        '
        Me.TP2.BackColor = System.Drawing.SystemColors.Control
        Me.TP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP2.Controls.Add(Me.lbl13)
        Me.TP2.Controls.Add(Me.lbl12)
        Me.TP2.Controls.Add(Me.CloseDate2)
        Me.TP2.Controls.Add(Me.OpenDate2)
        Me.TP2.Controls.Add(Me.CheckDate2)
        Me.TP2.Location = New System.Drawing.Point(4, 23)
        Me.TP2.Name = "TP2"
        Me.TP2.Padding = New System.Windows.Forms.Padding(3)
        Me.TP2.Size = New System.Drawing.Size(307, 74)
        Me.TP2.TabIndex = 1
        Me.TP2.Text = "-"
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl13.Location = New System.Drawing.Point(57, 49)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(41, 12)
        Me.lbl13.TabIndex = 17
        Me.lbl13.Text = "終了日"
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.Location = New System.Drawing.Point(57, 26)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(41, 12)
        Me.lbl12.TabIndex = 16
        Me.lbl12.Text = "開始日"
        '
        'CloseDate2
        '
        Me.CloseDate2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseDate2.Location = New System.Drawing.Point(143, 44)
        Me.CloseDate2.Name = "CloseDate2"
        Me.CloseDate2.Size = New System.Drawing.Size(136, 19)
        Me.CloseDate2.TabIndex = 19
        Me.CloseDate2.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'OpenDate2
        '
        Me.OpenDate2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OpenDate2.Location = New System.Drawing.Point(143, 21)
        Me.OpenDate2.Name = "OpenDate2"
        Me.OpenDate2.Size = New System.Drawing.Size(136, 19)
        Me.OpenDate2.TabIndex = 18
        Me.OpenDate2.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'CheckDate2
        '
        Me.CheckDate2.AutoSize = True
        Me.CheckDate2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckDate2.Location = New System.Drawing.Point(10, 2)
        Me.CheckDate2.Name = "CheckDate2"
        Me.CheckDate2.Size = New System.Drawing.Size(64, 17)
        Me.CheckDate2.TabIndex = 17
        Me.CheckDate2.Text = "期間２"
        Me.CheckDate2.UseVisualStyleBackColor = True
        '
        'TP3
        '
        Me.TP3.BackColor = System.Drawing.SystemColors.Control
        Me.TP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP3.Controls.Add(Me.lbl15)
        Me.TP3.Controls.Add(Me.lbl14)
        Me.TP3.Controls.Add(Me.CloseDate3)
        Me.TP3.Controls.Add(Me.OpenDate3)
        Me.TP3.Controls.Add(Me.CheckDate3)
        Me.TP3.Location = New System.Drawing.Point(4, 23)
        Me.TP3.Name = "TP3"
        Me.TP3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TP3.Size = New System.Drawing.Size(307, 74)
        Me.TP3.TabIndex = 2
        Me.TP3.Text = "-"
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.Location = New System.Drawing.Point(57, 49)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(41, 12)
        Me.lbl15.TabIndex = 17
        Me.lbl15.Text = "終了日"
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl14.Location = New System.Drawing.Point(57, 26)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(41, 12)
        Me.lbl14.TabIndex = 16
        Me.lbl14.Text = "開始日"
        '
        'CloseDate3
        '
        Me.CloseDate3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseDate3.Location = New System.Drawing.Point(143, 44)
        Me.CloseDate3.Name = "CloseDate3"
        Me.CloseDate3.Size = New System.Drawing.Size(136, 19)
        Me.CloseDate3.TabIndex = 22
        Me.CloseDate3.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'OpenDate3
        '
        Me.OpenDate3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OpenDate3.Location = New System.Drawing.Point(143, 21)
        Me.OpenDate3.Name = "OpenDate3"
        Me.OpenDate3.Size = New System.Drawing.Size(136, 19)
        Me.OpenDate3.TabIndex = 21
        Me.OpenDate3.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'CheckDate3
        '
        Me.CheckDate3.AutoSize = True
        Me.CheckDate3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckDate3.Location = New System.Drawing.Point(10, 2)
        Me.CheckDate3.Name = "CheckDate3"
        Me.CheckDate3.Size = New System.Drawing.Size(64, 17)
        Me.CheckDate3.TabIndex = 20
        Me.CheckDate3.Text = "期間３"
        Me.CheckDate3.UseVisualStyleBackColor = True
        '
        'TP4
        '
        Me.TP4.BackColor = System.Drawing.SystemColors.Control
        Me.TP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP4.Controls.Add(Me.lbl17)
        Me.TP4.Controls.Add(Me.lbl16)
        Me.TP4.Controls.Add(Me.CloseDate4)
        Me.TP4.Controls.Add(Me.OpenDate4)
        Me.TP4.Controls.Add(Me.CheckDate4)
        Me.TP4.Location = New System.Drawing.Point(4, 23)
        Me.TP4.Name = "TP4"
        Me.TP4.Size = New System.Drawing.Size(307, 74)
        Me.TP4.TabIndex = 3
        Me.TP4.Text = "-"
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl17.Location = New System.Drawing.Point(57, 49)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(41, 12)
        Me.lbl17.TabIndex = 17
        Me.lbl17.Text = "終了日"
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl16.Location = New System.Drawing.Point(57, 26)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(41, 12)
        Me.lbl16.TabIndex = 16
        Me.lbl16.Text = "開始日"
        '
        'CloseDate4
        '
        Me.CloseDate4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseDate4.Location = New System.Drawing.Point(143, 44)
        Me.CloseDate4.Name = "CloseDate4"
        Me.CloseDate4.Size = New System.Drawing.Size(136, 19)
        Me.CloseDate4.TabIndex = 25
        Me.CloseDate4.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'OpenDate4
        '
        Me.OpenDate4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OpenDate4.Location = New System.Drawing.Point(143, 21)
        Me.OpenDate4.Name = "OpenDate4"
        Me.OpenDate4.Size = New System.Drawing.Size(136, 19)
        Me.OpenDate4.TabIndex = 24
        Me.OpenDate4.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'CheckDate4
        '
        Me.CheckDate4.AutoSize = True
        Me.CheckDate4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckDate4.Location = New System.Drawing.Point(10, 2)
        Me.CheckDate4.Name = "CheckDate4"
        Me.CheckDate4.Size = New System.Drawing.Size(64, 17)
        Me.CheckDate4.TabIndex = 23
        Me.CheckDate4.Text = "期間４"
        Me.CheckDate4.UseVisualStyleBackColor = True
        '
        'TP5
        '
        Me.TP5.BackColor = System.Drawing.SystemColors.Control
        Me.TP5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TP5.Controls.Add(Me.lbl19)
        Me.TP5.Controls.Add(Me.lbl18)
        Me.TP5.Controls.Add(Me.CloseDate5)
        Me.TP5.Controls.Add(Me.OpenDate5)
        Me.TP5.Controls.Add(Me.CheckDate5)
        Me.TP5.Location = New System.Drawing.Point(4, 23)
        Me.TP5.Name = "TP5"
        Me.TP5.Size = New System.Drawing.Size(307, 74)
        Me.TP5.TabIndex = 4
        Me.TP5.Text = "-"
        '
        'lbl19
        '
        Me.lbl19.AutoSize = True
        Me.lbl19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl19.Location = New System.Drawing.Point(57, 49)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(41, 12)
        Me.lbl19.TabIndex = 17
        Me.lbl19.Text = "終了日"
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl18.Location = New System.Drawing.Point(57, 26)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(41, 12)
        Me.lbl18.TabIndex = 16
        Me.lbl18.Text = "開始日"
        '
        'CloseDate5
        '
        Me.CloseDate5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseDate5.Location = New System.Drawing.Point(143, 44)
        Me.CloseDate5.Name = "CloseDate5"
        Me.CloseDate5.Size = New System.Drawing.Size(136, 19)
        Me.CloseDate5.TabIndex = 28
        Me.CloseDate5.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'OpenDate5
        '
        Me.OpenDate5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OpenDate5.Location = New System.Drawing.Point(143, 21)
        Me.OpenDate5.Name = "OpenDate5"
        Me.OpenDate5.Size = New System.Drawing.Size(136, 19)
        Me.OpenDate5.TabIndex = 27
        Me.OpenDate5.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'CheckDate5
        '
        Me.CheckDate5.AutoSize = True
        Me.CheckDate5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckDate5.Location = New System.Drawing.Point(10, 2)
        Me.CheckDate5.Name = "CheckDate5"
        Me.CheckDate5.Size = New System.Drawing.Size(64, 17)
        Me.CheckDate5.TabIndex = 26
        Me.CheckDate5.Text = "期間５"
        Me.CheckDate5.UseVisualStyleBackColor = True
        '
        'DGTable
        '
        Me.DGTable.AllowUserToAddRows = False
        Me.DGTable.AllowUserToResizeRows = False
        Me.DGTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col6, Me.Col4, Me.Col2, Me.Col3, Me.Col5, Me.Col11, Me.Col12, Me.Col13, Me.Col14, Me.Col15, Me.Col16, Me.Col17, Me.Col18, Me.Col19})
        Me.DGTable.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGTable.Location = New System.Drawing.Point(14, 594)
        Me.DGTable.MultiSelect = False
        Me.DGTable.Name = "DGTable"
        Me.DGTable.RowHeadersVisible = False
        Me.DGTable.RowTemplate.Height = 21
        Me.DGTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGTable.Size = New System.Drawing.Size(815, 137)
        Me.DGTable.TabIndex = 63
        '
        'Col1
        '
        Me.Col1.HeaderText = "No"
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Visible = False
        Me.Col1.Width = 24
        '
        'Col6
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col6.DefaultCellStyle = DataGridViewCellStyle17
        Me.Col6.HeaderText = "期間"
        Me.Col6.Name = "Col6"
        Me.Col6.ReadOnly = True
        Me.Col6.Width = 70
        '
        'Col4
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col4.DefaultCellStyle = DataGridViewCellStyle18
        Me.Col4.HeaderText = "最適化"
        Me.Col4.Name = "Col4"
        Me.Col4.ReadOnly = True
        Me.Col4.Width = 50
        '
        'Col2
        '
        Me.Col2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col2.HeaderText = "繰越条件"
        Me.Col2.Name = "Col2"
        Me.Col2.ReadOnly = True
        '
        'Col3
        '
        Me.Col3.HeaderText = "ソート順"
        Me.Col3.Name = "Col3"
        Me.Col3.ReadOnly = True
        Me.Col3.Width = 180
        '
        'Col5
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col5.DefaultCellStyle = DataGridViewCellStyle19
        Me.Col5.HeaderText = "行数"
        Me.Col5.Name = "Col5"
        Me.Col5.ReadOnly = True
        Me.Col5.Width = 50
        '
        'Col11
        '
        Me.Col11.HeaderText = "S1"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Visible = False
        '
        'Col12
        '
        Me.Col12.HeaderText = "S2"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Visible = False
        '
        'Col13
        '
        Me.Col13.HeaderText = "S3"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Visible = False
        '
        'Col14
        '
        Me.Col14.HeaderText = "S4"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Visible = False
        '
        'Col15
        '
        Me.Col15.HeaderText = "S5"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Visible = False
        '
        'Col16
        '
        Me.Col16.HeaderText = "S7"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Visible = False
        '
        'Col17
        '
        Me.Col17.HeaderText = "S7"
        Me.Col17.Name = "Col17"
        Me.Col17.ReadOnly = True
        Me.Col17.Visible = False
        '
        'Col18
        '
        Me.Col18.HeaderText = "S8"
        Me.Col18.Name = "Col18"
        Me.Col18.ReadOnly = True
        Me.Col18.Visible = False
        '
        'Col19
        '
        Me.Col19.HeaderText = "S9"
        Me.Col19.Name = "Col19"
        Me.Col19.ReadOnly = True
        Me.Col19.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMDToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 26)
        '
        'CMDToolStripMenuItem
        '
        Me.CMDToolStripMenuItem.Name = "CMDToolStripMenuItem"
        Me.CMDToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CMDToolStripMenuItem.Text = "行削除(&D)"
        '
        'SymbolPair
        '
        Me.SymbolPair.AllowUserToResizeRows = False
        Me.SymbolPair.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SymbolPair.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.SymbolPair.Location = New System.Drawing.Point(361, 54)
        Me.SymbolPair.Name = "SymbolPair"
        Me.SymbolPair.RowHeadersVisible = False
        Me.SymbolPair.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolPair.RowTemplate.Height = 18
        Me.SymbolPair.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SymbolPair.Size = New System.Drawing.Size(146, 382)
        Me.SymbolPair.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.FalseValue = "-1"
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column1.TrueValue = "1"
        Me.Column1.Width = 22
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column2.HeaderText = "通貨名"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column3.HeaderText = "Sp"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 28
        '
        'OptimGBox
        '
        Me.OptimGBox.Controls.Add(Me.Button5)
        Me.OptimGBox.Controls.Add(Me.Label10)
        Me.OptimGBox.Controls.Add(Me.Label9)
        Me.OptimGBox.Controls.Add(Me.Label8)
        Me.OptimGBox.Controls.Add(Me.Label7)
        Me.OptimGBox.Controls.Add(Me.Label6)
        Me.OptimGBox.Controls.Add(Me.Label5)
        Me.OptimGBox.Controls.Add(Me.Label4)
        Me.OptimGBox.Controls.Add(Me.Label3)
        Me.OptimGBox.Controls.Add(Me.Label2)
        Me.OptimGBox.Controls.Add(Me.Button4)
        Me.OptimGBox.Controls.Add(Me.Label1)
        Me.OptimGBox.Controls.Add(Me.Button3)
        Me.OptimGBox.Controls.Add(Me.Button2)
        Me.OptimGBox.Controls.Add(Me.Button1)
        Me.OptimGBox.Controls.Add(Me.cbo49)
        Me.OptimGBox.Controls.Add(Me.cbo48)
        Me.OptimGBox.Controls.Add(Me.cbo47)
        Me.OptimGBox.Controls.Add(Me.cbo46)
        Me.OptimGBox.Controls.Add(Me.cbo45)
        Me.OptimGBox.Controls.Add(Me.cbo44)
        Me.OptimGBox.Controls.Add(Me.lbl32)
        Me.OptimGBox.Controls.Add(Me.txt36)
        Me.OptimGBox.Controls.Add(Me.cbo43)
        Me.OptimGBox.Controls.Add(Me.cbo42)
        Me.OptimGBox.Controls.Add(Me.txt35)
        Me.OptimGBox.Controls.Add(Me.cbo41)
        Me.OptimGBox.Controls.Add(Me.cbo40)
        Me.OptimGBox.Controls.Add(Me.txt34)
        Me.OptimGBox.Controls.Add(Me.cbo39)
        Me.OptimGBox.Controls.Add(Me.cbo38)
        Me.OptimGBox.Controls.Add(Me.txt33)
        Me.OptimGBox.Controls.Add(Me.cbo37)
        Me.OptimGBox.Controls.Add(Me.cbo36)
        Me.OptimGBox.Controls.Add(Me.txt32)
        Me.OptimGBox.Controls.Add(Me.cbo35)
        Me.OptimGBox.Controls.Add(Me.cbo34)
        Me.OptimGBox.Controls.Add(Me.txt31)
        Me.OptimGBox.Controls.Add(Me.cbo33)
        Me.OptimGBox.Controls.Add(Me.cbo32)
        Me.OptimGBox.Controls.Add(Me.lbl31)
        Me.OptimGBox.Controls.Add(Me.txt37)
        Me.OptimGBox.Controls.Add(Me.lbl33)
        Me.OptimGBox.Controls.Add(Me.cbo31)
        Me.OptimGBox.Controls.Add(Me.lbl30)
        Me.OptimGBox.Controls.Add(Me.CheckOptim3)
        Me.OptimGBox.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OptimGBox.Location = New System.Drawing.Point(13, 442)
        Me.OptimGBox.Name = "OptimGBox"
        Me.OptimGBox.Size = New System.Drawing.Size(816, 146)
        Me.OptimGBox.TabIndex = 34
        Me.OptimGBox.TabStop = False
        Me.OptimGBox.Text = "繰り返し"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button5.Location = New System.Drawing.Point(401, 121)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(93, 19)
        Me.Button5.TabIndex = 76
        Me.Button5.Text = "全行削除"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(456, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 13)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(276, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(96, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(556, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 13)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "6"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(326, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(96, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 13)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(556, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(326, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(96, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "1"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(302, 121)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(93, 19)
        Me.Button4.TabIndex = 66
        Me.Button4.Text = "条件消去"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "(AND条件)"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(500, 121)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 19)
        Me.Button3.TabIndex = 64
        Me.Button3.Text = "一行削除"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(601, 121)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 19)
        Me.Button2.TabIndex = 63
        Me.Button2.Text = "挿　入"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(702, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 19)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "追　加"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbo49
        '
        Me.cbo49.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo49.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo49.FormattingEnabled = True
        Me.cbo49.Items.AddRange(New Object() {"昇順", "降順"})
        Me.cbo49.Location = New System.Drawing.Point(579, 93)
        Me.cbo49.Name = "cbo49"
        Me.cbo49.Size = New System.Drawing.Size(51, 20)
        Me.cbo49.TabIndex = 60
        '
        'cbo48
        '
        Me.cbo48.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo48.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo48.FormattingEnabled = True
        Me.cbo48.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo48.Location = New System.Drawing.Point(476, 93)
        Me.cbo48.Name = "cbo48"
        Me.cbo48.Size = New System.Drawing.Size(97, 20)
        Me.cbo48.TabIndex = 59
        '
        'cbo47
        '
        Me.cbo47.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo47.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo47.FormattingEnabled = True
        Me.cbo47.Items.AddRange(New Object() {"昇順", "降順"})
        Me.cbo47.Location = New System.Drawing.Point(399, 93)
        Me.cbo47.Name = "cbo47"
        Me.cbo47.Size = New System.Drawing.Size(51, 20)
        Me.cbo47.TabIndex = 58
        '
        'cbo46
        '
        Me.cbo46.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo46.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo46.FormattingEnabled = True
        Me.cbo46.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo46.Location = New System.Drawing.Point(296, 93)
        Me.cbo46.Name = "cbo46"
        Me.cbo46.Size = New System.Drawing.Size(97, 20)
        Me.cbo46.TabIndex = 57
        '
        'cbo45
        '
        Me.cbo45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo45.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo45.FormattingEnabled = True
        Me.cbo45.Items.AddRange(New Object() {"昇順", "降順"})
        Me.cbo45.Location = New System.Drawing.Point(219, 93)
        Me.cbo45.Name = "cbo45"
        Me.cbo45.Size = New System.Drawing.Size(51, 20)
        Me.cbo45.TabIndex = 56
        '
        'cbo44
        '
        Me.cbo44.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo44.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo44.FormattingEnabled = True
        Me.cbo44.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo44.Location = New System.Drawing.Point(116, 93)
        Me.cbo44.Name = "cbo44"
        Me.cbo44.Size = New System.Drawing.Size(97, 20)
        Me.cbo44.TabIndex = 55
        '
        'lbl32
        '
        Me.lbl32.AutoSize = True
        Me.lbl32.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl32.Location = New System.Drawing.Point(15, 98)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(54, 13)
        Me.lbl32.TabIndex = 61
        Me.lbl32.Text = "ソート順"
        '
        'txt36
        '
        Me.txt36.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt36.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt36.Location = New System.Drawing.Point(736, 67)
        Me.txt36.Name = "txt36"
        Me.txt36.Size = New System.Drawing.Size(44, 19)
        Me.txt36.TabIndex = 54
        Me.txt36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo43
        '
        Me.cbo43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo43.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo43.FormattingEnabled = True
        Me.cbo43.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo43.Location = New System.Drawing.Point(679, 67)
        Me.cbo43.Name = "cbo43"
        Me.cbo43.Size = New System.Drawing.Size(51, 20)
        Me.cbo43.TabIndex = 53
        '
        'cbo42
        '
        Me.cbo42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo42.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo42.FormattingEnabled = True
        Me.cbo42.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo42.Location = New System.Drawing.Point(576, 67)
        Me.cbo42.Name = "cbo42"
        Me.cbo42.Size = New System.Drawing.Size(97, 20)
        Me.cbo42.TabIndex = 52
        '
        'txt35
        '
        Me.txt35.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt35.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt35.Location = New System.Drawing.Point(506, 67)
        Me.txt35.Name = "txt35"
        Me.txt35.Size = New System.Drawing.Size(44, 19)
        Me.txt35.TabIndex = 51
        Me.txt35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo41
        '
        Me.cbo41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo41.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo41.FormattingEnabled = True
        Me.cbo41.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo41.Location = New System.Drawing.Point(449, 67)
        Me.cbo41.Name = "cbo41"
        Me.cbo41.Size = New System.Drawing.Size(51, 20)
        Me.cbo41.TabIndex = 50
        '
        'cbo40
        '
        Me.cbo40.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo40.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo40.FormattingEnabled = True
        Me.cbo40.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo40.Location = New System.Drawing.Point(346, 67)
        Me.cbo40.Name = "cbo40"
        Me.cbo40.Size = New System.Drawing.Size(97, 20)
        Me.cbo40.TabIndex = 49
        '
        'txt34
        '
        Me.txt34.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt34.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt34.Location = New System.Drawing.Point(276, 67)
        Me.txt34.Name = "txt34"
        Me.txt34.Size = New System.Drawing.Size(44, 19)
        Me.txt34.TabIndex = 48
        Me.txt34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo39
        '
        Me.cbo39.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo39.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo39.FormattingEnabled = True
        Me.cbo39.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo39.Location = New System.Drawing.Point(219, 67)
        Me.cbo39.Name = "cbo39"
        Me.cbo39.Size = New System.Drawing.Size(51, 20)
        Me.cbo39.TabIndex = 47
        '
        'cbo38
        '
        Me.cbo38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo38.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo38.FormattingEnabled = True
        Me.cbo38.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo38.Location = New System.Drawing.Point(116, 67)
        Me.cbo38.Name = "cbo38"
        Me.cbo38.Size = New System.Drawing.Size(97, 20)
        Me.cbo38.TabIndex = 46
        '
        'txt33
        '
        Me.txt33.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt33.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt33.Location = New System.Drawing.Point(736, 41)
        Me.txt33.Name = "txt33"
        Me.txt33.Size = New System.Drawing.Size(44, 19)
        Me.txt33.TabIndex = 45
        Me.txt33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo37
        '
        Me.cbo37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo37.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo37.FormattingEnabled = True
        Me.cbo37.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo37.Location = New System.Drawing.Point(679, 41)
        Me.cbo37.Name = "cbo37"
        Me.cbo37.Size = New System.Drawing.Size(51, 20)
        Me.cbo37.TabIndex = 44
        '
        'cbo36
        '
        Me.cbo36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo36.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo36.FormattingEnabled = True
        Me.cbo36.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo36.Location = New System.Drawing.Point(576, 41)
        Me.cbo36.Name = "cbo36"
        Me.cbo36.Size = New System.Drawing.Size(97, 20)
        Me.cbo36.TabIndex = 43
        '
        'txt32
        '
        Me.txt32.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt32.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt32.Location = New System.Drawing.Point(506, 42)
        Me.txt32.Name = "txt32"
        Me.txt32.Size = New System.Drawing.Size(44, 19)
        Me.txt32.TabIndex = 42
        Me.txt32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo35
        '
        Me.cbo35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo35.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo35.FormattingEnabled = True
        Me.cbo35.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo35.Location = New System.Drawing.Point(449, 41)
        Me.cbo35.Name = "cbo35"
        Me.cbo35.Size = New System.Drawing.Size(51, 20)
        Me.cbo35.TabIndex = 41
        '
        'cbo34
        '
        Me.cbo34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo34.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo34.FormattingEnabled = True
        Me.cbo34.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo34.Location = New System.Drawing.Point(346, 41)
        Me.cbo34.Name = "cbo34"
        Me.cbo34.Size = New System.Drawing.Size(97, 20)
        Me.cbo34.TabIndex = 40
        '
        'txt31
        '
        Me.txt31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt31.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt31.Location = New System.Drawing.Point(276, 41)
        Me.txt31.Name = "txt31"
        Me.txt31.Size = New System.Drawing.Size(44, 19)
        Me.txt31.TabIndex = 39
        Me.txt31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo33
        '
        Me.cbo33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo33.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo33.FormattingEnabled = True
        Me.cbo33.Items.AddRange(New Object() {">", ">=", "<", "<=", "=", "<>"})
        Me.cbo33.Location = New System.Drawing.Point(219, 41)
        Me.cbo33.Name = "cbo33"
        Me.cbo33.Size = New System.Drawing.Size(51, 20)
        Me.cbo33.TabIndex = 38
        '
        'cbo32
        '
        Me.cbo32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo32.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo32.FormattingEnabled = True
        Me.cbo32.Items.AddRange(New Object() {"損益", "総取引数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"})
        Me.cbo32.Location = New System.Drawing.Point(116, 41)
        Me.cbo32.Name = "cbo32"
        Me.cbo32.Size = New System.Drawing.Size(97, 20)
        Me.cbo32.TabIndex = 37
        '
        'lbl31
        '
        Me.lbl31.AutoSize = True
        Me.lbl31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl31.Location = New System.Drawing.Point(15, 44)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(63, 13)
        Me.lbl31.TabIndex = 42
        Me.lbl31.Text = "繰越条件"
        '
        'txt37
        '
        Me.txt37.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt37.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt37.Location = New System.Drawing.Point(116, 119)
        Me.txt37.Name = "txt37"
        Me.txt37.Size = New System.Drawing.Size(44, 19)
        Me.txt37.TabIndex = 61
        Me.txt37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl33
        '
        Me.lbl33.AutoSize = True
        Me.lbl33.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl33.Location = New System.Drawing.Point(15, 122)
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(91, 13)
        Me.lbl33.TabIndex = 40
        Me.lbl33.Text = "繰越対象行数"
        '
        'cbo31
        '
        Me.cbo31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo31.FormattingEnabled = True
        Me.cbo31.Items.AddRange(New Object() {"期間１", "期間２", "期間３", "期間４", "期間５"})
        Me.cbo31.Location = New System.Drawing.Point(313, 16)
        Me.cbo31.Name = "cbo31"
        Me.cbo31.Size = New System.Drawing.Size(93, 20)
        Me.cbo31.TabIndex = 36
        '
        'lbl30
        '
        Me.lbl30.AutoSize = True
        Me.lbl30.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl30.Location = New System.Drawing.Point(246, 19)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(63, 13)
        Me.lbl30.TabIndex = 38
        Me.lbl30.Text = "対象期間"
        '
        'CheckOptim3
        '
        Me.CheckOptim3.AutoSize = True
        Me.CheckOptim3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckOptim3.Location = New System.Drawing.Point(99, 18)
        Me.CheckOptim3.Name = "CheckOptim3"
        Me.CheckOptim3.Size = New System.Drawing.Size(68, 17)
        Me.CheckOptim3.TabIndex = 35
        Me.CheckOptim3.Text = "最適化"
        Me.CheckOptim3.UseVisualStyleBackColor = True
        '
        'MT4Option
        '
        Me.MT4Option.Location = New System.Drawing.Point(470, 357)
        Me.MT4Option.Name = "MT4Option"
        Me.MT4Option.Size = New System.Drawing.Size(196, 19)
        Me.MT4Option.TabIndex = 37
        Me.MT4Option.Visible = False
        '
        'OptionBtn
        '
        Me.OptionBtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OptionBtn.Location = New System.Drawing.Point(754, 280)
        Me.OptionBtn.Name = "OptionBtn"
        Me.OptionBtn.Size = New System.Drawing.Size(74, 20)
        Me.OptionBtn.TabIndex = 38
        Me.OptionBtn.Text = "設定"
        Me.OptionBtn.UseVisualStyleBackColor = True
        Me.OptionBtn.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.設定OToolStripMenuItem, Me.RToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(841, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.終了QToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem1.Text = "MT4起動(&M)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem2.Text = "パラメータファイル(&P)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripMenuItem3.Text = "結果フォルダ(&T)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        '終了QToolStripMenuItem
        '
        Me.終了QToolStripMenuItem.Name = "終了QToolStripMenuItem"
        Me.終了QToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.終了QToolStripMenuItem.Text = "終了(&Q)"
        '
        '設定OToolStripMenuItem
        '
        Me.設定OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FToolStripMenuItem, Me.SToolStripMenuItem})
        Me.設定OToolStripMenuItem.Name = "設定OToolStripMenuItem"
        Me.設定OToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.設定OToolStripMenuItem.Text = "設定(&O)"
        '
        'FToolStripMenuItem
        '
        Me.FToolStripMenuItem.Name = "FToolStripMenuItem"
        Me.FToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FToolStripMenuItem.Text = "フォルダ設定(&F)"
        '
        'SToolStripMenuItem
        '
        Me.SToolStripMenuItem.Name = "SToolStripMenuItem"
        Me.SToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SToolStripMenuItem.Text = "通貨ペア編集(&S)"
        Me.SToolStripMenuItem.Visible = False
        '
        'RToolStripMenuItem
        '
        Me.RToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DToolStripMenuItem1})
        Me.RToolStripMenuItem.Name = "RToolStripMenuItem"
        Me.RToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.RToolStripMenuItem.Text = "繰返条件(&R)"
        Me.RToolStripMenuItem.Visible = False
        '
        'DToolStripMenuItem1
        '
        Me.DToolStripMenuItem1.Name = "DToolStripMenuItem1"
        Me.DToolStripMenuItem1.Size = New System.Drawing.Size(122, 22)
        Me.DToolStripMenuItem1.Text = "行削除(&D)"
        '
        'lbl34
        '
        Me.lbl34.Location = New System.Drawing.Point(514, 312)
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(315, 19)
        Me.lbl34.TabIndex = 65
        Me.lbl34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl34.Visible = False
        '
        'ReportFolder
        '
        Me.ReportFolder.Location = New System.Drawing.Point(571, 313)
        Me.ReportFolder.Name = "ReportFolder"
        Me.ReportFolder.Size = New System.Drawing.Size(196, 19)
        Me.ReportFolder.TabIndex = 66
        Me.ReportFolder.Visible = False
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(602, 336)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(150, 31)
        Me.CancelBtn.TabIndex = 67
        Me.CancelBtn.Text = "キャンセル(ESC)"
        Me.CancelBtn.UseVisualStyleBackColor = True
        Me.CancelBtn.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(467, 400)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(137, 16)
        Me.CheckBox1.TabIndex = 68
        Me.CheckBox1.Text = "日付時間フォルダを作る"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Main
        '
        Me.AcceptButton = Me.StartBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(841, 441)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.ReportFolder)
        Me.Controls.Add(Me.lbl34)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.OptionBtn)
        Me.Controls.Add(Me.MT4Option)
        Me.Controls.Add(Me.OptimGBox)
        Me.Controls.Add(Me.SymbolPair)
        Me.Controls.Add(Me.DGTable)
        Me.Controls.Add(Me.TBDate)
        Me.Controls.Add(Me.EAList)
        Me.Controls.Add(Me.lblMesRet)
        Me.Controls.Add(Me.cboEnd)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.ParaFilelist)
        Me.Controls.Add(Me.Endbtn)
        Me.Controls.Add(Me.CheckOptim2)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.MT4TesterFolder)
        Me.Controls.Add(Me.MT4DataFolder)
        Me.Controls.Add(Me.MT4Folder)
        Me.Controls.Add(Me.StartBtn)
        Me.Controls.Add(Me.CheckOptim1)
        Me.Controls.Add(Me.ModelGBox)
        Me.Controls.Add(Me.KikanGBox)
        Me.Controls.Add(Me.SymbolPair2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MT4 BackTest Tool Ver.1.00"
        Me.KikanGBox.ResumeLayout(False)
        Me.KikanGBox.PerformLayout()
        Me.ModelGBox.ResumeLayout(False)
        Me.ModelGBox.PerformLayout()
        Me.TBDate.ResumeLayout(False)
        Me.TP1.ResumeLayout(False)
        Me.TP1.PerformLayout()
        Me.TP2.ResumeLayout(False)
        Me.TP2.PerformLayout()
        Me.TP3.ResumeLayout(False)
        Me.TP3.PerformLayout()
        Me.TP4.ResumeLayout(False)
        Me.TP4.PerformLayout()
        Me.TP5.ResumeLayout(False)
        Me.TP5.PerformLayout()
        CType(Me.DGTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.SymbolPair, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptimGBox.ResumeLayout(False)
        Me.OptimGBox.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
