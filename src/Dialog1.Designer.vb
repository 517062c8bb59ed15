<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ReportFolderBtn = New System.Windows.Forms.Button()
        Me.ReportFolder = New System.Windows.Forms.TextBox()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.MT4Option = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MT4TesterBtn = New System.Windows.Forms.Button()
        Me.MT4DataBtn = New System.Windows.Forms.Button()
        Me.MT4FolderBtn = New System.Windows.Forms.Button()
        Me.MT4TesterFolder = New System.Windows.Forms.TextBox()
        Me.MT4DataFolder = New System.Windows.Forms.TextBox()
        Me.MT4Folder = New System.Windows.Forms.TextBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 205)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.ReportFolderBtn)
        Me.Panel1.Controls.Add(Me.ReportFolder)
        Me.Panel1.Controls.Add(Me.lbl8)
        Me.Panel1.Controls.Add(Me.MT4Option)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MT4TesterBtn)
        Me.Panel1.Controls.Add(Me.MT4DataBtn)
        Me.Panel1.Controls.Add(Me.MT4FolderBtn)
        Me.Panel1.Controls.Add(Me.MT4TesterFolder)
        Me.Panel1.Controls.Add(Me.MT4DataFolder)
        Me.Panel1.Controls.Add(Me.MT4Folder)
        Me.Panel1.Controls.Add(Me.lbl7)
        Me.Panel1.Controls.Add(Me.lbl6)
        Me.Panel1.Controls.Add(Me.lbl5)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(411, 187)
        Me.Panel1.TabIndex = 1
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(173, 124)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(137, 16)
        Me.CheckBox1.TabIndex = 35
        Me.CheckBox1.Text = "日付時間フォルダを作る"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ReportFolderBtn
        '
        Me.ReportFolderBtn.Location = New System.Drawing.Point(316, 99)
        Me.ReportFolderBtn.Name = "ReportFolderBtn"
        Me.ReportFolderBtn.Size = New System.Drawing.Size(48, 20)
        Me.ReportFolderBtn.TabIndex = 34
        Me.ReportFolderBtn.Text = "設定"
        Me.ReportFolderBtn.UseVisualStyleBackColor = True
        '
        'ReportFolder
        '
        Me.ReportFolder.Location = New System.Drawing.Point(114, 99)
        Me.ReportFolder.Name = "ReportFolder"
        Me.ReportFolder.Size = New System.Drawing.Size(196, 19)
        Me.ReportFolder.TabIndex = 33
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Location = New System.Drawing.Point(43, 103)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(65, 12)
        Me.lbl8.TabIndex = 32
        Me.lbl8.Text = "結果保存先"
        '
        'MT4Option
        '
        Me.MT4Option.Location = New System.Drawing.Point(155, 148)
        Me.MT4Option.Name = "MT4Option"
        Me.MT4Option.Size = New System.Drawing.Size(151, 19)
        Me.MT4Option.TabIndex = 31
        Me.MT4Option.Text = "/portable"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "MT4実行時オプション"
        '
        'MT4TesterBtn
        '
        Me.MT4TesterBtn.Location = New System.Drawing.Point(316, 74)
        Me.MT4TesterBtn.Name = "MT4TesterBtn"
        Me.MT4TesterBtn.Size = New System.Drawing.Size(48, 20)
        Me.MT4TesterBtn.TabIndex = 29
        Me.MT4TesterBtn.Text = "設定"
        Me.MT4TesterBtn.UseVisualStyleBackColor = True
        '
        'MT4DataBtn
        '
        Me.MT4DataBtn.Location = New System.Drawing.Point(316, 49)
        Me.MT4DataBtn.Name = "MT4DataBtn"
        Me.MT4DataBtn.Size = New System.Drawing.Size(49, 20)
        Me.MT4DataBtn.TabIndex = 28
        Me.MT4DataBtn.Text = "設定"
        Me.MT4DataBtn.UseVisualStyleBackColor = True
        '
        'MT4FolderBtn
        '
        Me.MT4FolderBtn.Location = New System.Drawing.Point(316, 24)
        Me.MT4FolderBtn.Name = "MT4FolderBtn"
        Me.MT4FolderBtn.Size = New System.Drawing.Size(49, 20)
        Me.MT4FolderBtn.TabIndex = 27
        Me.MT4FolderBtn.Text = "設定"
        Me.MT4FolderBtn.UseVisualStyleBackColor = True
        '
        'MT4TesterFolder
        '
        Me.MT4TesterFolder.Location = New System.Drawing.Point(114, 74)
        Me.MT4TesterFolder.Name = "MT4TesterFolder"
        Me.MT4TesterFolder.Size = New System.Drawing.Size(196, 19)
        Me.MT4TesterFolder.TabIndex = 26
        '
        'MT4DataFolder
        '
        Me.MT4DataFolder.Location = New System.Drawing.Point(114, 49)
        Me.MT4DataFolder.Name = "MT4DataFolder"
        Me.MT4DataFolder.Size = New System.Drawing.Size(196, 19)
        Me.MT4DataFolder.TabIndex = 25
        '
        'MT4Folder
        '
        Me.MT4Folder.Location = New System.Drawing.Point(114, 24)
        Me.MT4Folder.Name = "MT4Folder"
        Me.MT4Folder.Size = New System.Drawing.Size(196, 19)
        Me.MT4Folder.TabIndex = 24
        Me.MT4Folder.Text = "C:\MT4"
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Location = New System.Drawing.Point(43, 77)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(60, 12)
        Me.lbl7.TabIndex = 23
        Me.lbl7.Text = "MT4Tester"
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Location = New System.Drawing.Point(43, 52)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(51, 12)
        Me.lbl6.TabIndex = 22
        Me.lbl6.Text = "MT4Data"
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Location = New System.Drawing.Point(43, 27)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(65, 12)
        Me.lbl5.TabIndex = 21
        Me.lbl5.Text = "MT4System"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 243)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MT4Option As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MT4TesterBtn As System.Windows.Forms.Button
    Friend WithEvents MT4DataBtn As System.Windows.Forms.Button
    Friend WithEvents MT4FolderBtn As System.Windows.Forms.Button
    Friend WithEvents MT4TesterFolder As System.Windows.Forms.TextBox
    Friend WithEvents MT4DataFolder As System.Windows.Forms.TextBox
    Friend WithEvents MT4Folder As System.Windows.Forms.TextBox
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ReportFolderBtn As System.Windows.Forms.Button
    Friend WithEvents ReportFolder As System.Windows.Forms.TextBox
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
