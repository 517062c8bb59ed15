''' <summary>
''' Edits a working copy of the folder paths, option text and checkbox held on the Main form. The
''' constructor copies Main's values into this form's controls, and only OK writes them back, so
''' Cancel leaves Main unchanged. All four browse buttons share one FolderBrowserDialog, which
''' starts at the field's trimmed path when that path is not blank. The checkbox is forced off
''' whenever the report folder is blank.
''' </summary>
Public Class Dialog1


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The values are written back here and nowhere else, so Main's controls stay untouched
        ' until the user confirms.
        Main.MT4Folder.Text = MT4Folder.Text
        Main.MT4DataFolder.Text = MT4DataFolder.Text
        Main.MT4TesterFolder.Text = MT4TesterFolder.Text
        Main.MT4Option.Text = MT4Option.Text
        Main.ReportFolder.Text = ReportFolder.Text
        Main.CheckBox1.Checked = CheckBox1.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
        ' This notice appears on every OK, because the code never compares the new values with the
        ' old ones.
        MessageBox.Show("設定を変更した場合は BackTest Tool を再起動してください。", "通知")
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MT4FolderBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT4FolderBtn.Click

        Dim folderName As String = Trim(MT4Folder.Text)
        With Me.FolderBrowserDialog
            ' When the field is blank, SelectedPath keeps whatever the shared picker last held, so
            ' it may open at a folder chosen for a different field.
            If folderName <> "" Then
                .SelectedPath = folderName
            End If

        End With

        Dim result As DialogResult = Me.FolderBrowserDialog.ShowDialog
        If result = System.Windows.Forms.DialogResult.OK Then
            ' Cancelling the picker leaves the field's text as it was.
            MT4Folder.Text = Me.FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub MT4DataBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT4DataBtn.Click

        Dim folderName As String = Trim(MT4DataFolder.Text)
        With Me.FolderBrowserDialog
            If folderName <> "" Then
                .SelectedPath = folderName
            End If

        End With

        Dim result As DialogResult = Me.FolderBrowserDialog.ShowDialog
        If result = System.Windows.Forms.DialogResult.OK Then
            MT4DataFolder.Text = Me.FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub MT4TesterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MT4TesterBtn.Click

        Dim folderName As String = Trim(MT4TesterFolder.Text)
        With Me.FolderBrowserDialog
            If folderName <> "" Then
                .SelectedPath = folderName
            End If

        End With

        Dim result As DialogResult = Me.FolderBrowserDialog.ShowDialog
        If result = System.Windows.Forms.DialogResult.OK Then
            MT4TesterFolder.Text = Me.FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        MT4Folder.Text = Main.MT4Folder.Text
        MT4DataFolder.Text = Main.MT4DataFolder.Text
        MT4TesterFolder.Text = Main.MT4TesterFolder.Text
        MT4Option.Text = Main.MT4Option.Text
        ReportFolder.Text = Main.ReportFolder.Text
        CheckBox1.Checked = Main.CheckBox1.Checked
    End Sub

    Private Sub MT4Folder_Click(sender As Object, e As EventArgs) Handles MT4Folder.Click
        ' Clicking a path box selects all of its text, so a new path can be typed or pasted over
        ' the old one.
        MT4Folder.SelectAll()
    End Sub

    Private Sub MT4DataFolder_Click(sender As Object, e As EventArgs) Handles MT4DataFolder.Click
        MT4DataFolder.SelectAll()
    End Sub

    Private Sub MT4TesterFolder_Click(sender As Object, e As EventArgs) Handles MT4TesterFolder.Click
        MT4TesterFolder.SelectAll()
    End Sub

    Private Sub ReportFolderBtn_Click(sender As Object, e As EventArgs) Handles ReportFolderBtn.Click
        Dim folderName As String = Trim(ReportFolder.Text)
        With Me.FolderBrowserDialog
            If folderName <> "" Then
                .SelectedPath = folderName
            End If

        End With

        Dim result As DialogResult = Me.FolderBrowserDialog.ShowDialog
        If result = System.Windows.Forms.DialogResult.OK Then
            ' Setting Text here raises ReportFolder_TextChanged, which selects the new path
            ' because this box does not have focus.
            ReportFolder.Text = Me.FolderBrowserDialog.SelectedPath
        End If
    End Sub

    Private Sub ReportFolder_TextChanged(sender As Object, e As EventArgs) Handles ReportFolder.TextChanged
        ' Text set while the box has no focus (the 設定 button) is selected; typed text is not.
        If Not ReportFolder.Focused Then ReportFolder.SelectAll()
        ' Clearing the report folder also clears the checkbox, since the option needs a folder.
        If ReportFolder.Text.Trim() = "" Then
            CheckBox1.Checked = False
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' This undoes any check made while the folder is blank. Setting Checked to False raises
        ' this event once more, and it stops there because the value is already False.
        If ReportFolder.Text.Trim() = "" Then
            CheckBox1.Checked = False
        End If
    End Sub
End Class
