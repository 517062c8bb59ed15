' Sets up the backtest form when it loads and runs a batch backtest when Start is clicked. On
' load, the first line of an ini file becomes WorkPath, DataLoad fills the controls, and the form
' is cut down to a single tab with optimization hidden and combo defaults chosen. Start checks the
' MT4 folders, the checked EAs, symbols and timeframes, and the .set parameter files in MT4Folder3
' for every EA and symbol pair. After the user confirms, it calls TestStart with the buttons
' locked and inProcess set. It then does what cboEnd selects: show a message, shut down, suspend,
' hibernate or run the End button.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the first line of MT4BackTestTool.ini in the current directory into WorkPath. If the
    ''' file is missing, empty or unreadable, WorkPath stays "".
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LoginForm As LoginForm1 = New LoginForm1
        Dim strPath As String
        Dim strReadLine As String
        NewUser = False
        ' Adds a separator only when one is missing. "C:\Tools" becomes
        ' "C:\Tools\MT4BackTestTool.ini", while a drive root "C:\" already ends with one and is
        ' not doubled.
        strPath = System.IO.Directory.GetCurrentDirectory
        If strPath.EndsWith("\") Then
            strPath = strPath & "MT4BackTestTool.ini"
        Else
            strPath = strPath & "\" & "MT4BackTestTool.ini"
        End If
        WorkPath = ""
        If System.IO.File.Exists(strPath) = True Then
            Dim objReadLine As System.IO.StreamReader = New System.IO.StreamReader(strPath, System.Text.Encoding.Default)
            Try
                strReadLine = objReadLine.ReadLine
                If IsNothing(strReadLine) = False Then
                    WorkPath = strReadLine
                End If
            Catch ex As Exception

            End Try
            objReadLine.Close()
        End If

        ' The period pickers start disabled and are enabled below only when CheckDate1 is checked
        ' after DataLoad has run.
        OptimGBox.Enabled = False
        OpenDate1.Enabled = False
        CloseDate1.Enabled = False

        DataLoad()
        If CheckDate1.Checked = True Then
            OpenDate1.Enabled = True
            CloseDate1.Enabled = True
        End If
        SymbolPair2.Visible = True
        SymbolPair.Visible = False
        CheckOptim2.Visible = False
        OptimGBox.Visible = False
        DGTable.Visible = False

        ' Pages are removed from the highest index down so each index still points at its original
        ' page. Removing index 1 first would shift the later pages down. Page 0 remains.
        TBDate.TabPages.RemoveAt(4)
        TBDate.TabPages.RemoveAt(3)
        TBDate.TabPages.RemoveAt(2)
        TBDate.TabPages.RemoveAt(1)

        Me.Height = 487

        CheckDate1.Text = "期間"
        ' CheckOptim2 is forced off just above, so the test on the next lines is false here and
        ' OptimGBox stays disabled.
        CheckOptim2.Enabled = False
        CheckOptim2.Checked = False
        RToolStripMenuItem.Visible = False
        If CheckOptim2.Checked = True Then
            OptimGBox.Enabled = True
        End If

        cbo31.SelectedIndex = 0
        cbo45.SelectedIndex = 1
        cbo47.SelectedIndex = 1
        cbo49.SelectedIndex = 1
        cbo33.SelectedIndex = 0
        cbo35.SelectedIndex = 0
        cbo37.SelectedIndex = 0
        cbo39.SelectedIndex = 0
        cbo41.SelectedIndex = 0
        cbo43.SelectedIndex = 0
        ' Index 0 of cboEnd is the default ending, which StartBtn_Click handles as a plain
        ' completion message.
        cboEnd.SelectedIndex = 0
    End Sub

    Private Sub StartBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtn.Click
        Dim Flist As New ArrayList
        Dim Kensu As Integer
        Dim strMes As String
        Dim Ans As Integer
        Dim SymList As New ArrayList
        Dim sym As Object
        Dim val As Object
        Dim EaFilelist As String
        Dim i, j, k As Integer

        Try
            ' Each check shows a notice and leaves before any file is touched. MT4Folder2 is
            ' tested only for being empty, and MT4Folder1 and MT4Folder3 must also exist.
            If MT4Folder1 = "" Or MT4Folder2 = "" Or MT4Folder3 = "" Then
                MessageBox.Show("ＭＴ４フォルダまたはデータフォルダが設定されていません。", "通知")
                Exit Sub
            End If

            If Not System.IO.Directory.Exists(MT4Folder1) Then
                MessageBox.Show(MT4Folder1 & "が見つかりません。", "通知")
                Exit Sub
            End If

            If Not System.IO.Directory.Exists(MT4Folder3) Then
                MessageBox.Show(MT4Folder3 & "が見つかりません。", "通知")
                Exit Sub
            End If

            For Each sym In EAList.CheckedItems
                Flist.Add(sym.ToString)
            Next

            If Flist.Count = 0 Then
                MessageBox.Show("対象ＥＡが選択されていません。", "通知")
                Exit Sub
            End If
            If SymbolPair2.Visible = True Then
                For Each val In SymbolPair2.CheckedItems
                    SymList.Add(val.ToString)
                Next
            Else
                ' The last row is skipped because it is the grid's new-row placeholder when adding
                ' rows is allowed. A row counts only when its first cell equals 1, meaning it is
                ' checked.
                For k = 0 To SymbolPair.Rows.Count - 2
                    If SymbolPair.Rows.Item(k).Cells(0).Value = 1 Then
                        SymList.Add(SymbolPair.Rows.Item(k).Cells(1).Value.ToString)
                    End If
                Next
            End If

            If SymList.Count = 0 Then
                MessageBox.Show("対象通貨ペアが選択されていません。", "通知")
                Exit Sub
            End If

            ' At least one of the seven Kikan timeframe boxes must be checked.
            If Kikan1.Checked = False And Kikan2.Checked = False And Kikan3.Checked = False And Kikan4.Checked = False And Kikan5.Checked = False _
             And Kikan6.Checked = False And Kikan7.Checked = False Then
                MessageBox.Show("対象時間が選択されていません。", "通知")
                Exit Sub
            End If

        Catch ex As Exception
            MessageBox.Show("実行条件チェック中にエラーが発生しました。" & ex.Message, "通知")
            Exit Sub
        End Try


        Try
            strMes = ""
            ' Every EA is paired with every symbol. ParaFilelist is cleared for each pair, so
            ' after the loops it holds only the last pair's files. The strMes built here is
            ' overwritten before it is shown.
            For i = 0 To Flist.Count - 1
                EaFilelist = System.IO.Path.GetFileName(Flist.Item(i).ToString)
                For j = 0 To SymList.Count - 1
                    Kensu = 0
                    Dim dir As New System.IO.DirectoryInfo(MT4Folder3)
                    Dim file2 As System.IO.FileInfo
                    Call ParaFilelist.Items.Clear()
                    ' The symbol-specific name is tried first. For EA "Foo.ex4" and symbol
                    ' "EURUSD", the pattern is "Foo_EURUSD*.set". Only the file-name part of
                    ' MT4Folder3 & EaFilelist affects the pattern.
                    For Each file2 In dir.GetFiles(System.IO.Path.GetFileNameWithoutExtension(MT4Folder3 & EaFilelist) & "_" & SymList(j).Trim & "*.set")
                        ParaFilelist.Items.Add(System.IO.Path.GetFileName(file2.Name))
                        strMes = strMes & System.IO.Path.GetFileName(file2.Name) & vbCrLf
                        ' Without optimization one matching file is enough. With it, matches are
                        ' collected up to DGTable.RowCount; with 3 rows the loop stops after the
                        ' third file.
                        If CheckOptim2.Checked = False Then
                            Exit For
                        Else
                            Kensu = Kensu + 1
                            If DGTable.RowCount <= Kensu Then
                                Exit For
                            End If
                        End If
                    Next
                    ' The generic "Foo*.set" pattern is used only when no symbol-specific file was
                    ' found. It can also match files made for other symbols, such as
                    ' "Foo_GBPUSD.set".
                    Kensu = 0
                    If ParaFilelist.Items.Count = 0 Then
                        For Each file2 In dir.GetFiles(System.IO.Path.GetFileNameWithoutExtension(MT4Folder3 & EaFilelist) & "*.set")
                            ParaFilelist.Items.Add(System.IO.Path.GetFileName(file2.Name))
                            strMes = strMes & System.IO.Path.GetFileName(file2.Name) & vbCrLf
                            If CheckOptim2.Checked = False Then
                                Exit For
                            Else
                                Kensu = Kensu + 1
                                If DGTable.RowCount <= Kensu Then
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' One pair with no parameter file stops the whole run before any test starts.
                    If ParaFilelist.Items.Count = 0 Then
                        MessageBox.Show(EaFilelist & "*.setが見つかりません。", "通知")
                        Exit Sub
                    End If

                    ' In optimization mode each pair needs one file per repeat row. For example, 3
                    ' grid rows but only 2 matching files shows this notice and stops.
                    If CheckOptim2.Checked = True And ParaFilelist.Items.Count < DGTable.RowCount Then
                        MessageBox.Show(System.IO.Path.GetFileNameWithoutExtension(EaFilelist) & "*.set" & " または " & System.IO.Path.GetFileNameWithoutExtension(EaFilelist) & "_" &
                             SymList(j).Trim & "*.set の個数が最適化繰返し行数より少ないです。同じ数だけ作成してください。", "通知")
                        Exit Sub
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show("パラメータ設定ファイルチェック中にエラーが発生しました。" & ex.Message, "通知")
            Exit Sub
        End Try

        ' An empty optimization grid is rejected only after the file checks have passed.
        If CheckOptim2.Checked = True Then
            If DGTable.Rows.Count <= 0 Then
                MessageBox.Show("最適化繰返し条件が登録されていません。", "通知")
                Exit Sub
            End If
        End If

        strMes = "バックテストを開始します。"
        Ans = MessageBox.Show(strMes, "確認", MessageBoxButtons.OKCancel)
        If Ans = DialogResult.Cancel Then
            Exit Sub
        End If

        ' Start and End are disabled and inProcess is set while TestStart runs. They are restored
        ' in the reverse order afterwards.
        lbl34.Visible = True
        CancelBtn.Visible = True
        inProcess = True
        Endbtn.Enabled = False
        StartBtn.Enabled = False

        ' TestStart runs on the UI thread, and the restore steps below run only after it returns.
        Call TestStart()


        Endbtn.Enabled = True
        StartBtn.Enabled = True
        lbl34.Visible = False
        CancelBtn.Visible = False
        inProcess = False

        ' cboEnd indexes: 0 shows a message, 1 shuts down after a 60-second warning, 2 suspends, 3
        ' hibernates, 4 runs the End button handler.
        If cboEnd.SelectedIndex = 0 Then
            Ans = MessageBox.Show("バックテストが終了しました。", "確認", MessageBoxButtons.OK)
        ElseIf cboEnd.SelectedIndex = 1 Then
            ' The flag is reset to "0" before the warning opens so that an earlier "-1" cannot
            ' cancel this shutdown. The loop treats "-1" as cancel.
            lblMesRet.Text = "0"
            Dim objfromMsg As New fromMsg
            objfromMsg.Show(Me)
            ' The 60-second wait processes the window's events, so キャンセル on the warning is seen.
            Dim WaitEnd As DateTime = DateTime.Now.AddSeconds(60)
            Do Until DateTime.Now >= WaitEnd Or lblMesRet.Text = "-1"
                Application.DoEvents()
                System.Threading.Thread.Sleep(100)
            Loop
            If lblMesRet.Text = "-1" Then
                Exit Sub
            End If
            Dim p As New System.Diagnostics.ProcessStartInfo
            p.FileName = "shutdown.exe"
            ' "-s" shuts the machine down and "-f" forces running applications to close, with no
            ' console window shown.
            p.Arguments = "-s -f"
            p.UseShellExecute = False
            p.CreateNoWindow = True
            System.Diagnostics.Process.Start(p)
        ElseIf cboEnd.SelectedIndex = 2 Then
            ' Suspends without forcing: the second argument False lets applications be notified.
            ' The third, False, leaves wake events enabled.
            Application.SetSuspendState(PowerState.Suspend, False, False)
        ElseIf cboEnd.SelectedIndex = 3 Then
            Application.SetSuspendState(PowerState.Hibernate, False, False)
        ElseIf cboEnd.SelectedIndex = 4 Then
            ' Hands the same sender and event args to the End button's handler.
            Call Endbtn_Click(sender, e)
        End If
    End Sub

End Class
