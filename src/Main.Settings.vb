' Loads and saves the form's settings from a line-by-line ini file in the process's current
' directory. It also lists compiled ex4 files under the MT4 data folder's MQL4\Experts, fills the
' currency-pair grid and combo box from Symbol.ini, writes the strategy-tester start file and
' rewrites key=value parameter files. The ini has no keys: DataLoad reads lines in exactly the
' order Endbtn_Click writes them, so adding, removing or moving a setting means changing both
' methods together. DataLoad also sets MT4Folder1..4 with a trailing backslash, and MakeOptionFile
' depends on that when it appends a file name to MT4Folder3.
Imports System.Data.Odbc
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Collections

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each stage has its own Try and returns on failure, so a broken settings file also skips the
    ''' EA list and the symbols. When the settings file cannot be opened, NewUser is set and nothing
    ''' else is loaded; Endbtn_Click then skips SaveSymbol.
    ''' </summary>
    Private Sub DataLoad()
        Dim i As Integer
        Dim sr As StreamReader
        Dim Inifile As String
        Dim List As String()
        Dim tmp As String
        Dim Ex As Exception
        Dim EADir As String
        Dim Ex4List() As String
        Dim Ex4File As String
        Dim EAName As String()
        ' String.Split with StringSplitOptions needs the separator as a string array, so the
        ' single separator goes in a one-element array.
        Dim Sep(0) As String
        Dim i1 As Integer

        ' アプリケーション設定ファイル指定
        Inifile = System.IO.Directory.GetCurrentDirectory()
        ' The path follows the working directory at launch, not the executable's folder.
        ' "C:\Tools" becomes "C:\Tools\MT4BackTestTool.ini", while a root such as "C:\" already
        ' ends in a backslash and gets no second one.
        If Inifile.EndsWith("\") Then
            Inifile = Inifile & "MT4BackTestTool.ini"
        Else
            Inifile = Inifile & "\" & "MT4BackTestTool.ini"
        End If

        ' アプリケーション設定ファイル内容読込み
        Try
            ' Encoding.Default is the same encoding Endbtn_Click writes with, so non-ASCII text
            ' such as Japanese folder names reads back unchanged.
            sr = New StreamReader(Inifile, System.Text.Encoding.Default)
        Catch Ex
            ' 読み込めない場合は新規ユーザー
            NewUser = True
            MessageBox.Show("MT4のフォルダを設定してください。" & Ex.Message, "通知")
            Exit Sub
        End Try
        ' Every value is found only by its position. If the file is short, ReadLine returns
        ' Nothing and the next tmp.Substring or tmp.Trim throws. The Catch below then stops
        ' loading.
        Try
            ' 作業フォルダ
            tmp = sr.ReadLine()
            ' The first line holds WorkPath. This second ReadLine overwrites it, so WorkPath is
            ' never restored from the file.
            tmp = sr.ReadLine()

            ' 実行期間設定
            If tmp.Substring(0, 1) = "0" Then
                Kikan1.Checked = False
            Else
                Kikan1.Checked = True
            End If
            If tmp.Substring(1, 1) = "0" Then
                Kikan2.Checked = False
            Else
                Kikan2.Checked = True
            End If
            If tmp.Substring(2, 1) = "0" Then
                Kikan3.Checked = False
            Else
                Kikan3.Checked = True
            End If
            If tmp.Substring(3, 1) = "0" Then
                Kikan4.Checked = False
            Else
                Kikan4.Checked = True
            End If
            If tmp.Substring(4, 1) = "0" Then
                Kikan5.Checked = False
            Else
                Kikan5.Checked = True
            End If
            If tmp.Substring(5, 1) = "0" Then
                Kikan6.Checked = False
            Else
                Kikan6.Checked = True
            End If
            If tmp.Substring(6, 1) = "0" Then
                Kikan7.Checked = False
            Else
                Kikan7.Checked = True
            End If

            ' テストモード設定
            tmp = sr.ReadLine()
            ' Only the first character counts: "1" selects Model1, "2" selects Model2, and
            ' anything else, including "3", selects Model3.
            If tmp.Substring(0, 1) = "1" Then
                Model1.Checked = True
            ElseIf tmp.Substring(0, 1) = "2" Then
                Model2.Checked = True
            Else
                Model3.Checked = True
            End If

            ' テスト期間
            tmp = sr.ReadLine()
            ' Each test period takes three lines: the enable flag, the open date and the close
            ' date, repeated for periods 1 to 5. Only "0" after trimming disables a period, so an
            ' empty line enables it. A date that IsDate rejects leaves the picker's current value
            ' unchanged. CDate parses with the current culture, which matches ToShortDateString on
            ' save.
            If Trim(tmp) = "0" Then
                CheckDate1.Checked = False
            Else
                CheckDate1.Checked = True
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                OpenDate1.Value = CDate(Trim(tmp))
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                CloseDate1.Value = CDate(Trim(tmp))
            End If
            ' テスト期間２
            tmp = sr.ReadLine()
            If Trim(tmp) = "0" Then
                CheckDate2.Checked = False
            Else
                CheckDate2.Checked = True
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                OpenDate2.Value = CDate(Trim(tmp))
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                CloseDate2.Value = CDate(Trim(tmp))
            End If
            ' テスト期間３
            tmp = sr.ReadLine()
            If Trim(tmp) = "0" Then
                CheckDate3.Checked = False
            Else
                CheckDate3.Checked = True
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                OpenDate3.Value = CDate(Trim(tmp))
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                CloseDate3.Value = CDate(Trim(tmp))
            End If
            ' テスト期間４
            tmp = sr.ReadLine()
            If Trim(tmp) = "0" Then
                CheckDate4.Checked = False
            Else
                CheckDate4.Checked = True
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                OpenDate4.Value = CDate(Trim(tmp))
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                CloseDate4.Value = CDate(Trim(tmp))
            End If
            ' テスト期間５
            tmp = sr.ReadLine()
            If Trim(tmp) = "0" Then
                CheckDate5.Checked = False
            Else
                CheckDate5.Checked = True
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                OpenDate5.Value = CDate(Trim(tmp))
            End If
            tmp = sr.ReadLine()
            If IsDate(Trim(tmp)) Then
                CloseDate5.Value = CDate(Trim(tmp))
            End If
            ' 最適化設定
            tmp = sr.ReadLine()
            ' Two characters: the first is for CheckOptim1 and the second for CheckOptim2. "01"
            ' turns on only CheckOptim2.
            If tmp.Substring(0, 1) = "0" Then
                CheckOptim1.Checked = False
            Else
                CheckOptim1.Checked = True
            End If
            If tmp.Substring(1, 1) = "0" Then
                CheckOptim2.Checked = False
            Else
                CheckOptim2.Checked = True
            End If

            ' MT4実行フォルダ
            tmp = sr.ReadLine()
            ' Each folder goes both to its text box and to its MT4Folder field. Only the fields
            ' get a trailing backslash below, and other code joins file names onto the fields.
            MT4Folder.Text = tmp.Trim()
            MT4Folder1 = tmp.Trim()

            ' MT4 Dataフォルダ
            tmp = sr.ReadLine()
            MT4DataFolder.Text = tmp.Trim()
            MT4Folder2 = tmp.Trim()

            ' MT4 Testerフォルダ
            tmp = sr.ReadLine()
            MT4TesterFolder.Text = tmp.Trim()
            MT4Folder3 = tmp.Trim()

            ' ReportFolder
            tmp = sr.ReadLine()
            ReportFolder.Text = tmp.Trim()
            MT4Folder4 = tmp.Trim()

            ' MT4 オプション
            tmp = sr.ReadLine()
            ' The tester option is only shown in the text box and has no matching field.
            MT4Option.Text = tmp.Trim()

            ' サブフォルダ作成
            tmp = sr.ReadLine()
            ' Only an exact "1" turns subfolder creation on, and MakeSubFolder mirrors the
            ' checkbox.
            If tmp.Trim() = "1" Then
                CheckBox1.Checked = True
                MakeSubFolder = True
            Else
                CheckBox1.Checked = False
                MakeSubFolder = False
            End If

            ' A trailing backslash lets later code append names directly. "D:\MT4" becomes
            ' "D:\MT4\", so MT4Folder2 & "MQL4\Experts" gives "D:\MT4\MQL4\Experts". An empty line
            ' becomes "\".
            If Not MT4Folder1.EndsWith("\") Then MT4Folder1 = MT4Folder1 & "\"
            If Not MT4Folder2.EndsWith("\") Then MT4Folder2 = MT4Folder2 & "\"
            If Not MT4Folder3.EndsWith("\") Then MT4Folder3 = MT4Folder3 & "\"
            If Not MT4Folder4.EndsWith("\") Then MT4Folder4 = MT4Folder4 & "\"

        Catch Ex
            ' Errorの場合はメッセージ表示
            MessageBox.Show("画面設定ファイル読み込み中にエラーが発生しました。" & Ex.Message, "通知")
            ' The reader is closed on this error path because the normal close below is skipped.
            sr.Close()
            Exit Sub
        End Try

        sr.Close()

        ' EA一覧設定
        Try
            ' A missing Experts folder only shows a message and does not return, so the symbols
            ' are still loaded.
            EADir = MT4Folder2 & "MQL4\Experts"
            If Not System.IO.Directory.Exists(EADir) Then
                MessageBox.Show(EADir & "が見つかりません。", "通知")
            Else
                ' EA一覧取得
                Ex4List = Module1.GetFilesMostDeep(EADir, "*.ex4")
                Sep(0) = "MQL4\Experts\"
                For Each Ex4File In Ex4List
                    ' The directory is split around "MQL4\Experts\". For
                    ' "D:\MT4\MQL4\Experts\Sub\X.ex4" the directory "D:\MT4\MQL4\Experts\Sub"
                    ' splits into {"D:\MT4\", "Sub"}, giving the entry "\Sub\X.ex4". For a file
                    ' directly in Experts, the directory has no trailing backslash, so nothing
                    ' matches and the single element gives just "X.ex4". For "Experts\Sub\Deep",
                    ' EAName(1) is "Sub\Deep".
                    EAName = System.IO.Path.GetDirectoryName(Ex4File).Split(Sep, StringSplitOptions.RemoveEmptyEntries) ' MQL4\Experts\以降を取得
                    If EAName.Length <= 1 Then ' Experts直下にあるEAは相対パス名(\)
                        EAList.Items.Add(System.IO.Path.GetFileName(Ex4File))
                    Else ' Experts直下に第１階層がある場合,第１階層の相対パス名(\)を付加
                        EAList.Items.Add("\" & EAName(1) & "\" & System.IO.Path.GetFileName(Ex4File))
                    End If
                Next
            End If
        Catch Ex
            ' Errorの場合はメッセージ表示
            MessageBox.Show("ＥＡ一覧取得中にエラーが発生しました。" & Ex.Message, "通知")
            Exit Sub
        End Try

        ' 通貨ペア設定
        Inifile = System.IO.Directory.GetCurrentDirectory()
        If Inifile.EndsWith("\") Then
            Inifile = Inifile & "Symbol.ini"
        Else
            Inifile = Inifile & "\" & "Symbol.ini"
        End If
        Try
            sr = New StreamReader(Inifile, System.Text.Encoding.Default)
        Catch Ex
            ' Errorの場合はメッセージ表示
            MessageBox.Show("通貨ペア設定ファイルが見つかりません。" & Ex.Message, "通知")
            Exit Sub
        End Try

        Try
            ' 通貨ペア一覧クリア
            If SymbolPair.Rows.Count > 0 Then
                For i1 = 0 To SymbolPair.Rows.Count - 2
                    SymbolPair.Rows.RemoveAt(0)
                Next
            End If
            SymbolPair2.Items.Clear()

            ' 通貨ペア設定
            tmp = sr.ReadLine()
            ' Is Nothing stops only at end of file; blank lines are skipped below.
            Do Until tmp Is Nothing
                ' 読み込んだ1行をコンマで分割する
                If tmp.Trim() <> "" Then
                    SymbolPair.Rows.Add()
                    ' Rows.Add inserts before the new row, so the added row sits at Count - 2.
                    ' After clearing, Count goes from 1 to 2 and i is 0.
                    i = SymbolPair.Rows.Count - 2
                    ' Column 1 gets the pair name and column 2 the text after the first comma, and
                    ' any later fields are ignored. "USDJPY,3" fills both columns, "USDJPY,"
                    ' leaves column 2 empty, and "USDJPY" fills only column 1. SymbolPair2 gets
                    ' the name in every case.
                    If tmp.Contains(",") Then
                        List = tmp.Split(",") ' CSVの１行を項目ごとに分割
                        SymbolPair2.Items.Add(List(0).Trim())
                        SymbolPair.Rows(i).Cells(1).Value = List(0).Trim()
                        SymbolPair.Rows(i).Cells(2).Value = List(1).Trim()
                    Else
                        SymbolPair2.Items.Add(tmp.Trim())
                        SymbolPair.Rows(i).Cells(1).Value = tmp.Trim()
                    End If
                End If

                tmp = sr.ReadLine()
            Loop
        Catch Ex
            ' Errorの場合はメッセージ表示
            MessageBox.Show("通貨ペア一覧設定中にエラーが発生しました。" & Ex.Message, "通知")
            Exit Sub
        End Try

        sr.Close()
    End Sub

    ''' <summary>
    ''' The date pickers follow the first period's checkbox, and the ElseIf covers the only other
    ''' Boolean value.
    ''' </summary>
    Private Sub CheckDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckDate1.CheckedChanged
        If CheckDate1.Checked = True Then
            OpenDate1.Enabled = True
            CloseDate1.Enabled = True
        ElseIf CheckDate1.Checked = False Then
            OpenDate1.Enabled = False
            CloseDate1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' While CheckOptim2 is on, the optimization group and DGTable are enabled. CheckOptim1 is
    ''' locked in whatever state it had, so it cannot be changed until CheckOptim2 is cleared.
    ''' </summary>
    Private Sub CheckOptim2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOptim2.CheckedChanged
        If CheckOptim2.Checked = True Then
            OptimGBox.Enabled = True
            DGTable.Enabled = True
            CheckOptim1.Enabled = False
        ElseIf CheckOptim2.Checked = False Then
            OptimGBox.Enabled = False
            DGTable.Enabled = False
            CheckOptim1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles both the end button and the exit menu item. It rewrites the whole settings file in
    ''' DataLoad's line order and closes the form only if saving succeeds. On an error the message
    ''' is shown and the form stays open.
    ''' </summary>
    Private Sub Endbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Endbtn.Click, 終了QToolStripMenuItem.Click
        Dim ss As String
        Dim sw As StreamWriter

        ' アプリケーション設定ファイル指定
        Dim Inifile As String
        Inifile = System.IO.Directory.GetCurrentDirectory()
        If Inifile.EndsWith("\") Then
            Inifile = Inifile & "MT4BackTestTool.ini"
        Else
            Inifile = Inifile & "\" & "MT4BackTestTool.ini"
        End If

        ' アプリケーション設定ファイル内容書込み
        sw = New StreamWriter(Inifile, False, System.Text.Encoding.Default)
        Try
            ' 作業フォルダ
            sw.WriteLine(WorkPath)

            ' 実行期間設定
            If Kikan1.Checked Then : ss = "1" : Else : ss = "0" : End If
            If Kikan2.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            If Kikan3.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            If Kikan4.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            If Kikan5.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            If Kikan6.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            If Kikan7.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            sw.WriteLine(ss)

            ' テストモード設定
            If Model1.Checked Then
                ss = "1"
            ElseIf Model2.Checked = True Then
                ss = "2"
            Else
                ss = "3"
            End If
            sw.WriteLine(ss)

            ' テスト期間
            If CheckDate1.Checked Then
                ss = "1"
            Else
                ss = "0"
            End If
            sw.WriteLine(ss)
            ' ToShortDateString follows the current culture, so the date format in the file
            ' depends on the machine. DataLoad's CDate reads it back under the same culture.
            ss = OpenDate1.Value.ToShortDateString
            sw.WriteLine(ss)
            ss = CloseDate1.Value.ToShortDateString
            sw.WriteLine(ss)
            ' テスト期間２
            If CheckDate2.Checked Then
                ss = "1"
            Else
                ss = "0"
            End If
            sw.WriteLine(ss)
            ss = OpenDate2.Value.ToShortDateString
            sw.WriteLine(ss)
            ss = CloseDate2.Value.ToShortDateString
            sw.WriteLine(ss)
            ' テスト期間３
            If CheckDate3.Checked Then
                ss = "1"
            Else
                ss = "0"
            End If
            sw.WriteLine(ss)
            ss = OpenDate3.Value.ToShortDateString
            sw.WriteLine(ss)
            ss = CloseDate3.Value.ToShortDateString
            sw.WriteLine(ss)
            ' テスト期間４
            If CheckDate4.Checked Then
                ss = "1"
            Else
                ss = "0"
            End If
            sw.WriteLine(ss)
            ss = OpenDate4.Value.ToShortDateString
            sw.WriteLine(ss)
            ss = CloseDate4.Value.ToShortDateString
            sw.WriteLine(ss)
            ' テスト期間５
            If CheckDate5.Checked Then
                ss = "1"
            Else
                ss = "0"
            End If
            sw.WriteLine(ss)
            ss = OpenDate5.Value.ToShortDateString
            sw.WriteLine(ss)
            ss = CloseDate5.Value.ToShortDateString
            sw.WriteLine(ss)
            ' 最適化設定
            If CheckOptim1.Checked Then : ss = "1" : Else : ss = "0" : End If
            If CheckOptim2.Checked Then : ss = ss & "1" : Else : ss = ss & "0" : End If
            sw.WriteLine(ss)

            ' MT4実行フォルダ
            ss = MT4Folder.Text
            sw.WriteLine(ss)

            ' MT4 Dataフォルダ
            ss = MT4DataFolder.Text
            sw.WriteLine(ss)

            ' MT4 Testerフォルダ
            ss = MT4TesterFolder.Text
            sw.WriteLine(ss)

            ' ReportFolder
            ss = ReportFolder.Text
            sw.WriteLine(ss)

            ' MT4 オプション
            ss = MT4Option.Text
            sw.WriteLine(ss)

            ' サブフォルダ作成
            If CheckBox1.Checked Then
                ss = "1"
                sw.WriteLine(ss)
            Else
                ss = "0"
                sw.WriteLine(ss)
            End If

            ' Closing here completes the settings file before SaveSymbol runs, so a failure there
            ' does not leave it half written.
            sw.Close()

            ' 通貨ペア設定保存
            If Not NewUser Then SaveSymbol()

        Catch Ex As Exception
            ' Errorの場合はメッセージ表示
            MessageBox.Show("設定ファイル保存中にエラーが発生しました。" & Ex.Message, "通知")
            sw.Close()
            Exit Sub
        End Try

        Me.Close()
    End Sub

    Private Function UpdateParaFile(ByVal sourceFile As String, ByVal targetFile As String) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' TestOption needs at least 13 entries, indexes 0 to 12, and the file lines follow the order
    ''' below, not the index order. Returns 0 on success and -1 after showing a message. The path
    ''' relies on MT4Folder3 ending in a backslash, as DataLoad ensures.
    ''' </summary>
    Private Function MakeOptionFile(ByVal TestOption As String()) As Integer
        Dim RtnCode As Integer
        Dim MT4OptionFile As String
        Dim sw As StreamWriter
        Dim Ex As Exception

        MT4OptionFile = MT4Folder3 & "MT4BackTest.txt"
        RtnCode = 0

        Try
            ' オプションファイル作成
            sw = New StreamWriter(MT4OptionFile, False, System.Text.Encoding.Default)
            sw.WriteLine("; start strategy tester")
            sw.WriteLine("TestExpert=" & TestOption(0))
            sw.WriteLine("TestExpertParameters=" & TestOption(1))
            sw.WriteLine("TestSymbol=" & TestOption(2))
            sw.WriteLine("TestPeriod=" & TestOption(3))
            sw.WriteLine("TestModel=" & TestOption(4))
            ' In Visual Basic, comparing a string with Nothing treats Nothing as "", so both
            ' Nothing and an empty string leave out the TestSpread line.
            If TestOption(12) <> Nothing Then
                sw.WriteLine("TestSpread=" & TestOption(12))
            End If
            sw.WriteLine("TestOptimization=" & TestOption(5))
            sw.WriteLine("TestDateEnable=" & TestOption(6))
            sw.WriteLine("TestFromDate=" & TestOption(7))
            sw.WriteLine("TestToDate=" & TestOption(8))
            sw.WriteLine("TestReport=" & TestOption(9))
            sw.WriteLine("TestReplaceReport=" & TestOption(10))
            sw.WriteLine("TestShutdownTerminal=" & TestOption(11))
            sw.Close()
        Catch Ex
            ' エラーの場合
            MessageBox.Show("テスト設定ファイル保存中にエラーが発生しました。" & Ex.Message, "通知")
            RtnCode = -1
        End Try

        Return (RtnCode)

    End Function

    ''' <summary>
    ''' Rewrites a parameter file in place. Each line whose key matches a column name of dr gets
    ''' that column's value, and every other line is copied unchanged. Returns -1 when the file does
    ''' not exist or cannot be rewritten.
    ''' </summary>
    Private Function UpdateOptionFile(ByVal dr As DataRow, ByVal SetFileName As String) As Integer
        Dim i As Integer
        Dim tmp As String
        Dim sr As StreamReader
        Dim sw As StreamWriter
        Dim RetCode As Integer
        Dim Ex As Exception
        Dim WorkFileName As String
        Dim hs As Hashtable
        Dim Key As String
        Dim keypos As Integer

        ' The work file is relative to the current directory. It is rebuilt on each call and then
        ' copied over SetFileName.
        WorkFileName = ".\Work.set"
        hs = New Hashtable
        RetCode = 0

        ' Keys are the trimmed column names and values are the row's cells. Hashtable compares
        ' keys case-sensitively, so "Lots" does not match "lots".
        For i = 0 To dr.Table.Columns.Count - 1
            hs.Add(dr.Table.Columns(i).ColumnName.ToString().Trim(), dr(i))
        Next

        If Not System.IO.File.Exists(SetFileName) Then
            ' 設定ファイルがない場合はエラーリターン
            RetCode = -1
            Return (RetCode)
        End If

        ' 設定ファイル上書き
        sr = New StreamReader(SetFileName, System.Text.Encoding.Default)
        sw = New StreamWriter(WorkFileName, False, System.Text.Encoding.Default)

        Try
            tmp = sr.ReadLine()

            ' Is Nothing stops only at end of file, so every line reaches the work file that
            ' replaces the original; an empty line has no "=" and is copied as it is.
            Do Until tmp Is Nothing

                ' Blank lines and lines without "=" are copied unchanged.
                If Not tmp.Contains("=") Then
                    sw.WriteLine(tmp)
                    tmp = sr.ReadLine()
                    Continue Do
                End If
                ' = があればキーワードの位置を検索
                keypos = tmp.IndexOf("=")

                ' 設定項目を読み込む
                Key = tmp.Substring(0, keypos).Trim()

                ' 設定項目でない場合の処理
                If Not hs.ContainsKey(Key) Then
                    sw.WriteLine(tmp)
                    tmp = sr.ReadLine()
                    Continue Do
                End If
                ' 設定項目の場合の処理
                sw.WriteLine(Key & "=" & hs(Key))

                tmp = sr.ReadLine()
            Loop

        Catch Ex
            ' エラーの場合
            MessageBox.Show("最適化設定ファイル保存中にエラーが発生しました。" & Ex.Message, "通知")
            sr.Close()
            sw.Close()
            RetCode = -1
            Return (RetCode)
        End Try
        ' Both streams are closed before the copy so the work file is flushed and both files are
        ' released.
        sr.Close()
        sw.Close()

        Try
            ' The third argument allows overwriting, and Work.set stays on disk afterward.
            System.IO.File.Copy(WorkFileName, SetFileName, True)
        Catch Ex
            ' Errorの場合はメッセージ表示
            MessageBox.Show("最適化設定ファイル保存中にエラーが発生しました。" & Ex.Message, "通知")
            RetCode = -1
            Return (RetCode)
        End Try
        Return (RetCode)
    End Function

    ''' <summary>
    ''' Deletes the selected rows from DGTable, skipping the uncommitted new row. DataGridView does
    ''' not allow that row to be removed.
    ''' </summary>
    Private Sub DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDToolStripMenuItem.Click, DToolStripMenuItem1.Click, Button3.Click
        Dim dr As DataGridViewRow

        For Each dr In DGTable.SelectedRows
            If dr.IsNewRow = False Then
                DGTable.Rows.Remove(dr)
            End If
        Next dr

    End Sub

    ''' <summary>
    ''' Clears txt31 to txt36 and reloads the statistic combo lists. When CheckOptim3 is checked,
    ''' the lists get the six-name set with ＤＤ and ＤＤ％; otherwise they get the nine-name set with
    ''' the long, short and overall win rates. The odd-numbered cbo33 to cbo43 keep their own items
    ''' and are reset to index 0.
    ''' </summary>
    Private Sub CheckOptim3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOptim3.CheckedChanged
        Dim StatCbo() As String = New String() {"損益", "取引回数", "ＰＦ", "期待利得", "最大ＤＤ", "相対ＤＤ", "ロング勝率", "ショート勝率", "勝率"}
        Dim StatCbo2() As String = New String() {"損益", "取引回数", "ＰＦ", "期待利得", "最大ＤＤ", "相対ＤＤ", "ロング勝率", "ショート勝率", "勝率"}
        Dim StatCbo3() As String = New String() {"損益", "取引回数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"}
        Dim StatCbo4() As String = New String() {"損益", "取引回数", "ＰＦ", "期待利得", "ＤＤ", "ＤＤ％"}

        ' The text boxes are cleared first so an old value cannot stay next to a list that has
        ' just been swapped.
        txt31.Text = ""
        txt32.Text = ""
        txt33.Text = ""
        txt34.Text = ""
        txt35.Text = ""
        txt36.Text = ""
        ' The even-numbered cbo32 to cbo42 get the same list and are left with no selection, so
        ' the user has to choose again after each toggle.
        If CheckOptim3.Checked Then
            cbo32.Items.Clear()
            cbo32.Items.AddRange(StatCbo3)
            cbo32.SelectedIndex = -1
            cbo34.Items.Clear()
            cbo34.Items.AddRange(StatCbo3)
            cbo34.SelectedIndex = -1
            cbo36.Items.Clear()
            cbo36.Items.AddRange(StatCbo3)
            cbo36.SelectedIndex = -1
            cbo38.Items.Clear()
            cbo38.Items.AddRange(StatCbo3)
            cbo38.SelectedIndex = -1
            cbo40.Items.Clear()
            cbo40.Items.AddRange(StatCbo3)
            cbo40.SelectedIndex = -1
            cbo42.Items.Clear()
            cbo42.Items.AddRange(StatCbo3)
            cbo42.SelectedIndex = -1

            cbo33.SelectedIndex = 0
            cbo35.SelectedIndex = 0
            cbo37.SelectedIndex = 0
            cbo39.SelectedIndex = 0
            cbo41.SelectedIndex = 0
            cbo43.SelectedIndex = 0
            cbo44.Items.Clear()
            cbo44.Items.AddRange(StatCbo4)
            cbo45.SelectedIndex = -1
            cbo46.Items.Clear()
            cbo46.Items.AddRange(StatCbo4)
            cbo46.SelectedIndex = -1
            cbo48.Items.Clear()
            cbo48.Items.AddRange(StatCbo4)
            cbo48.SelectedIndex = -1
            cbo45.SelectedIndex = 1
            cbo47.SelectedIndex = 1
            cbo49.SelectedIndex = 1
        Else
            cbo32.Items.Clear()
            cbo32.Items.AddRange(StatCbo)
            cbo32.SelectedIndex = -1
            cbo34.Items.Clear()
            cbo34.Items.AddRange(StatCbo)
            cbo34.SelectedIndex = -1
            cbo36.Items.Clear()
            cbo36.Items.AddRange(StatCbo)
            cbo36.SelectedIndex = -1
            cbo38.Items.Clear()
            cbo38.Items.AddRange(StatCbo)
            cbo38.SelectedIndex = -1
            cbo40.Items.Clear()
            cbo40.Items.AddRange(StatCbo)
            cbo40.SelectedIndex = -1
            cbo42.Items.Clear()
            cbo42.Items.AddRange(StatCbo)
            cbo42.SelectedIndex = -1

            cbo33.SelectedIndex = 0
            cbo35.SelectedIndex = 0
            cbo37.SelectedIndex = 0
            cbo39.SelectedIndex = 0
            cbo41.SelectedIndex = 0
            cbo43.SelectedIndex = 0
            cbo44.Items.Clear()
            cbo44.Items.AddRange(StatCbo2)
            cbo45.SelectedIndex = -1
            cbo46.Items.Clear()
            cbo46.Items.AddRange(StatCbo2)
            cbo46.SelectedIndex = -1
            cbo48.Items.Clear()
            cbo48.Items.AddRange(StatCbo2)
            cbo48.SelectedIndex = -1
            cbo45.SelectedIndex = 1
            cbo47.SelectedIndex = 1
            cbo49.SelectedIndex = 1
        End If

    End Sub


End Class
