' Runs a batch of MetaTrader 4 back tests from the form's settings. It launches terminal.exe once
' per combination and optionally chains a run's results into the next run's parameters. It first
' collects the chosen expert files, currency pairs, timeframes, tester model and up to five date
' ranges, stopping with a notice if the input is invalid. Then it nests loops over expert, pair,
' timeframe, period pass, condition row p of DGTable and carried result q. Each run gets a
' settings file and its .htm/.gif report is moved into the results folder. The inProcess flag, the
' optional log writer and the JTable/YTable pair hold the state shared across iterations.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread and blocks it for each terminal run. Every setup error ends the run
    ''' with a message box before any test starts.
    ''' </summary>
    Private Sub TestStart()
        Dim EANameArray As New ArrayList   '実行テスタ選択リスト
        Dim EAName As String
        Dim PairArray As New ArrayList    '実行通貨ペア選択リスト(MT4用)
        ' Filled in step with PairArray in grid mode, so index jt in both lists refers to the same
        ' grid row.
        Dim TargetArray As New ArrayList   '実行通貨ペア選択リスト(テスト用)
        Dim KikanArray As New ArrayList       '実行時間足選択リスト
        ' Slots 0 to 4 hold periods 1 to 5; each flag is set only when that period's box is
        ' checked and its dates are valid.
        Dim CheckDateArray(5) As Boolean   '実施期間有効フラグ　TRUE:有効
        Dim CheckDateFrom(5) As String        '対象期間開始日付配列
        Dim CheckDateTo(5) As String          '対象期間終了日配列
        ' Slot layout: 0 expert name, 1 parameter file, 2 pair, 3 timeframe, 4 model, 5
        ' optimization flag, 6 date flag, 7 and 8 dates, 9 report path, 10 and 11 fixed "true", 12
        ' test pair.
        Dim TmpItemArray(13) As String   'パラメータ設定ファイル作成用一時配列
        Dim ReportList() As String    '結果保存用サブフォルダ名称リスト配列
        ' Slots 0 to 2 are loaded from DGTable columns 12 to 14 and passed to the sort functions.
        Dim ResultList(3) As String    'パラメータファイル順位付保存順格納用配列
        Dim DateTemp As New DateTime
        Dim ITable As New DataTable   '集計用一時テーブル
        ' Collects the results of every run of the current condition row p; at the next row it
        ' becomes YTable and a new JTable is started.
        Dim JTable As New DataTable  '結果テーブル
        Dim ZTable As New DataTable
        ' Holds the previous row's results, sorted and cut to MaxRows, whose rows are written back
        ' into the next parameter file.
        Dim YTable As New DataTable
        Dim ParaFileName As String = ""
        Dim KTable As New DataTable
        Dim HTable As New DataTable
        Dim LogFileName As String
        Dim TempText As String = ""
        Dim TesterModel As Integer
        ' Loaded from DGTable column 5 inside the q loop, so when row p starts it still holds row
        ' p-1's limit.
        Dim MaxRows As Integer
        ' Number of runs for the current condition row: 1 for row 0, otherwise the number of
        ' carried result rows.
        Dim v As Integer
        Dim sw As System.IO.StreamWriter = Nothing

        ' Taken once, so the results folder name reflects the start time and not the time of each
        ' run.
        DateTemp = System.DateTime.Now
        Dim MyStart As Integer
        Dim MyFinish As Integer
        Dim FolderName As String = ""
        Try
            ' ZTable and ITable share seven columns: condition, profit, trade count, profit
            ' factor, expected payoff, drawdown and drawdown percent.
            ZTable.Columns.Add("条件", GetType(String))
            ZTable.Columns.Add("損益", GetType(Double))
            ZTable.Columns.Add("取引回数", GetType(Integer))
            ZTable.Columns.Add("ＰＦ", GetType(Double))
            ZTable.Columns.Add("期待利得", GetType(Double))
            ZTable.Columns.Add("ＤＤ", GetType(Double))
            ZTable.Columns.Add("ＤＤ％", GetType(Double))

            ITable.Columns.Add("条件", GetType(String))
            ITable.Columns.Add("損益", GetType(Double))
            ITable.Columns.Add("取引回数", GetType(Integer))
            ITable.Columns.Add("ＰＦ", GetType(Double))
            ITable.Columns.Add("期待利得", GetType(Double))
            ITable.Columns.Add("ＤＤ", GetType(Double))
            ITable.Columns.Add("ＤＤ％", GetType(Double))

            ' KTable and HTable add long, short and overall win rate and average holding period.
            ' ITable and HTable are only cloned as schemas for JTable, depending on the
            ' optimization flag.
            KTable.Columns.Add("条件", GetType(String))
            KTable.Columns.Add("損益", GetType(Double))
            KTable.Columns.Add("取引回数", GetType(Integer))
            KTable.Columns.Add("ＰＦ", GetType(Double))
            KTable.Columns.Add("期待利得", GetType(Double))
            KTable.Columns.Add("ＤＤ", GetType(Double))
            KTable.Columns.Add("ＤＤ％", GetType(Double))
            KTable.Columns.Add("ロング勝率", GetType(Double))
            KTable.Columns.Add("ショート勝率", GetType(Double))
            KTable.Columns.Add("勝率", GetType(Double))
            KTable.Columns.Add("平均保有期間", GetType(Double))

            HTable.Columns.Add("条件", GetType(String))
            HTable.Columns.Add("損益", GetType(Double))
            HTable.Columns.Add("取引回数", GetType(Integer))
            HTable.Columns.Add("ＰＦ", GetType(Double))
            HTable.Columns.Add("期待利得", GetType(Double))
            HTable.Columns.Add("ＤＤ", GetType(Double))
            HTable.Columns.Add("ＤＤ％", GetType(Double))
            HTable.Columns.Add("ロング勝率", GetType(Double))
            HTable.Columns.Add("ショート勝率", GetType(Double))
            HTable.Columns.Add("勝率", GetType(Double))
            HTable.Columns.Add("平均保有期間", GetType(Double))

            Dim SelectItem As Object
            ' Each checked item is stored as text; later code strips its last four characters to
            ' get the expert name.
            For Each SelectItem In EAList.CheckedItems

                '選択された要素を追加する
                EANameArray.Add(SelectItem.ToString)

            Next
            ' SymbolPair2 is used when visible, otherwise the SymbolPair grid; only grid mode
            ' fills TargetArray.
            If SymbolPair2.Visible = True Then   '複数選択が有効の時
                For Each SelectItem In SymbolPair2.CheckedItems
                    '選択された要素を追加する
                    PairArray.Add(SelectItem.ToString)
                Next
            Else
                ' The last grid row is not read. A row counts as selected when its first cell
                ' equals 1; its cell 1 goes to PairArray and cell 2 to TargetArray.
                For i As Integer = 0 To SymbolPair.Rows.Count - 2
                    If SymbolPair.Rows(i).Cells(0).Value = 1 Then
                        PairArray.Add(SymbolPair.Rows(i).Cells(1).Value.ToString)
                        TargetArray.Add(SymbolPair.Rows(i).Cells(2).Value.ToString)
                    End If
                Next
            End If
            ' Timeframes are added in fixed order M1, M5, M15, M30, H1, H4, D1, which is also the
            ' order the runs happen.
            If Kikan1.Checked = True Then
                KikanArray.Add("M1")
                MyStart = 1 '最大期間取得
            End If
            If Kikan2.Checked = True Then
                KikanArray.Add("M5")
                MyStart = MyStart + 1
            End If
            If Kikan3.Checked = True Then
                KikanArray.Add("M15")
                MyStart = MyStart + 1
            End If
            If Kikan4.Checked = True Then
                KikanArray.Add("M30")
                MyStart = MyStart + 1

            End If
            If Kikan5.Checked = True Then
                KikanArray.Add("H1")
                MyStart = MyStart + 1

            End If
            If Kikan6.Checked = True Then
                KikanArray.Add("H4")
                MyStart = MyStart + 1

            End If
            If Kikan7.Checked = True Then
                KikanArray.Add("D1")
                MyStart = MyStart + 1
            End If
            ' With no timeframe the loops would run nothing, so the run stops here.
            If KikanArray.Count = 0 Then
                MessageBox.Show("対象時間足が選択されていません。", "通知")
                Exit Sub
            End If

            ' If several model options are checked the last one wins; with none, the model stays
            ' 0.
            If Model1.Checked = True Then           '通常
                TesterModel = 0
            End If
            If Model2.Checked = True Then     'パフォーマンス重視
                TesterModel = 1
            End If
            If Model3.Checked = True Then  '最適化向け
                TesterModel = 2
            End If

            CheckDateFrom(0) = ""
            CheckDateTo(0) = ""
            ' Dates are built as yyyy.MM.dd with zero padding, so plain string comparison orders
            ' them correctly.
            CheckDateFrom(0) = OpenDate1.Value.ToString("yyyy")
            CheckDateFrom(0) = CheckDateFrom(0) & "." & OpenDate1.Value.ToString("MM")
            CheckDateFrom(0) = CheckDateFrom(0) & "." & OpenDate1.Value.ToString("dd")
            CheckDateTo(0) = CloseDate1.Value.ToString("yyyy")
            CheckDateTo(0) = CheckDateTo(0) & "." & CloseDate1.Value.ToString("MM")
            CheckDateTo(0) = CheckDateTo(0) & "." & CloseDate1.Value.ToString("dd")
            If CheckDate1.Checked = True Then '期間１実行する
                CheckDateArray(0) = True
                ' MyFinish is the position of the last checked period. Pass n below reads slot n,
                ' so the passes cover slots 0 to MyFinish-1 and skip the unchecked ones.
                MyFinish = 1 '最大期間取得
                ' String comparison works because every part is fixed width: "2.10" style values
                ' never occur, only "yyyy.MM.dd". A start later than the end stops the whole run.
                If CheckDateFrom(0) > CheckDateTo(0) Then
                    MessageBox.Show("期間１の日付が正しくありません。", "通知")
                    Exit Sub
                End If
            Else
                CheckDateArray(0) = False
            End If

            CheckDateFrom(1) = OpenDate2.Value.ToString("yyyy")
            CheckDateFrom(1) = CheckDateFrom(1) & "." & OpenDate2.Value.ToString("MM")
            CheckDateFrom(1) = CheckDateFrom(1) & "." & OpenDate2.Value.ToString("dd")
            CheckDateTo(1) = CloseDate2.Value.ToString("yyyy")
            CheckDateTo(1) = CheckDateTo(1) & "." & CloseDate2.Value.ToString("MM")
            CheckDateTo(1) = CheckDateTo(1) & "." & CloseDate2.Value.ToString("dd")

            If CheckDate2.Checked = True Then '期間２実行する
                CheckDateArray(1) = True
                MyFinish = 2 '最大期間取得
                If CheckDateFrom(1) > CheckDateTo(1) Then
                    MessageBox.Show("期間２の日付が正しくありません。", "通知")
                    Exit Sub
                End If

            Else
                CheckDateArray(1) = False
            End If

            CheckDateFrom(2) = OpenDate3.Value.ToString("yyyy")
            CheckDateFrom(2) = CheckDateFrom(2) & "." & OpenDate3.Value.ToString("MM")
            CheckDateFrom(2) = CheckDateFrom(2) & "." & OpenDate3.Value.ToString("dd")
            CheckDateTo(2) = CloseDate3.Value.ToString("yyyy")
            CheckDateTo(2) = CheckDateTo(2) & "." & CloseDate3.Value.ToString("MM")
            CheckDateTo(2) = CheckDateTo(2) & "." & CloseDate3.Value.ToString("dd")
            If CheckDate3.Checked = True Then '期間３実行する
                CheckDateArray(2) = True
                MyFinish = 3 '最大期間取得
                If CheckDateFrom(2) > CheckDateTo(2) Then
                    MessageBox.Show("期間３の日付が正しくありません。", "通知")
                    Exit Sub
                End If

            Else
                CheckDateArray(2) = False
            End If

            CheckDateFrom(3) = OpenDate4.Value.ToString("yyyy")
            CheckDateFrom(3) = CheckDateFrom(3) & "." & OpenDate4.Value.ToString("MM")
            CheckDateFrom(3) = CheckDateFrom(3) & "." & OpenDate4.Value.ToString("dd")
            CheckDateTo(3) = CloseDate4.Value.ToString("yyyy")
            CheckDateTo(3) = CheckDateTo(3) & "." & CloseDate4.Value.ToString("MM")
            CheckDateTo(3) = CheckDateTo(3) & "." & CloseDate4.Value.ToString("dd")
            If CheckDate4.Checked = True Then '期間４実行する

                CheckDateArray(3) = True
                MyFinish = 4 '最大期間取得
                If CheckDateFrom(3) > CheckDateTo(3) Then
                    MessageBox.Show("期間４の日付が正しくありません。", "通知")
                    Exit Sub
                End If

            Else
                CheckDateArray(3) = False
            End If

            CheckDateFrom(4) = OpenDate5.Value.ToString("yyyy")
            CheckDateFrom(4) = CheckDateFrom(4) & "." & OpenDate5.Value.ToString("MM")
            CheckDateFrom(4) = CheckDateFrom(4) & "." & OpenDate5.Value.ToString("dd")
            CheckDateTo(4) = CloseDate5.Value.ToString("yyyy")
            CheckDateTo(4) = CheckDateTo(4) & "." & CloseDate5.Value.ToString("MM")
            CheckDateTo(4) = CheckDateTo(4) & "." & CloseDate5.Value.ToString("dd")
            If CheckDate5.Checked = True Then '期間５実行する

                CheckDateArray(4) = True
                MyFinish = 5 '最大期間取得
                If CheckDateFrom(4) > CheckDateTo(4) Then
                    MessageBox.Show("期間５の日付が正しくありません。", "通知")
                    Exit Sub
                End If

            Else
                CheckDateArray(4) = False
            End If

        Catch ex As Exception
            ' Any exception while reading the settings cancels the run before folders, log or
            ' terminal are touched.
            MessageBox.Show("実行条件設定中にエラーが発生しました。" & ex.Message, "通知")
            Exit Sub
        End Try

        ' inProcess must be True to start. It is checked again after each terminal run.
        If inProcess = False Then Exit Sub

        ' The folder name is only built when CheckBox1 is checked; otherwise FolderName stays
        ' empty and no log file is written.
        If CheckBox1.Checked = True Then   '結果保存サブフォルダを作成する
            Try
                ReportList = New String(6) {}

                ' The name is four-digit year, two-digit month and day, an underscore, then
                ' two-digit hour, minute and second, so folders sort by start time.
                ReportList(0) = DateTemp.Year.ToString("0000")
                ReportList(1) = DateTemp.Month.ToString("00")
                ReportList(2) = DateTemp.Day.ToString("00")
                ReportList(3) = "_"
                ReportList(4) = DateTemp.Hour.ToString("00")
                ReportList(5) = DateTemp.Minute.ToString("00")
                ReportList(6) = DateTemp.Second.ToString("00")
                FolderName = String.Concat(ReportList)
                ' The directory is created only when MakeSubFolder is set; FolderName is still
                ' used for the log name either way.
                If MakeSubFolder = True Then
                    If Not System.IO.Directory.Exists(MT4Folder4 & FolderName) Then   'フォルダーが存在しないときは、
                        System.IO.Directory.CreateDirectory(MT4Folder4 & FolderName) 'フォルダを作成する
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("結果保存用サブフォルダ作成中にエラーが発生しました。" & ex.Message, "通知")
                Exit Sub
            End Try
        End If

        LogFileName = ""
        ' The log sits next to the results folder as FolderName.log, and only when MT4Folder4 is
        ' not a bare backslash and a folder name exists.
        If Not (MT4Folder4.Trim = "\") And Not (FolderName.Trim = "") Then
            LogFileName = MT4Folder4 & FolderName & ".log"
        End If
        If LogFileName <> "" Then
            ' The file is overwritten and uses the system's default encoding. sw stays Nothing
            ' without a log, so every write and close is guarded by LogFileName.
            sw = New System.IO.StreamWriter(LogFileName, False, System.Text.Encoding.Default)
        End If
        Dim TestIni As New ProcessStartInfo 'テスト起動設定
        Dim RtnCode As Integer

        Dim ParaFiles As System.IO.DirectoryInfo
        Dim TestFile As System.IO.FileInfo
        Dim num As Integer '期間数
        Dim SortTarget As String   '条件の比較基準項目名
        Dim SortTaisho As String = ""
        Dim SortItem(6) As String         '最適化条件用
        For i As Integer = 0 To EANameArray.Count - 1
            ' Only the file name part is kept and logged; the loop below builds its search
            ' patterns from it.
            EAName = Path.GetFileName(EANameArray(i).ToString)
            If LogFileName <> "" Then
                TempText = EAName
                sw.WriteLine(TempText)
            End If
            Dim rowcount As Integer 'num回数分繰り返す(最適化無の時1固定,有の時設定数分)
            ' With chained optimization every DGTable row is one step of the chain; without it
            ' there is a single step.
            If CheckOptim2.Checked = True Then
                rowcount = DGTable.Rows.Count

            Else
                rowcount = 1
            End If

            ' Log lines are indented two spaces per level: expert, pair, timeframe, then period or
            ' condition details.
            For jt As Integer = 0 To PairArray.Count - 1
                If LogFileName <> "" Then
                    TempText = "  " & PairArray(jt).Trim
                    sw.WriteLine(TempText)
                End If
                '各ファイルのテストを実行する

                ParaFiles = New DirectoryInfo(MT4Folder3)  '結果ファイルフォルダーの設定

                ' Files named "<expert>_<pair>*.set" in MT4Folder3 are listed first; for "Foo.ex4"
                ' and "EURUSD" the pattern is "Foo_EURUSD*.set".
                ParaFilelist.Items.Clear()
                For Each TestFile In ParaFiles.GetFiles(Path.GetFileNameWithoutExtension(MT4Folder3 & EAName) _
                    & "_" & PairArray(jt).Trim & "*.set")
                    ParaFilelist.Items.Add(Path.GetFileName(TestFile.Name))
                Next
                ' With no pair-specific file, any "<expert>*.set" file is accepted instead.
                If ParaFilelist.Items.Count = 0 Then
                    For Each TestFile In ParaFiles.GetFiles(Path.GetFileNameWithoutExtension(MT4Folder3 & EAName) _
                        & "*.set")
                        ParaFilelist.Items.Add(Path.GetFileName(TestFile.Name))
                    Next
                End If
                ' With no parameter file at all, the remaining pairs of this expert are skipped
                ' and the loop moves on to the next expert.
                If ParaFilelist.Items.Count = 0 Then Exit For
                ' After sorting, condition row p uses the p-th file of the list, so file names
                ' decide which parameter file each chain step uses.
                ParaFilelist.Sorted = True '並び替える

                For t As Integer = 0 To KikanArray.Count - 1
                    If LogFileName <> "" Then
                        TempText = "    " & KikanArray(t).Trim
                        sw.WriteLine(TempText)
                    End If

                    ' Example: periods 1 and 3 checked gives MyFinish 3 and passes 0 to 2, with
                    ' pass 1 skipped. With no period checked, one pass runs without a date range.
                    ' Chained optimization always uses one pass because its periods come from
                    ' DGTable column 1.
                    num = MyFinish '繰越用ループ回数の初期化
                    If CheckOptim2.Checked = True Or num = 0 Then
                        num = 1
                    End If

                    For n As Integer = 0 To num - 1
                        ' With no period checked MyFinish is 0, so pass 0 still runs with its date
                        ' flag false.
                        If CheckOptim2.Checked = False And MyFinish > 0 And CheckDateArray(n) = False Then Continue For
                        If CheckOptim2.Checked = True Then  '最適化がある時
                            ' Every condition row is logged before the chain starts: period,
                            ' optimization mark "O", carry basis, sort order and row count.
                            For o As Integer = 0 To rowcount - 1
                                If LogFileName <> "" Then
                                    TempText = "        繰り返し条件" & (o + 1).ToString & " 対象期間:" & DGTable(1, o).Value.ToString
                                    If DGTable(2, o).Value.ToString = "O" Then
                                        TempText = TempText & " 最適化:有"
                                    Else
                                        TempText = TempText & " 最適化:無"
                                    End If
                                    TempText = TempText & " 繰越基準:" & DGTable(3, o).Value.ToString
                                    TempText = TempText & " ソート順:" & DGTable(4, o).Value.ToString
                                    TempText = TempText & " 対象行数:" & DGTable(5, o).Value.ToString
                                    sw.WriteLine(TempText)
                                End If
                            Next
                        Else
                            If LogFileName <> "" Then
                                TempText = "      期間その" & (n + 1).ToString
                                sw.WriteLine(TempText)
                            End If
                        End If

                        ' Each step p depends on the results collected in step p-1, so the rows
                        ' must run in order.
                        For p As Integer = 0 To rowcount - 1

                            ' The first step always runs exactly once with the unchanged parameter
                            ' file.
                            If p = 0 Then   '最初の一回(現在は最適化は1行目のみのため)
                                v = 1
                                JTable = New DataTable
                            ElseIf p > 0 Then  'OR 2行目以降の時
                                ' SortTaisho, SortItem and ResultList still hold the previous
                                ' row's settings here, so the previous results are sorted by the
                                ' rules of the row that produced them.
                                YTable = JTable
                                JTable = New DataTable

                                If CheckOptim2.Checked = True Then   '最適化が有る時
                                    If YTable.Rows.Count > 0 Then
                                        If LogFileName <> "" Then
                                            TempText = "        繰り返し" & (p).ToString & "回目 対象数 " & _
                                                YTable.Rows.Count.ToString & "件中 繰越"
                                        End If

                                        ' The "O" mark selects the optimization result sort; any
                                        ' other value uses the plain result sort.
                                        If SortTaisho = "O" Then
                                            YTable = SortResultOptArray(YTable, SortItem, ResultList)
                                        Else
                                            YTable = SortResultArray(YTable, SortItem, ResultList)
                                        End If
                                    Else
                                        If LogFileName <> "" Then
                                            TempText = "        繰り返し" & (p).ToString & "回目 対象数 " & _
                                                "0件中 繰越"
                                        End If
                                    End If
                                    ' Example: 40 carried results with MaxRows 10 gives 10 runs.
                                    ' With 0 results v is 0, this row runs nothing and every later
                                    ' row also gets an empty table.
                                    v = YTable.Rows.Count
                                    If v > MaxRows Then
                                        v = MaxRows
                                    End If
                                    If LogFileName <> "" Then
                                        TempText = TempText & v.ToString & "件"
                                        sw.WriteLine(TempText)
                                    End If

                                End If
                            End If
                            ' Also runs for p = 0 without optimization, where v is 1 and q is 0.
                            For q As Integer = 0 To v - 1
                                lbl34.Text = EANameArray(i).Trim & " " & PairArray(jt).Trim & " " & _
                                    KikanArray(t).Trim & " " & (p + 1) & "行目 " & (q + 1) & _
                                    "/" & v

                                If CheckOptim2.Checked = True Then   '繰り返し最適化がある時

                                    ' Columns 1 to 14 of row p supply the period name, the "O"
                                    ' mark, the row limit, six sort items and three result list
                                    ' entries used for the next step.
                                    SortTarget = DGTable(1, p).Value '対象期間をソート条件にする
                                    SortTaisho = DGTable(2, p).Value
                                    MaxRows = DGTable(5, p).Value '最大行数
                                    SortItem(0) = DGTable(6, p).Value
                                    SortItem(1) = DGTable(7, p).Value
                                    SortItem(2) = DGTable(8, p).Value
                                    SortItem(3) = DGTable(9, p).Value
                                    SortItem(4) = DGTable(10, p).Value
                                    SortItem(5) = DGTable(11, p).Value
                                    ResultList(0) = DGTable(12, p).Value
                                    ResultList(1) = DGTable(13, p).Value
                                    ResultList(2) = DGTable(14, p).Value

                                    ' For p > 0 the q-th carried result row is written into this
                                    ' row's parameter file before the test reads it. The path
                                    ' joins MT4Folder3 with or without a trailing backslash.
                                    If p > 0 Then  'でコピーする 最初の行はやる必要なし(該当行が直前の対象期間のすべてに反映不要)
                                        'MT4にテストさせるとき用の結果を返す
                                        If MT4Folder3.EndsWith("\") Then
                                            RtnCode = UpdateOptionFile(YTable.Rows(q), MT4Folder3 & ParaFilelist.Items(p).ToString.Trim)
                                        Else
                                            RtnCode = UpdateOptionFile(YTable.Rows(q), MT4Folder3 & "\" & ParaFilelist.Items(p).ToString.Trim)
                                        End If
                                    End If


                                    ' Drops the last four characters, for example "Foo.ex4"
                                    ' becomes "Foo".
                                    TmpItemArray(0) = EANameArray(i).ToString.Substring(0, EANameArray(i).ToString.Length - 4) 'テスタMT4名+「.」分は除く
                                    TmpItemArray(1) = ParaFilelist.Items(p).ToString
                                    TmpItemArray(2) = PairArray(jt).Trim
                                    TmpItemArray(3) = KikanArray(t).Trim
                                    TmpItemArray(4) = TesterModel.ToString

                                    ' In chained mode the optimization flag follows this row's "O"
                                    ' mark, not CheckOptim1.
                                    If SortTaisho = "O" Then  '最適化結果アリの時
                                        TmpItemArray(5) = "true"
                                    Else
                                        TmpItemArray(5) = "false"
                                    End If

                                    ' Only the exact names 期間1 to 期間5 select a date range; any
                                    ' other value runs without dates and leaves the dates out of
                                    ' the report name.
                                    Select Case SortTarget '日付を設定する
                                        Case "期間1"
                                            TmpItemArray(6) = "true" '期間１
                                            TmpItemArray(7) = CheckDateFrom(0)
                                            TmpItemArray(8) = CheckDateTo(0)
                                        Case "期間2"
                                            TmpItemArray(6) = "true" '期間２
                                            TmpItemArray(7) = CheckDateFrom(1)
                                            TmpItemArray(8) = CheckDateTo(1)
                                        Case "期間3"
                                            TmpItemArray(6) = "true" '期間３
                                            TmpItemArray(7) = CheckDateFrom(2)
                                            TmpItemArray(8) = CheckDateTo(2)
                                        Case "期間4"
                                            TmpItemArray(6) = "true" '期間４
                                            TmpItemArray(7) = CheckDateFrom(3)
                                            TmpItemArray(8) = CheckDateTo(3)
                                        Case "期間5"
                                            TmpItemArray(6) = "true" '期間５
                                            TmpItemArray(7) = CheckDateFrom(4)
                                            TmpItemArray(8) = CheckDateTo(4)
                                        Case Else    '無効な時
                                            TmpItemArray(6) = "false"
                                            TmpItemArray(7) = ""
                                            TmpItemArray(8) = ""
                                    End Select

                                    ' Names follow
                                    ' "<p+1>_[OptimizationReport_]<expert>_<pair>_<tf>_[<from>-<to>_]<q>.htm".
                                    ' Example: p 0, "Foo.ex4", EURUSD, H1, q 0, no dates, no
                                    ' optimization gives "001_Foo_EURUSD_H1_0.htm".
                                    If SortTaisho = "O" Then
                                        If TmpItemArray(6) = "false" Then
                                            ParaFileName = (p + 1).ToString("000") & "_" & "OptimizationReport_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                    "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & q.ToString & ".htm"
                                        Else
                                            ParaFileName = (p + 1).ToString("000") & "_" & "OptimizationReport_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                    "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & TmpItemArray(7) & "-" & TmpItemArray(8) & _
                                                    "_" & q.ToString & ".htm"
                                        End If
                                    Else
                                        If TmpItemArray(6) = "false" Then
                                            ParaFileName = (p + 1).ToString("000") & "_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                    "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & q.ToString & ".htm"
                                        Else
                                            ParaFileName = (p + 1).ToString("000") & "_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                    "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & TmpItemArray(7) & "-" & TmpItemArray(8) & _
                                                    "_" & q.ToString & ".htm"
                                        End If
                                    End If
                                    ' The report path is relative to the terminal folder; the same
                                    ' name is later looked up under MT4Folder3's files folder.
                                    TmpItemArray(9) = "tester\files\" & ParaFileName
                                    TmpItemArray(10) = "true"
                                    TmpItemArray(11) = "true"
                                    ' The test pair is set only in grid mode; otherwise slot 12
                                    ' keeps whatever value it already held.
                                    If SymbolPair2.Visible = False Then TmpItemArray(12) = TargetArray(jt).Trim
                                    RtnCode = MakeOptionFile(TmpItemArray)
                                Else
                                    '作成する設定ファイルの項目を配列に設定する
                                    TmpItemArray(0) = EANameArray(i).ToString.Substring(0, EANameArray(i).ToString.Length - 4)
                                    ' Without chaining p is 0, so the first file in the sorted
                                    ' list is always used.
                                    TmpItemArray(1) = ParaFilelist.Items(p).ToString.Trim
                                    TmpItemArray(2) = PairArray(jt).Trim  '通貨ペア
                                    TmpItemArray(3) = KikanArray(t).Trim '時間足
                                    TmpItemArray(4) = TesterModel.ToString

                                    ' Here the optimization flag comes from CheckOptim1 instead of
                                    ' a DGTable row.
                                    If CheckOptim1.Checked = True Then  '最適化が有効の時
                                        TmpItemArray(5) = "true"
                                    Else
                                        TmpItemArray(5) = "false"
                                    End If

                                    ' The date flag and dates come from pass n, which selects one
                                    ' of the five checked periods.
                                    If CheckDateArray(n) = True Then '期間実行する
                                        TmpItemArray(6) = "true"
                                    Else
                                        TmpItemArray(6) = "false"
                                    End If
                                    TmpItemArray(7) = CheckDateFrom(n)
                                    TmpItemArray(8) = CheckDateTo(n)
                                    ' Same naming scheme as the chained branch, with dates from
                                    ' pass n; p+1 is always "001" here.
                                    If CheckOptim1.Checked = True Then  '最適化が有効の時
                                        If CheckDateArray(n) = False Then
                                            ParaFileName = (p + 1).ToString("000") & "_" & "OptimizationReport_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & q.ToString & ".htm"
                                        Else
                                            ParaFileName = (p + 1).ToString("000") & "_" & "OptimizationReport_" & Path.GetFileNameWithoutExtension(EAName) & _
                                                "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & CheckDateFrom(n) & "-" & CheckDateTo(n) & _
                                                    "_" & q.ToString & ".htm"
                                        End If
                                    Else
                                        If CheckDateArray(n) = False Then
                                            ParaFileName = (p + 1).ToString("000") & "_" & Path.GetFileNameWithoutExtension(EAName) & _
                                            "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & q.ToString & ".htm"
                                        Else
                                            ParaFileName = (p + 1).ToString("000") & "_" & Path.GetFileNameWithoutExtension(EAName) & _
                                            "_" & PairArray(jt).Trim & "_" & KikanArray(t).Trim & "_" & CheckDateFrom(n) & "-" & CheckDateTo(n) & _
                                            "_" & q.ToString & ".htm"
                                        End If
                                    End If

                                    TmpItemArray(9) = "tester\files\" & ParaFileName
                                    TmpItemArray(10) = "true"
                                    TmpItemArray(11) = "true"
                                    ' An empty target cell leaves slot 12 unchanged.
                                    If (SymbolPair2.Visible = False) AndAlso (TargetArray(jt).Trim <> "") Then
                                        TmpItemArray(12) = TargetArray(jt).Trim  'テスト通貨ペア
                                    End If
                                    RtnCode = MakeOptionFile(TmpItemArray)
                                End If

                                ' MT4Folder1 and MT4Folder3 are joined directly, so both must end
                                ' with a path separator.
                                TestIni.FileName = MT4Folder1 & "terminal.exe"  'パスを指定する
                                ' Two quoted arguments: the option text from MT4Option and the
                                ' path of MT4BackTest.txt in MT4Folder3.
                                TestIni.Arguments = " """ & MT4Option.Text.Trim & """ " & """" & MT4Folder3.Trim & _
                                    "MT4BackTest.txt""" 'オプション文の設定する

                                Try
                                    ' UseShellExecute must be False for CreateNoWindow to take
                                    ' effect.
                                    TestIni.UseShellExecute = False
                                    TestIni.CreateNoWindow = True
                                    ' WaitForExit makes the runs strictly one after another, so a
                                    ' report exists before it is read and moved.
                                    Dim p1 As Process = Process.Start(TestIni)
                                    p1.WaitForExit()
                                    'MT4の実行
                                Catch ex As Exception
                                    ' A failed start ends the whole batch; the log is closed first
                                    ' so its lines are written out.
                                    MessageBox.Show("テスト中にエラーが発生しました。" & ex.Message, "通知")
                                    If LogFileName <> "" Then
                                        sw.Close()
                                    End If
                                    Exit Sub
                                End Try
                                ' Only chained mode collects results; each run's table is merged
                                ' into JTable for the current row.
                                If CheckOptim2.Checked = True Then

                                    If SortTaisho = "O" Then
                                        ' JTable gets its columns from ITable or HTable on the
                                        ' first run of each row, matching the result kind being
                                        ' read.
                                        If JTable.Columns.Count = 0 Then JTable = ITable.Clone
                                        ZTable = ReadResultOptFile(ZTable, ParaFileName)
                                        ' ZTable and KTable are reused and passed back to the
                                        ' readers on every run.
                                        JTable = MakeJTable(JTable, ZTable)
                                    Else
                                        If JTable.Columns.Count = 0 Then JTable = HTable.Clone
                                        KTable = ReadResultFile(KTable, ParaFileName)
                                        JTable = MakeJTable(JTable, KTable)
                                    End If
                                End If
                                'MT4Folder4の配下にMT4Folder3の結果をコピーする
                                Try
                                    ' Results are moved only when a result folder is set and the
                                    ' report exists; files already at the destination are deleted
                                    ' first so the move does not fail on them.
                                    If MT4Folder4.Trim <> "\" Then
                                        If File.Exists(MT4Folder3 & "files\" & ParaFileName) Then
                                            If MakeSubFolder = True Then
                                                File.Delete(MT4Folder4 & FolderName & "\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm")
                                                File.Delete(MT4Folder4 & FolderName & "\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif")
                                                ' The .gif is moved together with the .htm. If it is
                                                ' missing, File.Move throws and the catch below ends
                                                ' the batch.
                                                File.Move(MT4Folder3 & "files\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm", MT4Folder4 & FolderName & "\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm")
                                                File.Move(MT4Folder3 & "files\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif", MT4Folder4 & FolderName & "\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif")
                                            Else

                                                ' Without a subfolder the files go straight into
                                                ' MT4Folder4.
                                                File.Delete(MT4Folder4 & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm")
                                                File.Delete(MT4Folder4 & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif")
                                                File.Move(MT4Folder3 & "files\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm", MT4Folder4 & Path.GetFileNameWithoutExtension(ParaFileName) & ".htm")
                                                File.Move(MT4Folder3 & "files\" & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif", MT4Folder4 & Path.GetFileNameWithoutExtension(ParaFileName) & ".gif")
                                            End If
                                        End If
                                    End If

                                Catch ex As Exception
                                    MessageBox.Show("結果ファイル保存中にエラーが発生しました。" & ex.Message, "通知")
                                    If LogFileName <> "" Then
                                        sw.Close()
                                    End If
                                    Exit Sub

                                End Try

                                ' Waits three seconds after each run before checking for a stop
                                ' request.
                                System.Threading.Thread.Sleep(3000)
                                ' This is the only point in the loops where queued UI events run,
                                ' so inProcess can change only here and is checked just after.
                                Application.DoEvents()

                                ' A stop request ends the batch after the current run; the log is
                                ' closed before leaving.
                                If inProcess = False Then
                                    If LogFileName <> "" Then
                                        sw.Close()
                                    End If
                                    Exit Sub
                                End If
                            Next
                        Next
                    Next
                Next
            Next

        Next
        ' Reached only when every combination has run; each early exit closes the log itself.
        If LogFileName <> "" Then
            sw.Close()
        End If

    End Sub

End Class
