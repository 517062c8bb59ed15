' Turns the form's filter and sort choices into rows of the DGTable grid, reads report files in
' HTML table form from the "files" folder under MT4Folder3 into DataTables, and filters and sorts
' such tables. Button1_Click stores each chosen condition twice in a new grid row: once as
' readable text and once as a short digit code. SortResultOptArray turns those codes back into a
' DataView RowFilter and Sort expression. ReadResultOptFile makes one row from each marked table
' line of a report, while ReadResultFile steps through a single report with a keyword-driven state
' value and builds at most one row. Both readers return the caller's table itself when the file is
' missing, and otherwise a new table cloned from its schema, whose columns must accept the values
' in the order they are added.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one grid row from the condition controls. Filter conditions form a chain: the second
    ''' is read only when the first is complete, the third only when the second is, and so on. A gap
    ''' ends the chain, so if txt32 is empty, conditions three to six are dropped even when they are
    ''' filled in.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim RowCount As Integer
        Dim Opt As String
        Dim S(9) As String
        Dim Term As Integer

        RowCount = DGTable.RowCount

        Dim wStr As String = ""
        Array.Clear(S, 0, 9)

        ' A condition counts only when both combos have a selection and the value passes
        ' IsNumeric, which accepts text such as "1.5" or "-3".
        If cbo32.SelectedIndex <> -1 And _
            cbo33.SelectedIndex <> -1 And _
            txt31.Text <> "" And _
            IsNumeric(txt31.Text) = True Then
            ' The readable text joins combo texts and value with no separator. It is only shown in
            ' the grid and is never parsed back; the codes in S carry the meaning.
            wStr = cbo32.Text & cbo33.Text & txt31.Text
            ' Each filter code is the field index in two digits, the operator index in two digits,
            ' and then the raw value text. For example, field 2, operator 1 and value 1.5 give
            ' "02011.5". SortResultOptArray reads fixed offsets 0, 2 and 4, so each combo must
            ' hold fewer than 100 items.
            S(0) = cbo32.SelectedIndex.ToString("00") & cbo33.SelectedIndex.ToString("00") & txt31.Text

            If cbo34.SelectedIndex <> -1 And _
                        cbo35.SelectedIndex <> -1 And _
                        txt32.Text <> "" And _
                        IsNumeric(txt32.Text) = True Then
                wStr = wStr & " and " & cbo34.Text & cbo35.Text & txt32.Text
                S(1) = cbo34.SelectedIndex.ToString("00") & cbo35.SelectedIndex.ToString("00") & txt32.Text

                If cbo36.SelectedIndex <> -1 And _
                            cbo37.SelectedIndex <> -1 And _
                            txt33.Text <> "" And _
                            IsNumeric(txt33.Text) = True Then
                    wStr = wStr & " and " & cbo36.Text & cbo37.Text & txt33.Text
                    S(2) = cbo36.SelectedIndex.ToString("00") & cbo37.SelectedIndex.ToString("00") & txt33.Text

                    If cbo38.SelectedIndex <> -1 And _
                                cbo39.SelectedIndex <> -1 And _
                                txt34.Text <> "" And _
                                IsNumeric(txt34.Text) = True Then
                        wStr = wStr & " and " & cbo38.Text & cbo39.Text & txt34.Text
                        S(3) = cbo38.SelectedIndex.ToString("00") & cbo39.SelectedIndex.ToString("00") & txt34.Text

                        If cbo40.SelectedIndex <> -1 And _
                                    cbo41.SelectedIndex <> -1 And _
                                    txt35.Text <> "" And _
                                    IsNumeric(txt35.Text) = True Then
                            wStr = wStr & " and " & cbo40.Text & cbo41.Text & txt35.Text
                            S(4) = cbo40.SelectedIndex.ToString("00") & cbo41.SelectedIndex.ToString("00") & txt35.Text

                            If cbo42.SelectedIndex <> -1 And _
                                        cbo43.SelectedIndex <> -1 And _
                                        txt36.Text <> "" And _
                                        IsNumeric(txt36.Text) = True Then
                                wStr = wStr & " and " & cbo42.Text & cbo43.Text & txt36.Text
                                S(5) = cbo42.SelectedIndex.ToString("00") & cbo43.SelectedIndex.ToString("00") & txt36.Text
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Sort keys follow the same chain rule, up to three of them. Each is coded as a two-digit
        ' field index and a two-digit direction index, and SortResultOptArray reads direction 0 as
        ' ASC and 1 as DESC, so "0001" sorts on the first field descending.
        Dim wStr1 As String = ""
        If cbo44.SelectedIndex <> -1 And _
            cbo45.SelectedIndex <> -1 Then
            wStr1 = cbo44.Text & " " & cbo45.Text
            S(6) = cbo44.SelectedIndex.ToString("00") & cbo45.SelectedIndex.ToString("00")

            If cbo46.SelectedIndex <> -1 And _
                        cbo47.SelectedIndex <> -1 Then
                wStr1 = wStr1 & "," & cbo46.Text & " " & cbo47.Text
                S(7) = cbo46.SelectedIndex.ToString("00") & cbo47.SelectedIndex.ToString("00")

                If cbo48.SelectedIndex <> -1 And _
                                cbo49.SelectedIndex <> -1 Then
                    wStr1 = wStr1 & "," & cbo48.Text & " " & cbo49.Text
                    S(8) = cbo48.SelectedIndex.ToString("00") & cbo49.SelectedIndex.ToString("00")
                End If

            End If
        End If

        ' The grid records the checkbox as "O" when checked and "X" otherwise.
        If CheckOptim3.Checked = True Then
            Opt = "O"
        Else
            Opt = "X"
        End If

        ' Term falls back to 1 when the box is empty or not numeric. Because IsNumeric also admits
        ' decimals, CInt rounds them, with ties going to the even integer, so "2.5" becomes 2 and
        ' "3.5" becomes 4.
        If txt37.Text = "" Or (IsNumeric(txt37.Text) = False) Then
            Term = 1
        Else
            Term = CInt(txt37.Text)
        End If

        ' Setting index 0 also changes the combo on screen. The label is one-based, so index 0
        ' gives "期間1".
        If cbo31.SelectedIndex = -1 Then
            cbo31.SelectedIndex = 0
        End If
        ' The row number is one past the current grid row count. The readable texts come first,
        ' followed by the ten codes that SortResultOptArray decodes.
        DGTable.Rows.Add(RowCount + 1, "期間" & (cbo31.SelectedIndex + 1).ToString, Opt, wStr, wStr1, Term, _
                S(0), S(1), S(2), S(3), S(4), S(5), S(6), S(7), S(8), S(9))
    End Sub

    ''' <summary>
    ''' Returns dt itself when the file is missing. Otherwise it returns an empty clone of dt's
    ''' schema plus one row for each data line, seven values per row, which fill the first seven
    ''' columns in order.
    ''' </summary>
    Private Function ReadResultOptFile(ByVal dt As DataTable, ByVal fPath As String) As DataTable
        Dim value(7) As String
        Dim targetTable As DataTable
        Dim intS As Integer
        Dim intE As Integer
        Dim SR As IO.StreamReader
        Dim Line As String
        Dim Sa(0) As String

        targetTable = dt.Clone()

        If IO.File.Exists(MT4Folder3 & "files\" & fPath) = False Then
            Return dt
        End If

        ' Encoding.Default is the system ANSI code page, so the file must be in that encoding for
        ' the Japanese markers below to match.
        SR = New IO.StreamReader(MT4Folder3 & "files\" & fPath, System.Text.Encoding.Default)

        Try
            ' Skips header lines up to the first one containing "パス". If no such line exists, the
            ' reader reaches its end and no rows are added.
            Line = SR.ReadLine
            Do While SR.Peek > -1
                If Line.Contains("パス") = True Then
                    Exit Do
                End If
                Line = SR.ReadLine
            Loop
            ' １行読み込み
            Line = SR.ReadLine
            Dim i As Integer = 0
            ' Peek is tested before Line is examined, so the loop stops as soon as the final line
            ' has been read, and that final line is not examined.
            Do While SR.Peek > -1
                ' Only lines with this marker are data rows; every other line is passed over.
                If Line.Contains("align=right><td title=""") = True Then
                    intS = Line.IndexOf("align=right><td title=""")
                    intE = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    ' value(0) is everything from just after title=" up to the first mspt cell, so
                    ' it also includes the rest of that opening cell's markup.
                    value(0) = Line.Substring(intS + ("align=right><td title=""").Length, intE - intS - ("align=right><td title=""").Length)

                    ' Each search starts just past the previous position, so cells must appear in
                    ' this order: one mspt cell, a plain td cell, four more mspt cells, then the
                    ' row end. If a marker is absent, IndexOf returns -1 and Substring throws.
                    intS = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    intE = Line.IndexOf("</td><td>", intS + 1)
                    ' A cell that is not numeric is stored as "0", because the Integer 0 is
                    ' converted when it is put in the String array.
                    If IsNumeric(Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)) = True Then
                        value(1) = Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)
                    Else
                        value(1) = 0
                    End If

                    intS = Line.IndexOf("</td><td>", intS + 1)
                    intE = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    If IsNumeric(Line.Substring(intS + ("</td><td>").Length, intE - intS - ("</td><td>").Length)) = True Then
                        value(2) = Line.Substring(intS + ("</td><td>").Length, intE - intS - ("</td><td>").Length)
                    Else
                        value(2) = 0
                    End If

                    intS = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    intE = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    If IsNumeric(Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)) = True Then
                        value(3) = Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)
                    Else
                        value(3) = 0
                    End If

                    intS = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    intE = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    If IsNumeric(Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)) = True Then
                        value(4) = Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)
                    Else
                        value(4) = 0
                    End If

                    intS = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    intE = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    If IsNumeric(Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)) = True Then
                        value(5) = Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)
                    Else
                        value(5) = 0
                    End If

                    intS = Line.IndexOf("</td><td class=mspt>", intS + 1)
                    intE = Line.IndexOf("</td></tr>", intS + 1)
                    If IsNumeric(Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)) = True Then
                        value(6) = Line.Substring(intS + ("</td><td class=mspt>").Length, intE - intS - ("</td><td class=mspt>").Length)
                    Else
                        value(6) = 0
                    End If

                    ' The DataTable converts each string to its column's type. A column that
                    ' cannot take the text raises an error, which the catch below handles.
                    targetTable.Rows.Add(value(0), value(1), value(2), value(3), value(4), value(5), value(6))

                End If
                Line = SR.ReadLine
            Loop
        Catch ex As Exception
            MessageBox.Show("最適化結果ファイル読込中にエラーが発生しました。" & ex.Message, "通知")

        End Try

        ' Closed after the Try, so the file is released whether parsing finished or failed.
        SR.Close()

        Return targetTable
    End Function

    ''' <summary>
    ''' S1 holds up to six filter codes and S2 up to three sort codes. Entries that are Nothing or
    ''' "" are skipped, because VB's &lt;&gt; Nothing treats the two alike. S1 must have at least
    ''' six elements and S2 at least three. The result is a new table, and dt is left unchanged.
    ''' </summary>
    Private Function SortResultOptArray(ByVal dt As DataTable, ByVal S1() As String, ByVal S2() As String) As DataTable
        Dim dv As New DataView(dt)
        Dim SortText As String = ""
        Dim FilterText As String = ""
        Dim wStr As String
        Dim targetTable As DataTable
        Dim I As Integer

        For I = 0 To 5
            If S1(I) <> Nothing Then
                ' The first two digits choose the column: 0 損益, 1 取引回数, 2 ＰＦ, 3 期待利得, 4 ＤＤ, 5 ＤＤ％.
                ' The field combos must list their items in this order for codes and names to
                ' agree, and dt must have columns with these names.
                wStr = CInt(S1(I).Substring(0, 2))
                Select Case wStr
                    Case 0
                        If FilterText = "" Then
                            FilterText = FilterText & "損益"
                        Else
                            FilterText = FilterText & " AND " & "損益"
                        End If
                    Case 1
                        If FilterText = "" Then
                            FilterText = FilterText & "取引回数"
                        Else
                            FilterText = FilterText & " AND " & "取引回数"
                        End If
                    Case 2
                        If FilterText = "" Then
                            FilterText = FilterText & "ＰＦ"
                        Else
                            FilterText = FilterText & " AND " & "ＰＦ"
                        End If
                    Case 3
                        If FilterText = "" Then
                            FilterText = FilterText & "期待利得"
                        Else
                            FilterText = FilterText & " AND " & "期待利得"
                        End If
                    Case 4
                        If FilterText = "" Then
                            FilterText = FilterText & "ＤＤ"
                        Else
                            FilterText = FilterText & " AND " & "ＤＤ"
                        End If
                    Case 5
                        If FilterText = "" Then
                            FilterText = FilterText & "ＤＤ％"
                        Else
                            FilterText = FilterText & " AND " & "ＤＤ％"
                        End If
                End Select

                ' The next two digits choose the operator: 0 >, 1 >=, 2 <, 3 <=, 4 =, 5 <>.
                wStr = CInt(S1(I).Substring(2, 2))
                Select Case wStr
                    Case 0
                        FilterText = FilterText & ">"
                    Case 1
                        FilterText = FilterText & ">="
                    Case 2
                        FilterText = FilterText & "<"
                    Case 3
                        FilterText = FilterText & "<="
                    Case 4
                        FilterText = FilterText & "="
                    Case 5
                        FilterText = FilterText & "<>"
                End Select

                ' The text from offset 4 onward is the value, and non-numeric text becomes 0.
                ' Invariant formatting keeps "." as the decimal point, which RowFilter syntax
                ' needs whatever the user's locale. For example, "02011.5" gives "ＰＦ>=1.5", and
                ' adding "0400100" makes it "ＰＦ>=1.5 AND ＤＤ>100".
                wStr = S1(I).Substring(4)
                If IsNumeric(wStr) = False Then
                    wStr = "0"
                End If
                FilterText = FilterText & CDbl(wStr).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
        Next

        ' Sort keys are joined with commas, so S2 entries "0001" and "0200" give "損益 DESC,ＰＦ ASC".
        ' A direction index other than 0 or 1 adds nothing, which leaves that key in DataView's
        ' default ascending order.
        For I = 0 To 2
            If S2(I) <> Nothing Then
                wStr = CInt(S2(I).Substring(0, 2))
                Select Case wStr
                    Case 0
                        If SortText = "" Then
                            SortText = SortText & "損益"
                        Else
                            SortText = SortText & "," & "損益"
                        End If
                    Case 1
                        If SortText = "" Then
                            SortText = SortText & "取引回数"
                        Else
                            SortText = SortText & "," & "取引回数"
                        End If
                    Case 2
                        If SortText = "" Then
                            SortText = SortText & "ＰＦ"
                        Else
                            SortText = SortText & "," & "ＰＦ"
                        End If
                    Case 3
                        If SortText = "" Then
                            SortText = SortText & "期待利得"
                        Else
                            SortText = SortText & "," & "期待利得"
                        End If
                    Case 4
                        If SortText = "" Then
                            SortText = SortText & "ＤＤ"
                        Else
                            SortText = SortText & "," & "ＤＤ"
                        End If
                    Case 5
                        If SortText = "" Then
                            SortText = SortText & "ＤＤ％"
                        Else
                            SortText = SortText & "," & "ＤＤ％"
                        End If
                End Select

                wStr = CInt(S2(I).Substring(2, 2))
                Select Case wStr
                    Case 0
                        SortText = SortText & " ASC"
                    Case 1
                        SortText = SortText & " DESC"
                End Select
            End If
        Next

        ' Empty filter and sort strings apply no filter or order, so ToTable then copies every row
        ' in its original order.
        dv.RowFilter = FilterText
        dv.Sort = SortText

        targetTable = dv.ToTable()

        Return targetTable

    End Function

    ''' <summary>
    ''' Reads one test report into a single row of eleven values. Returns dt itself when the file is
    ''' missing. Because the row is added only after the whole file is read, any exception while
    ''' parsing leaves the returned clone empty.
    ''' </summary>
    Private Function ReadResultFile(ByVal dt As DataTable, ByVal fPath As String) As DataTable
        Dim value(11) As String
        Dim targetTable As DataTable
        Dim intS As Integer
        Dim intE As Integer
        Dim SR As IO.StreamReader
        Dim Line As String
        Dim kamoku As Integer

        targetTable = dt.Clone()

        If IO.File.Exists(MT4Folder3 & "files\" & fPath) = False Then
            Return dt
        End If

        SR = New IO.StreamReader(MT4Folder3 & "files\" & fPath, System.Text.Encoding.Default)

        Try
            ' Stops at the line containing "パラメーター". Line is not read again before the next loop,
            ' so that same line is the first one handled there, in state 0.
            Line = SR.ReadLine
            Do While SR.Peek > -1
                If Line.Contains("パラメーター") = True Then
                    Exit Do
                End If
                Line = SR.ReadLine
            Loop
            ' kamoku works as a state. A keyword line sets an odd state, and the Select handles
            ' that same line. Each extraction then raises the state to an even number that no Case
            ' matches, so lines are ignored until the next keyword. Because the checks run in
            ' order, a line holding two keywords takes the later check's state.
            kamoku = 0
            Do While SR.Peek > -1
                If Line.Contains("テストバー数") = True Then
                    kamoku = 2
                End If
                If Line.Contains("総損益") = True Then
                    kamoku = 3
                End If
                If Line.Contains("プロフィットファクター") = True Then
                    kamoku = 5
                End If
                If Line.Contains("絶対ドローダウン") = True Then
                    kamoku = 7
                End If
                If Line.Contains("総取引数") = True Then
                    kamoku = 9
                End If
                If Line.Contains("勝率(%)") = True Then
                    kamoku = 11
                End If

                Select Case kamoku
                    Case 0 ''最適化パラメータ開始
                        ' value(0) starts with the text after the colspan=4 cell. State 1 then
                        ' appends every following line with no separator until a line with
                        ' "テストバー数" sets state 2, which ends the appending.
                        value(0) = Line.Substring(Line.IndexOf("</td><td colspan=4>") + ("</td><td colspan=4>").Length)
                        kamoku = kamoku + 1
                    Case 1 ''最適化パラメータ継続
                        value(0) = value(0) & Line
                    Case 3 ''損益抽出
                        ' value(1) is the first right-aligned cell, ending where the "総利益" label
                        ' cell begins.
                        intS = Line.IndexOf("</td><td align=right>")
                        intE = Line.IndexOf("</td><td>総利益", intS + 1)
                        If IsNumeric(Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))) = True Then
                            value(1) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        Else
                            value(1) = 0
                        End If
                        kamoku = kamoku + 1
                    Case 5 ''期待利得抽出
                        ' This line yields two cells: value(3), ending at the "期待利得" label, and
                        ' value(4), the next right-aligned cell, ending before an empty cell.
                        intS = Line.IndexOf("</td><td align=right>")
                        intE = Line.IndexOf("</td><td>期待利得", intS + 1)
                        If IsNumeric(Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))) = True Then
                            value(3) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        Else
                            value(3) = 0
                        End If
                        intS = Line.IndexOf("</td><td align=right>", intS + 1)
                        intE = Line.IndexOf("</td><td></td><td align=right>", intS + 1)
                        If IsNumeric(Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))) = True Then
                            value(4) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        Else
                            value(4) = 0
                        End If

                        kamoku = kamoku + 1
                    Case 7 ''ＤＤ、ＤＤ％抽出
                        ' The search starts after "最大ドローダウン". The cell holds a number, a space and
                        ' a parenthesised part, and only the text before the space is kept, so
                        ' "123.45 (1.23%)" gives "123.45". Without a "(" the Substring length is
                        ' negative and it throws.
                        intS = Line.IndexOf("最大ドローダウン")
                        intS = Line.IndexOf("</td><td align=right>", intS + 1)
                        intE = Line.IndexOf("</td><td>相対ドローダウン", intS + 1)
                        value(5) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        intS = value(5).IndexOf("(")
                        If IsNumeric(value(5).Substring(0, intS - 1)) Then
                            value(5) = value(5).Substring(0, intS - 1)
                        Else
                            value(5) = 0
                        End If
                        ' value(6) is the following cell, kept up to "% (", so "1.23% (123.45)"
                        ' gives "1.23".
                        intS = Line.IndexOf("</td><td align=right>", intE + 1)
                        intE = Line.IndexOf("</td></tr>", intS + 1)
                        value(6) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        intE = value(6).IndexOf("% (")
                        If IsNumeric(value(6).Substring(0, intE)) Then
                            value(6) = value(6).Substring(0, intE)
                        Else
                            value(6) = 0
                        End If

                        kamoku = kamoku + 1
                    Case 9 ''取引数、敗数、勝数抽出
                        ' value(2) is the first right-aligned cell before the "ショートポジション" label.
                        ' value(8) and value(7) keep only the percentage inside the parentheses,
                        ' so "25 (60.00%)" gives "60.00".
                        intS = Line.IndexOf("</td><td align=right>")
                        intE = Line.IndexOf("</td><td>ショートポジション", intS + 1)
                        If IsNumeric(Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))) = True Then
                            value(2) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        Else
                            value(2) = 0
                        End If
                        intS = Line.IndexOf("</td><td align=right>", intS + 1)
                        intE = Line.IndexOf("</td><td>ロングポジション", intS + 1)
                        value(8) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        intS = value(8).IndexOf("(")
                        intE = value(8).IndexOf("%)", intS + 1)
                        If IsNumeric(value(8).Substring(intS + 1, intE - (intS + 1))) Then
                            value(8) = value(8).Substring(intS + 1, intE - (intS + 1))
                        Else
                            value(8) = 0
                        End If
                        intS = Line.IndexOf("ロングポジション(勝率%）</td><td align=right>", intS + 1)
                        intE = Line.IndexOf("</td></tr>", intS + 1)
                        value(7) = Line.Substring(intS + ("ロングポジション(勝率%）</td><td align=right>").Length, intE - (intS + ("ロングポジション(勝率%）</td><td align=right>").Length))
                        intS = value(7).IndexOf("(")
                        intE = value(7).IndexOf("%)", intS + 1)
                        If IsNumeric(value(7).Substring(intS + 1, intE - (intS + 1))) Then
                            value(7) = value(7).Substring(intS + 1, intE - (intS + 1))
                        Else
                            value(7) = 0
                        End If
                        kamoku = kamoku + 1
                    Case 11 ''負率抽出
                        ' value(9) likewise keeps the percentage inside the parentheses of the
                        ' cell that ends at the "負率" label.
                        intS = Line.IndexOf("</td><td align=right>", intS + 1)
                        intE = Line.IndexOf("</td><td>負率", intS + 1)
                        value(9) = Line.Substring(intS + ("</td><td align=right>").Length, intE - (intS + ("</td><td align=right>").Length))
                        intS = value(9).IndexOf("(")
                        intE = value(9).IndexOf("%)", intS + 1)
                        If IsNumeric(value(9).Substring(intS + 1, intE - (intS + 1))) Then
                            value(9) = value(9).Substring(intS + 1, intE - (intS + 1))
                        Else
                            value(9) = 0
                        End If
                        kamoku = kamoku + 1
                End Select

                Line = SR.ReadLine
            Loop

            ' value(10) is always 0; the report provides nothing for it.
            value(10) = 0

            ' The eleven values fill the columns in index order, and the DataTable converts each
            ' one to its column's type.
            targetTable.Rows.Add(value(0), value(1), value(2), value(3), value(4), value(5), value(6), value(7), value(8), value(9), value(10))

        Catch ex As Exception

            MessageBox.Show("結果ファイル読込中にエラーが発生しました。" & ex.Message, "通知")

        End Try

        ' Closed after the Try, so the file is released on both the normal and the caught path.
        SR.Close()

        Return targetTable
    End Function

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

End Class
