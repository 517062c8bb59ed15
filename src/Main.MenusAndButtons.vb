' Handles the main form's menu items and buttons, and filters and sorts result tables.
' Button2_Click turns the condition and sort pickers into a grid row holding both readable text
' and compact codes, and SortResultArray reads codes in that same layout to build a DataView row
' filter and sort order. MakeJTable spreads the "name=value;" text in a result's first column into
' separate columns. SaveSymbol writes the symbol grid to Symbol.ini in the current directory,
' which one menu item opens in Notepad and another refreshes before showing Form1.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a filtered, sorted copy of dt from encoded strings. Each S1 entry is two digits for a
    ''' column, two for a comparison and then a number, and up to six such clauses are joined with
    ''' AND. Each S2 entry is two digits for a column and two for a direction, and up to three are
    ''' joined with commas. S1 needs at least six elements and S2 three. In VB an empty string
    ''' equals Nothing, so blank entries are skipped like Nothing ones.
    ''' </summary>
    Private Function SortResultArray(ByVal dt As DataTable, ByVal S1() As String, ByVal S2() As String) As DataTable
        Dim dv As New DataView(dt)
        Dim dtt As DataTable
        Dim SF As String
        Dim SS As String
        Dim KeyID As String

        SF = ""
        SS = ""

        For ii As Integer = 0 To 5
            If S1(ii) <> Nothing Then
                ' Column codes 00 to 09 map to the result table's column names; a code outside
                ' that range adds no name but still appends the operator and value.
                KeyID = CInt(S1(ii).Substring(0, 2))
                Select Case KeyID
                    Case 0      '*** 総損益
                        If SS = "" Then
                            SS = SS & "損益"
                        Else
                            SS = SS & " AND " & "損益"
                        End If
                    Case 1      '*** 取引回数
                        If SS = "" Then
                            SS = SS & "取引回数"
                        Else
                            SS = SS & " AND " & "取引回数"
                        End If
                    Case 2      '*** PF
                        If SS = "" Then
                            SS = SS & "ＰＦ"
                        Else
                            SS = SS & " AND " & "ＰＦ"
                        End If
                    Case 3      '*** 期待利得
                        If SS = "" Then
                            SS = SS & "期待利得"
                        Else
                            SS = SS & " AND " & "期待利得"
                        End If
                    Case 4      '*** ＤＤ
                        If SS = "" Then
                            SS = SS & "ＤＤ"
                        Else
                            SS = SS & " AND " & "ＤＤ"
                        End If
                    Case 5      '*** ＤＤ％
                        If SS = "" Then
                            SS = SS & "ＤＤ％"
                        Else
                            SS = SS & " AND " & "ＤＤ％"
                        End If
                    Case 6      '*** ロング勝率
                        If SS = "" Then
                            SS = SS & "ロング勝率"
                        Else
                            SS = SS & " AND " & "ロング勝率"
                        End If
                    Case 7      '*** ショート勝率
                        If SS = "" Then
                            SS = SS & "ショート勝率"
                        Else
                            SS = SS & " AND " & "ショート勝率"
                        End If
                    Case 8      '*** 勝率
                        If SS = "" Then
                            SS = SS & "勝率"
                        Else
                            SS = SS & " AND " & "勝率"
                        End If
                    Case 9      '*** 平均保有期間
                        If SS = "" Then
                            SS = SS & "平均保有期間"
                        Else
                            SS = SS & " AND " & "平均保有期間"
                        End If
                End Select

                ' Operator codes follow the order >, >=, <, <=, =, <>. For example, "0203.5" gives
                ' column 02 (ＰＦ), operator 03 (<=) and value 3.5, so the clause is ＰＦ<=3.5.
                KeyID = CInt(S1(ii).Substring(2, 2))
                Select Case KeyID
                    Case 0
                        SS = SS & ">"
                    Case 1
                        SS = SS & ">="
                    Case 2
                        SS = SS & "<"
                    Case 3
                        SS = SS & "<="
                    Case 4
                        SS = SS & "="
                    Case 5
                        SS = SS & "<>"
                End Select

                KeyID = S1(ii).Substring(4)
                ' Anything after the first four characters that is not numeric becomes 0, so the
                ' clause still parses.
                If IsNumeric(KeyID) = False Then KeyID = "0"

                ' The invariant culture keeps '.' as the decimal separator, which RowFilter
                ' expressions need whatever the machine's locale.
                SS = SS & CDbl(KeyID).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        Next ii

        For ii As Integer = 0 To 2
            If S2(ii) <> Nothing Then
                ' Sort column codes stop at 08, so code 09 adds no sort column.
                KeyID = CInt(S2(ii).Substring(0, 2))
                Select Case KeyID
                    Case 0      '*** 総損益
                        If SF = "" Then
                            SF = SF & "損益"
                        Else
                            SF = SF & "," & "損益"
                        End If
                    Case 1      '*** 取引回数
                        If SF = "" Then
                            SF = SF & "取引回数"
                        Else
                            SF = SF & "," & "取引回数"
                        End If
                    Case 2      '*** PF
                        If SF = "" Then
                            SF = SF & "ＰＦ"
                        Else
                            SF = SF & "," & "ＰＦ"
                        End If
                    Case 3      '*** 期待利得
                        If SF = "" Then
                            SF = SF & "期待利得"
                        Else
                            SF = SF & "," & "期待利得"
                        End If
                    Case 4      '*** ＤＤ
                        If SF = "" Then
                            SF = SF & "ＤＤ"
                        Else
                            SF = SF & "," & "ＤＤ"
                        End If
                    Case 5      '*** ＤＤ％
                        If SF = "" Then
                            SF = SF & "ＤＤ％"
                        Else
                            SF = SF & "," & "ＤＤ％"
                        End If
                    Case 6      '*** ロング勝率
                        If SF = "" Then
                            SF = SF & "ロング勝率"
                        Else
                            SF = SF & "," & "ロング勝率"
                        End If
                    Case 7      '*** ショート勝率
                        If SF = "" Then
                            SF = SF & "ショート勝率"
                        Else
                            SF = SF & "," & "ショート勝率"
                        End If
                    Case 8      '*** 勝率
                        If SF = "" Then
                            SF = SF & "勝率"
                        Else
                            SF = SF & "," & "勝率"
                        End If
                End Select

                ' Direction 00 is ascending and 01 descending; for example, "0201" and "0800" give
                ' the sort "ＰＦ DESC,勝率 ASC".
                KeyID = CInt(S2(ii).Substring(2, 2))
                Select Case KeyID
                    Case 0
                        SF = SF & " ASC"
                    Case 1
                        SF = SF & " DESC"
                End Select
            End If
        Next ii

        ' An empty filter or sort string leaves the rows unfiltered or in their original order.
        ' ToTable copies the view into a new table and leaves dt's rows as they were.
        dv.RowFilter = SS
        dv.Sort = SF

        dtt = dv.ToTable()
        Return dtt
    End Function

    ''' <summary>
    ''' Appends each row of dt to dtt and splits the first column's "name=value;name=value" text
    ''' into columns of those names. dtb is the same object as dtt, so rows go into dtt itself. The
    ''' function returns dtt unchanged when dt is empty. On an error it shows a message and still
    ''' returns dtt, holding whatever rows were already added.
    ''' </summary>
    Private Function MakeJTable(ByVal dtt As DataTable, ByVal dt As DataTable) As DataTable
        Dim dbn As DataRow
        Dim dtb As New DataTable
        Dim ii As Integer
        Dim jj As Integer
        Dim WK1() As String
        Dim WK2() As String
        Dim WKS As String
        Dim WKS2 As String

        MakeJTable = dtt
        If dt.Rows.Count > 0 Then
            Try
                dtb = dtt

                '*** 繰返し１項目のラベル準備
                If dtb.Rows.Count <= 0 Then
                    ' Extra string columns are created only when dtt has no rows yet, and they are
                    ' named from dt's first row; "Period=14;Shift=2" adds Period and Shift.
                    ' Parsing stops at the first segment without '=', so a trailing ';' ends it.
                    WKS = dt.Rows(0)(0)
                    WK1 = WKS.Split(";")
                    For Each WKS2 In WK1
                        If WKS2.Contains("=") = False Then Exit For
                        WK2 = WKS2.Split("=")
                        dtb.Columns.Add(WK2(0).Trim, GetType(String))
                    Next WKS2
                End If

                '*** データを追加
                For ii = 0 To dt.Rows.Count - 1
                    dbn = dtb.NewRow()
                    For jj = 0 To dt.Columns.Count - 1
                        ' Values are copied by position, so dtb's leading columns must match dt's
                        ' columns in order and type.
                        dbn(jj) = dt.Rows(ii)(jj)
                    Next jj

                    WKS = dt.Rows(ii)(0)
                    WK1 = WKS.Split(";")
                    For Each WKS2 In WK1
                        If WKS2.Contains("=") = False Then Exit For
                        WK2 = WKS2.Split("=")
                        ' A name with no matching column, or a failed assignment, is skipped
                        ' silently so the rest of the row is still added.
                        Try
                            dbn(WK2(0).Trim) = WK2(1).Trim
                        Catch ex As Exception
                        End Try
                    Next WKS2

                    dtb.Rows.Add(dbn)
                Next ii
            Catch ex As Exception
                MessageBox.Show("繰返し条件作成中にエラーが発生しました。" & ex.Message, "通知")
                Exit Function
            End Try
            MakeJTable = dtb
        End If

    End Function

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim mystartinfo As ProcessStartInfo
        Try
            mystartinfo = New ProcessStartInfo
            ' The option text is quoted so spaces in it survive. MT4Folder1 must end with a
            ' backslash, since the file name is appended directly.
            mystartinfo.FileName = MT4Folder1 & "terminal.exe"
            mystartinfo.Arguments = """" & MT4Option.Text & """"
            ' UseShellExecute must be False for CreateNoWindow to take effect.
            mystartinfo.UseShellExecute = False
            mystartinfo.CreateNoWindow = True

            Process.Start(mystartinfo)
        Catch ex As Exception
            MessageBox.Show("ＭＴ４起動中にエラーが発生しました。" & ex.Message, "通知")
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim f As New Form1

        ' Symbol.ini is rewritten from the grid before the new form is shown.
        Call SaveSymbol()
        f.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim DirName As String

        ' A folder setting of just "\" counts as unset, and the files subfolder of MT4Folder3 is
        ' used instead. Process.Start then opens the folder through the shell.
        If MT4Folder4.Trim = "\" Then
            DirName = MT4Folder3 & "files\"
        Else
            DirName = MT4Folder4
        End If

        Try
            Call Process.Start(DirName) 'フォルダを開く
        Catch ex As Exception
            MessageBox.Show("結果保存フォルダが開けませんでした。" & ex.Message, "通知")
        End Try
    End Sub

    Private Sub SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SToolStripMenuItem.Click
        Try
            Dim S As String

            ' The path is built the same way as in SaveSymbol, so Notepad opens the file
            ' SaveSymbol writes. A failure to start Notepad is ignored.
            S = System.IO.Directory.GetCurrentDirectory()

            If S.EndsWith("\") = True Then
                S = S & "Symbol.ini"
            Else
                S = S & "\Symbol.ini"
            End If

            Shell("Notepad " & S, AppWinStyle.NormalFocus)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FToolStripMenuItem.Click
        Dim d As Dialog1

        d = New Dialog1
        With d
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Inserts a new condition row above the current row of DGTable. Filter conditions and sort
    ''' keys are read in order, and each counts only if every earlier one is complete, so the first
    ''' gap ends the chain. WK4 and WK5 collect the readable text, and WKS holds the codes
    ''' SortResultArray decodes. For example, column index 2, operator index 3 and value 1.5 store
    ''' "02031.5".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim WKS(9) As String
        Dim WK3 As String
        Dim WK4 As String
        Dim WK5 As String
        Dim WK6 As Integer
        Dim Rindex As Integer
        Dim RC As Integer

        Try
            ' The insert position comes from the current cell, so nothing happens on an empty
            ' grid; with no current cell, the error is reported by the message below.
            If DGTable.Rows.Count <= 0 Then Exit Sub
            Rindex = DGTable.CurrentCell.RowIndex
            RC = DGTable.RowCount

            ' WKS(9) is never assigned, so the last code cell is always empty.
            WK4 = "" : Array.Clear(WKS, 0, 9)

            If cbo32.SelectedIndex <> -1 And cbo33.SelectedIndex <> -1 And txt31.Text <> "" And IsNumeric(txt31.Text) Then
                WK4 = cbo32.Text & cbo33.Text & txt31.Text
                WKS(0) = cbo32.SelectedIndex.ToString("00") & cbo33.SelectedIndex.ToString("00") & txt31.Text

                If cbo34.SelectedIndex <> -1 And cbo35.SelectedIndex <> -1 And txt32.Text <> "" And IsNumeric(txt32.Text) Then
                    WK4 = WK4 & " and " & cbo34.Text & cbo35.Text & txt32.Text
                    WKS(1) = cbo34.SelectedIndex.ToString("00") & cbo35.SelectedIndex.ToString("00") & txt32.Text

                    If cbo36.SelectedIndex <> -1 And cbo37.SelectedIndex <> -1 And txt33.Text <> "" And IsNumeric(txt33.Text) Then
                        WK4 = WK4 & " and " & cbo36.Text & cbo37.Text & txt33.Text
                        WKS(2) = cbo36.SelectedIndex.ToString("00") & cbo37.SelectedIndex.ToString("00") & txt33.Text

                        If cbo38.SelectedIndex <> -1 And cbo39.SelectedIndex <> -1 And txt34.Text <> "" And IsNumeric(txt34.Text) Then
                            WK4 = WK4 & " and " & cbo38.Text & cbo39.Text & txt34.Text
                            WKS(3) = cbo38.SelectedIndex.ToString("00") & cbo39.SelectedIndex.ToString("00") & txt34.Text

                            If cbo40.SelectedIndex <> -1 And cbo41.SelectedIndex <> -1 And txt35.Text <> "" And IsNumeric(txt35.Text) Then
                                WK4 = WK4 & " and " & cbo40.Text & cbo41.Text & txt35.Text
                                WKS(4) = cbo40.SelectedIndex.ToString("00") & cbo41.SelectedIndex.ToString("00") & txt35.Text

                                If cbo42.SelectedIndex <> -1 And cbo43.SelectedIndex <> -1 And txt36.Text <> "" And IsNumeric(txt36.Text) Then
                                    WK4 = WK4 & " and " & cbo42.Text & cbo43.Text & txt36.Text
                                    WKS(5) = cbo42.SelectedIndex.ToString("00") & cbo43.SelectedIndex.ToString("00") & txt36.Text
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            WK5 = ""
            ' Each sort key stores only two two-digit codes, for column and direction, with no
            ' value.
            If cbo44.SelectedIndex <> -1 And cbo45.SelectedIndex <> -1 Then
                WK5 = cbo44.Text & " " & cbo45.Text
                WKS(6) = cbo44.SelectedIndex.ToString("00") & cbo45.SelectedIndex.ToString("00")

                If cbo46.SelectedIndex <> -1 And cbo47.SelectedIndex <> -1 Then
                    WK5 = WK5 & "," & cbo46.Text & " " & cbo47.Text
                    WKS(7) = cbo46.SelectedIndex.ToString("00") & cbo47.SelectedIndex.ToString("00")

                    If cbo48.SelectedIndex <> -1 And cbo49.SelectedIndex <> -1 Then
                        WK5 = WK5 & "," & cbo48.Text & " " & cbo49.Text
                        WKS(8) = cbo48.SelectedIndex.ToString("00") & cbo49.SelectedIndex.ToString("00")
                    End If
                End If
            End If
            ' CheckOptim3 is stored as "O" or "X"; a blank or non-numeric txt37 stores 1.
            If CheckOptim3.Checked = True Then WK3 = "O" Else WK3 = "X"
            If txt37.Text = "" Or IsNumeric(txt37.Text) = False Then
                WK6 = 1
            Else
                WK6 = CInt(txt37.Text)
            End If

            ' With no period chosen, the first is selected; the label shows the index one-based,
            ' so index 0 gives "期間1".
            If cbo31.SelectedIndex = -1 Then cbo31.SelectedIndex = 0

            ' The first cell is the row count before the insert plus one, so it numbers rows by
            ' count, not by position.
            DGTable.Rows.Insert(Rindex, (RC + 1), "期間" & (cbo31.SelectedIndex + 1).ToString, WK3, WK4, WK5, WK6, WKS(0), WKS(1), WKS(2), WKS(3), WKS(4), WKS(5), WKS(6), WKS(7), WKS(8), WKS(9))
        Catch ex As Exception
            MessageBox.Show("条件挿入中にエラーが発生しました。" & ex.Message, "通知")
        End Try
    End Sub

    Private Sub txt3X_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt36.KeyPress, txt35.KeyPress, txt34.KeyPress, txt33.KeyPress, txt32.KeyPress, txt31.KeyPress, txt37.KeyPress
        ' Only digits, Backspace, '.' and '-' are typed into the box. Pasted text and repeated
        ' signs still get through, so Button2_Click checks IsNumeric before using a value.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> "."c AndAlso e.KeyChar <> "-"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing each column picker is enough to drop its condition or sort key, because
    ''' Button2_Click skips a pair whose first combo has no selection. The operator and direction
    ''' combos, txt37 and cbo31 keep their values.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        cbo32.SelectedIndex = -1
        cbo34.SelectedIndex = -1
        cbo36.SelectedIndex = -1
        cbo38.SelectedIndex = -1
        cbo40.SelectedIndex = -1
        cbo42.SelectedIndex = -1
        cbo44.SelectedIndex = -1
        cbo46.SelectedIndex = -1
        cbo48.SelectedIndex = -1

        txt32.Text = ""
        txt33.Text = ""
        txt34.Text = ""
        txt35.Text = ""
        txt36.Text = ""
        txt31.Text = ""
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        ' This only clears the flag. Work in progress must check inProcess to stop.
        inProcess = False
    End Sub

    ''' <summary>
    ''' Checking a box marks its matching TP label with ＊, and unchecking marks it with －; the next
    ''' four handlers do the same for their own pairs.
    ''' </summary>
    Private Sub CheckDate1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDate1.CheckedChanged
        If CheckDate1.Checked = True Then
            TP1.Text = "＊"
        Else
            TP1.Text = "－"
        End If
    End Sub

    Private Sub CheckDate2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDate2.CheckedChanged
        If CheckDate2.Checked = True Then
            TP2.Text = "＊"
        Else
            TP2.Text = "－"
        End If
    End Sub

    Private Sub CheckDate3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDate3.CheckedChanged
        If CheckDate3.Checked = True Then
            TP3.Text = "＊"
        Else
            TP3.Text = "－"
        End If
    End Sub

    Private Sub CheckDate4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDate4.CheckedChanged
        If CheckDate4.Checked = True Then
            TP4.Text = "＊"
        Else
            TP4.Text = "－"
        End If
    End Sub

    Private Sub CheckDate5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDate5.CheckedChanged
        If CheckDate5.Checked = True Then
            TP5.Text = "＊"
        Else
            TP5.Text = "－"
        End If
    End Sub


    ''' <summary>
    ''' Overwrites Symbol.ini in the current directory with one "cell 1,cell 2" line per symbol grid
    ''' row, in the system's default encoding.
    ''' </summary>
    Public Sub SaveSymbol()
        Dim FileName As String
        Dim stw As StreamWriter
        Dim SS As String
        Dim ii As Integer

        FileName = System.IO.Directory.GetCurrentDirectory()

        If FileName.EndsWith("\") = True Then
            FileName = FileName & "Symbol.ini"
        Else
            FileName = FileName & "\Symbol.ini"
        End If

        ' The writer is opened outside the Try, so a failure to open the file goes to the caller;
        ' once open, it is closed even after an error in the loop.
        stw = New StreamWriter(FileName, False, System.Text.Encoding.Default)
        Try
            ' The loop stops one short of the row count, so the last grid row is never written,
            ' and rows with an empty second cell are skipped.
            For ii = 0 To SymbolPair.Rows.Count - 2
                If (SymbolPair.Rows(ii).Cells(1).Value <> Nothing) Then
                    SS = (SymbolPair.Rows(ii).Cells(1).Value.ToString & ",") & SymbolPair.Rows(ii).Cells(2).Value
                    stw.WriteLine(SS)
                End If
            Next ii
        Catch ex As Exception
            MessageBox.Show("通貨ペア設定ファイル保存中にエラーが発生しました。" & ex.Message, "通知")
        End Try
        stw.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ii As Integer

        If DGTable.Rows.Count > 0 Then
            ' Each removal shifts the rest up, so removing row 0 once per original row empties the
            ' grid.
            For ii = 0 To DGTable.Rows.Count - 1
                DGTable.Rows.RemoveAt(0)
            Next ii
        End If
    End Sub
End Class
