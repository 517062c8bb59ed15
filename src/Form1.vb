' Lists the compiled .ex4 files under MT4Folder2's MQL4\Experts in lbx1 and the symbols from
' Symbol.ini in lbx2. Selecting in either list fills lbx3 with the matching .set files in
' MT4Folder3. Clicking a .set file loads it into dgv1 and records it in GridFile, which Button5
' later uses to write the grid back. The other buttons copy, rename, delete or create .set files,
' the last from the inputs block of the selected expert's .ini file. Rename is a two-step mode:
' Button3 opens it and disables the rest of the form, and Button7 or Button8 closes it.
Imports System.Text
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Folder paths copied from Main on load. MT4Folder2 is the root searched for MQL4\Experts.
    ''' MT4Folder3 holds the .set and .ini files, and most handlers add its trailing backslash when
    ''' it is missing.
    ''' </summary>
    Public MT4Folder1, MT4Folder2, MT4Folder3 As String

    ''' <summary>
    ''' The .set file that lbx3_Click loaded into dgv1, where Button5 saves it back.
    ''' </summary>
    Private GridFile As String

    ''' <summary>
    ''' Fills lbx1 first, then lbx2. An error while listing experts exits before the symbol file is
    ''' read, so lbx2 then stays empty.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MT4Folder1 = Main.MT4Folder1
        MT4Folder2 = Main.MT4Folder2
        MT4Folder3 = Main.MT4Folder3

        Dim strFolder4Experts As String '作業フォルダ
        '作業フォルダを取得！
        Dim arrFiles As String()

        Try
            ' MT4Folder2 is joined with no separator, so it needs its own trailing backslash. For
            ' example, "C:\T\" gives "C:\T\MQL4\Experts".
            strFolder4Experts = MT4Folder2 + "MQL4" + "\" + "Experts" '作業フォルダを取得
            If Not Directory.Exists(strFolder4Experts) Then
                MessageBox.Show(strFolder4Experts + "が見つかりません。", "通知")
                ' Exit Try skips only the expert listing, so the symbol list below is still
                ' loaded.
                Exit Try
            End If
            '例：
            'C:\Program Files\MetaTrader 4\MQL4\Experts
            'C:\Program Files\MetaTrader 4\MQL4\Experts\Free Robots
            '.ex4ファイル一覧コレクション['arrFiles']を作成！
            arrFiles = GetFilesMostDeep(strFolder4Experts, "*.ex4")

            '作業フォルダ['strFolder4Experts']内
            '.ex4ファイル一覧コレクション['arrFiles']から
            '.ex4ファイル名のみリストボックスへ追記！
            'また、子フォルダも追記！
            Dim f() As String = {"MQL4\Experts\"}
            ' The directory is split on "MQL4\Experts\". A file under "C:\T\MQL4\Experts\Sub"
            ' gives {"C:\T\", "Sub"} and is listed as "\Sub\x.ex4". A file directly in Experts has
            ' a directory with no trailing backslash, so no split happens and only the file name
            ' is listed.
            Dim arrFolderName() As String
            For Each strItem As String In arrFiles
                'ファイル名とフォルダ名を分離！
                arrFolderName = System.IO.Path.GetDirectoryName(strItem).Split(f, StringSplitOptions.RemoveEmptyEntries)

                If arrFolderName.Length <= 1 Then
                    lbx1.Items.Add(System.IO.Path.GetFileName(strItem))
                Else
                    lbx1.Items.Add("\" + arrFolderName(1) + "\" + System.IO.Path.GetFileName(strItem)) 'ファイル名追記
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("ＥＡ一覧取得中にエラーが発生しました。" + ex.Message, "通知")
            Exit Sub
        End Try

        ' Symbol.ini is looked up in the process's current working directory.
        Dim path As String = System.IO.Directory.GetCurrentDirectory()
        If path.EndsWith("\") Then
            path += "Symbol.ini"
        Else
            path += "\" + "Symbol.ini"
        End If

        Dim Sr As StreamReader

        Try
            Sr = New StreamReader(path, Encoding.Default)
        Catch ex As Exception
            MessageBox.Show("通貨ペア設定ファイルが見つかりません。" + ex.Message, "通知")
            ' If the file cannot be opened, lbx2 is left as it was, without even the "------"
            ' entry.
            Exit Sub
        End Try

        Dim s As String
        Dim arrStr() As String

        Try
            lbx2.Items.Clear()
            s = Sr.ReadLine()
            Do Until s Is Nothing
                ' Blank lines are skipped. For a line with commas, only the trimmed first field is
                ' kept, e.g. "EURUSD, 5" gives "EURUSD".
                If s.Trim <> "" Then
                    If s.Contains(",") = True Then
                        arrStr = s.Split(","c)
                        lbx2.Items.Add(arrStr(0).Trim)
                    Else
                        lbx2.Items.Add(s.Trim)
                    End If
                End If
                s = Sr.ReadLine()
            Loop
            ' "------" is appended last as the "no symbol filter" entry. lbx1_Click, lbx2_Click
            ' and Button6 compare against this exact text.
            lbx2.Items.Add("------")
        Catch ex As Exception
            MessageBox.Show("通貨ペア設定中にエラーが発生しました。" + ex.Message, "通知")
        End Try

        ' The Catch above does not exit, so the reader is closed even after a read error.
        Sr.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds lbx3 from MT4Folder3 using the expert's base name, with "_" and the symbol added
    ''' when a real symbol is selected. For example, "\Sub\Robo.ex4" with "EURUSD" searches
    ''' "Robo_EURUSD*.set". With no symbol, or with "------", it searches "Robo*.set", which also
    ''' matches symbol and numbered variants.
    ''' </summary>
    Private Sub lbx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbx1.Click

        Dim strEAName As String '作業フォルダ
        Dim selected_index1 As Integer
        Dim selected_index2 As Integer
        Dim strFilterSymbol As String = ""

        selected_index1 = lbx1.SelectedIndex
        selected_index2 = lbx2.SelectedIndex

        Dim strFolder As String
        If MT4Folder3.EndsWith("\") Then
            strFolder = MT4Folder3
        Else
            strFolder = MT4Folder3 + "\"
        End If

        Try
            If selected_index1 <> -1 Then
                'ファイル名とフォルダ名を分離！
                strEAName = System.IO.Path.GetFileName(lbx1.Items(selected_index1).ToString)

                If selected_index2 <> -1 Then
                    strFilterSymbol = lbx2.Items(selected_index2).ToString
                End If

                ' strFilterSymbol is still "" when lbx2 has no selection, so the sentinel
                ' comparison does not need the index check to short-circuit.
                If (selected_index2 <> -1) And (strFilterSymbol <> "------") Then
                    Dim fi As New System.IO.DirectoryInfo(MT4Folder3)
                    lbx3.Items.Clear()
                    ' The folder prefix is discarded by GetFileNameWithoutExtension, which here
                    ' serves only to drop ".ex4" and any subfolder from the list item.
                    For Each cfi As System.IO.FileInfo In fi.GetFiles(System.IO.Path.GetFileNameWithoutExtension(strFolder + strEAName) + "_" + lbx2.Items(selected_index2).ToString.Trim + "*.set")
                        lbx3.Items.Add(System.IO.Path.GetFileName(cfi.Name))
                    Next
                Else
                    Dim fi As New System.IO.DirectoryInfo(MT4Folder3)
                    lbx3.Items.Clear()
                    For Each cfi As System.IO.FileInfo In fi.GetFiles(System.IO.Path.GetFileNameWithoutExtension(strFolder + strEAName) + "*.set")
                        lbx3.Items.Add(System.IO.Path.GetFileName(cfi.Name))
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("最適化パラメータファイル一覧取得中にエラーが発生しました。" + ex.Message, "通知")
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same listing rules as lbx1_Click, but acts only when both lists have a selection.
    ''' If either is unselected, lbx3 keeps its current contents.
    ''' </summary>
    Private Sub lbx2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbx2.Click

        Dim strEAName As String '作業フォルダ
        Dim selected_index1 As Integer
        Dim selected_index2 As Integer

        selected_index1 = lbx1.SelectedIndex
        selected_index2 = lbx2.SelectedIndex

        Dim strFolder As String
        If MT4Folder3.EndsWith("\") Then
            strFolder = MT4Folder3
        Else
            strFolder = MT4Folder3 + "\"
        End If

        Try
            If selected_index1 <> -1 Then
                'ファイル名とフォルダ名を分離！
                strEAName = System.IO.Path.GetFileName(lbx1.Items(selected_index1).ToString)

                If selected_index2 <> -1 Then
                    Dim fi As New System.IO.DirectoryInfo(MT4Folder3)
                    lbx3.Items.Clear()
                    If lbx2.Items(selected_index2).ToString.Trim <> "------" Then
                        For Each cfi As System.IO.FileInfo In fi.GetFiles(System.IO.Path.GetFileNameWithoutExtension(strFolder + strEAName) + "_" + lbx2.Items(selected_index2).ToString.Trim + "*.set")
                            lbx3.Items.Add(System.IO.Path.GetFileName(cfi.Name))
                        Next
                    Else
                        For Each cfi As System.IO.FileInfo In fi.GetFiles(System.IO.Path.GetFileNameWithoutExtension(strFolder + strEAName) + "*.set")
                            lbx3.Items.Add(System.IO.Path.GetFileName(cfi.Name))
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("最適化パラメータファイル一覧取得中にエラーが発生しました。" + ex.Message, "通知")
        End Try

    End Sub

    ''' <summary>
    ''' Clears dgv1 and loads the selected .set file into it. The columns are: 0 the optimise flag
    ''' checkbox, 1 the name, 2 the value, 3 the start, 4 the step and 5 the end. The file name is
    ''' kept in GridFile for Button5.
    ''' </summary>
    Private Sub lbx3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbx3.Click

        Dim intRow As Integer
        Dim strTmp As String = ""
        Dim strSObject() As String
        Dim strFolder As String
        Dim strFilePath As String
        Dim i As Integer

        ' Rows shift down after each removal, so removing index 0 Count times empties the grid.
        If dgv1.Rows.Count > 0 Then
            For i = 0 To dgv1.Rows.Count - 1
                dgv1.Rows.RemoveAt(0)
            Next
        End If

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If

        If MT4Folder3.EndsWith("\") Then
            strFolder = MT4Folder3
        Else
            strFolder = MT4Folder3 + "\"
        End If

        strFilePath = lbx3.SelectedItem.ToString.Trim
        GridFile = strFilePath
        Dim Sr1 As StreamReader
        ' The reader is opened outside the Try, so a missing or locked file is not reported by the
        ' message below.
        Sr1 = New StreamReader(strFolder + strFilePath, Encoding.Default)
        Dim s As String

        Try
            s = Sr1.ReadLine()
            ' Reading stops at end of file. A blank line between parameters is skipped, while one
            ' within a parameter's lines (s = Nothing is also True for "") ends the reading. Each
            ' parameter takes up to five lines: name=value, then name,F=, name,1=, name,2= and
            ' name,3= for the flag, start, step and end.
            Do Until s Is Nothing
                If s.Trim = "" Then
                    s = Sr1.ReadLine()
                    Continue Do
                Else
                    dgv1.Rows.Add()
                    intRow = dgv1.Rows.Count - 1
                    ' A line without "=" has no second element. The resulting exception reaches
                    ' the Catch, which keeps the rows read so far and stops loading.
                    strSObject = s.Split("="c)
                    If strSObject(0) <> "" Then
                        dgv1.Rows(intRow).Cells(1).Value = strSObject(0).ToString
                        ' strTmp holds the current parameter name, so the following lines can be
                        ' checked as belonging to it.
                        strTmp = strSObject(0).ToString
                    End If
                    If strSObject(1) <> "" Then
                        ' Numeric text is stored as Double, e.g. "0.01" becomes 0.01. Other text
                        ' is kept as a string.
                        If IsNumeric(strSObject(1)) Then
                            dgv1.Rows(intRow).Cells(2).Value = CType(strSObject(1), Double)
                        Else
                            dgv1.Rows(intRow).Cells(2).Value = strSObject(1).ToString
                        End If
                    End If
                End If

                s = Sr1.ReadLine()
                If s = Nothing Then
                    Exit Do
                End If
                If s.Trim <> "" Then
                    strSObject = s.Split(","c)
                    If strSObject(0) <> "" Then
                        ' When the next line's name before the comma differs, this parameter has
                        ' no range lines and its range cells get "-----". Continue Do re-enters
                        ' the loop with s already holding the next parameter's line, so that line
                        ' is not lost. For example, "Lots=0.1" followed by "Magic=5" marks Lots
                        ' with "-----".
                        If strTmp <> strSObject(0).ToString Then
                            dgv1.Rows(intRow).Cells(3).Value = "-----"
                            dgv1.Rows(intRow).Cells(4).Value = "-----"
                            dgv1.Rows(intRow).Cells(5).Value = "-----"
                            Continue Do
                        End If
                    End If
                    strSObject = s.Split("="c)
                    If strSObject(1) <> "" Then
                        ' "Lots,F=1" splits on "=" to "1", which ticks column 0. Any other integer
                        ' leaves it unset, and non-integer text throws into the Catch.
                        If CType(strSObject(1), Integer) = 1 Then
                            dgv1.Rows(intRow).Cells(0).Value = True
                        End If
                    End If
                End If

                s = Sr1.ReadLine()
                If s = Nothing Then
                    Exit Do
                End If
                If s.Trim <> "" Then
                    strSObject = s.Split(","c)
                    If strSObject(0) <> "" Then
                        If strTmp <> strSObject(0).ToString Then
                            dgv1.Rows(intRow).Cells(3).Value = "-----"
                            dgv1.Rows(intRow).Cells(4).Value = "-----"
                            dgv1.Rows(intRow).Cells(5).Value = "-----"
                            Continue Do
                        End If
                    End If
                    strSObject = s.Split("="c)
                    If strSObject(1) <> "" Then
                        If IsNumeric(strSObject(1)) Then
                            dgv1.Rows(intRow).Cells(3).Value = CType(strSObject(1), Double)
                        Else
                            dgv1.Rows(intRow).Cells(3).Value = strSObject(1).ToString
                        End If
                    End If
                End If

                s = Sr1.ReadLine()
                If s = Nothing Then
                    Exit Do
                End If
                If s.Trim <> "" Then
                    strSObject = s.Split(","c)
                    If strSObject(0) <> "" Then
                        ' The start value was already read at this point, so only the step and end
                        ' cells are marked "-----".
                        If strTmp <> strSObject(0).ToString Then
                            dgv1.Rows(intRow).Cells(4).Value = "-----"
                            dgv1.Rows(intRow).Cells(5).Value = "-----"
                            Continue Do
                        End If
                    End If
                    strSObject = s.Split("="c)
                    If strSObject(1) <> "" Then
                        If IsNumeric(strSObject(1)) Then
                            dgv1.Rows(intRow).Cells(4).Value = CType(strSObject(1), Double)
                        Else
                            dgv1.Rows(intRow).Cells(4).Value = strSObject(1).ToString
                        End If
                    End If
                End If

                s = Sr1.ReadLine()
                If s = Nothing Then
                    Exit Do
                End If
                If s.Trim <> "" Then
                    strSObject = s.Split(","c)
                    If strSObject(0) <> "" Then
                        ' Only the end cell is still missing here, so only column 5 gets "-----".
                        If strTmp <> strSObject(0).ToString Then
                            dgv1.Rows(intRow).Cells(5).Value = "-----"
                            Continue Do
                        End If
                    End If
                    strSObject = s.Split("="c)
                    If strSObject(1) <> "" Then
                        If IsNumeric(strSObject(1)) Then
                            dgv1.Rows(intRow).Cells(5).Value = CType(strSObject(1), Double)
                        Else
                            dgv1.Rows(intRow).Cells(5).Value = strSObject(1).ToString
                        End If
                    End If
                End If

                ' Reads the line that the next loop pass treats as a new parameter.
                s = Sr1.ReadLine()
            Loop

        Catch ex As Exception
            MessageBox.Show("最適化パラメータファイル読込み中にエラーが発生しました。" + ex.Message, "通知")
        End Try

        Sr1.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Grows the grid width and the list and grid heights by however much the form exceeds 946 by
    ''' 538. For example, a width of 1046 gives dgv1 a width of 432. Below those sizes the controls
    ''' keep their last sizes.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '画面をリサイズした時の処理を行う
        Try
            If Me.Width >= 946 Then
                dgv1.Width = 332 + (Me.Width - 946)
            End If

            If Me.Height >= 538 Then
                lbx1.Height = 376 + (Me.Height - 538)
                lbx2.Height = 376 + (Me.Height - 538)
                lbx3.Height = 376 + (Me.Height - 538)
                dgv1.Height = 376 + (Me.Height - 538)
            End If
        Catch ex As Exception
            MessageBox.Show("画面リサイズ中にエラーが発生しました。" + ex.Message, "通知")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected .set file to the first free numbered name. For example, if Robo_1.set
    ''' exists, n ends at 2 and Robo_2.set is created.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim n As Integer = 1
        Dim strBaseName As String
        Dim strFileBefore, strFileAfter As String
        Dim strPath As String

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If

        Try
            ' "Loop Until 1 = 0" never ends the loop by itself, so only Exit Do stops the search.
            Do
                If MT4Folder3.EndsWith("\") Then
                    strPath = MT4Folder3
                Else
                    strPath = MT4Folder3 + "\"
                End If
                strBaseName = System.IO.Path.GetFileNameWithoutExtension(lbx3.SelectedItem.ToString.Trim)
                If Not System.IO.File.Exists(strPath + strBaseName + "_" + n.ToString + ".set") Then
                    Exit Do
                End If
                n = n + 1
            Loop Until 1 = 0
        Catch ex As Exception
            MessageBox.Show("パラメータファイルコピー中にエラーが発生しました。" + ex.Message, "通知")
            Exit Sub
        End Try

        Try
            ' The source is rebuilt as base name plus ".set", so a list entry with a differently
            ' cased extension still copies the same file.
            strFileBefore = strPath + strBaseName + ".set"
            strFileAfter = strPath + strBaseName + "_" + n.ToString + ".set"
            System.IO.File.Copy(strFileBefore, strFileAfter)
        Catch ex As Exception
            MessageBox.Show("パラメータファイルコピー中にエラーが発生しました。" + ex.Message, "通知")
            Exit Sub
        End Try

        ' The copy is appended to the end of lbx3 without checking whether it matches the current
        ' filter.
        lbx3.Items.Add(strBaseName + "_" + n.ToString + ".set")

    End Sub

    ''' <summary>
    ''' Enters rename mode. It shows the name box pre-filled with the base name, and disables every
    ''' other control so the lbx3 selection cannot change until Button7 or Button8 ends the mode.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If
        TextBox1.Visible = True
        Label5.Visible = True
        Button7.Visible = True
        Button8.Visible = True
        TextBox1.Text = System.IO.Path.GetFileNameWithoutExtension(lbx3.SelectedItem.ToString)
        lbx1.Enabled = False
        lbx2.Enabled = False
        lbx3.Enabled = False
        dgv1.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False

    End Sub

    ''' <summary>
    ''' Renames the selected .set file in MT4Folder3 to the typed name plus ".set", then swaps the
    ''' entry in lbx3 and leaves rename mode. On a name clash or a rename error the mode stays
    ''' active, so the user can edit the name or cancel.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim n As Integer = 1
        Dim strBaseName As String
        Dim strPath As String

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If

        If MT4Folder3.EndsWith("\") Then
            strPath = MT4Folder3
        Else
            strPath = MT4Folder3 + "\"
        End If
        strBaseName = System.IO.Path.GetFileNameWithoutExtension(lbx3.SelectedItem.ToString.Trim)
        ' Leaving the pre-filled name unchanged hits this check, because the file itself exists
        ' under that name.
        If System.IO.File.Exists(strPath + TextBox1.Text.Trim + ".set") Then
            MessageBox.Show("同じ名前のファイルが存在します。", "通知")
            Exit Sub
        End If

        Try
            ' RenameFile takes only the new file name as its second argument, so the file stays in
            ' MT4Folder3.
            My.Computer.FileSystem.RenameFile(strPath + strBaseName + ".set", TextBox1.Text.Trim + ".set")
        Catch ex As Exception
            MessageBox.Show("パラメータファイルリネーム中にエラーが発生しました。" + ex.Message, "通知")
            Exit Sub
        End Try

        lbx3.Items.Add(TextBox1.Text.Trim + ".set")
        lbx3.Items.Remove(strBaseName + ".set")

        TextBox1.Visible = False
        Label5.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        lbx1.Enabled = True
        lbx2.Enabled = True
        lbx3.Enabled = True
        dgv1.Enabled = True
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = True

    End Sub

    ''' <summary>
    ''' Leaves rename mode and restores the same control state as a successful Button7, without
    ''' touching any file.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        TextBox1.Visible = False
        Label5.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        lbx1.Enabled = True
        lbx2.Enabled = True
        lbx3.Enabled = True
        dgv1.Enabled = True
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes the selected .set file after an OK/Cancel prompt. The list entry is removed only if
    ''' File.Delete does not throw.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim n As Integer = 1
        Dim strFile As String
        Dim strPath As String

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If

        If MT4Folder3.EndsWith("\") Then
            strPath = MT4Folder3
        Else
            strPath = MT4Folder3 + "\"
        End If
        strFile = lbx3.SelectedItem.ToString.Trim

        If MessageBox.Show(strFile + "を削除します。よろしいですか？", "確認", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            System.IO.File.Delete(strPath + strFile)
        Catch ex As Exception
            MessageBox.Show("パラメータファイル削除中にエラーが発生しました。" + ex.Message, "通知")
            Exit Sub
        End Try

        lbx3.Items.Remove(strFile)

    End Sub

    ''' <summary>
    ''' Writes every dgv1 row back to GridFile in MT4Folder3 in the layout lbx3_Click reads. A row
    ''' with columns 2 to 5 set to Lots, 0.1, 0.01, 0.01, 1 and ticked is written as "Lots=0.1",
    ''' "Lots,F=1", "Lots,1=0.01", "Lots,2=0.01", "Lots,3=1". A row with "-----" in all three range
    ''' cells is written as "Lots=0.1" only.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim i As Integer
        Dim strFile As String
        Dim strPath As String
        Dim sw As StreamWriter
        Dim szLine As String

        If dgv1.Rows.Count <= 0 Then
            Exit Sub
        End If

        If lbx3.SelectedIndex < 0 Then
            Exit Sub
        End If

        If MT4Folder3.EndsWith("\") Then
            strPath = MT4Folder3
        Else
            strPath = MT4Folder3 + "\"
        End If
        strFile = GridFile


        ' Passing False for append empties the file before writing. The Catch only reports the
        ' error, so sw.Close below still runs.
        sw = New StreamWriter(strPath + strFile, False, Encoding.Default)

        Try
            For i = 0 To dgv1.RowCount - 1
                ' If any of the value and range cells is empty, only "name=" plus the value, when
                ' present, is written, with no flag or range lines.
                If IsNothing(dgv1.Rows(i).Cells(2).Value) Or _
                   IsNothing(dgv1.Rows(i).Cells(3).Value) Or _
                   IsNothing(dgv1.Rows(i).Cells(4).Value) Or _
                   IsNothing(dgv1.Rows(i).Cells(5).Value) Then
                    If Not IsNothing(dgv1.Rows(i).Cells(2).Value) Then
                        szLine = dgv1.Rows(i).Cells(1).Value.ToString + "=" & dgv1.Rows(i).Cells(2).Value
                        sw.WriteLine(szLine)
                    Else
                        szLine = dgv1.Rows(i).Cells(1).Value.ToString + "="
                        sw.WriteLine(szLine)
                    End If
                Else
                    szLine = dgv1.Rows(i).Cells(1).Value.ToString + "=" + dgv1.Rows(i).Cells(2).Value.ToString
                    sw.WriteLine(szLine)
                    ' The flag line is written only when all three range cells hold real values.
                    ' Each range line below is checked on its own.
                    If (dgv1.Rows(i).Cells(3).Value.ToString <> "-----") And _
                       (dgv1.Rows(i).Cells(4).Value.ToString <> "-----") And _
                       (dgv1.Rows(i).Cells(5).Value.ToString <> "-----") Then
                        ' An unset checkbox cell converts to False, so it is written as F=0.
                        If CType(dgv1.Rows(i).Cells(0).Value, Boolean) Then
                            szLine = dgv1.Rows(i).Cells(1).Value.ToString + ",F=1"
                        Else
                            szLine = dgv1.Rows(i).Cells(1).Value.ToString + ",F=0"
                        End If
                        sw.WriteLine(szLine)
                    End If
                    If dgv1.Rows(i).Cells(3).Value.ToString <> "-----" Then
                        szLine = dgv1.Rows(i).Cells(1).Value.ToString + ",1=" + dgv1.Rows(i).Cells(3).Value.ToString
                        sw.WriteLine(szLine)
                    End If
                    If dgv1.Rows(i).Cells(4).Value.ToString <> "-----" Then
                        szLine = dgv1.Rows(i).Cells(1).Value.ToString + ",2=" + dgv1.Rows(i).Cells(4).Value.ToString
                        sw.WriteLine(szLine)
                    End If
                    If dgv1.Rows(i).Cells(5).Value.ToString <> "-----" Then
                        szLine = dgv1.Rows(i).Cells(1).Value.ToString + ",3=" + dgv1.Rows(i).Cells(5).Value.ToString
                        sw.WriteLine(szLine)
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("パラメータファイル保存中にエラーが発生しました。" + ex.Message, "通知")
        End Try

        sw.Close()

    End Sub

    ''' <summary>
    ''' Creates a .set file from the selected expert's .ini file in MT4Folder3, copying the lines
    ''' between &lt;inputs&gt; and &lt;/inputs&gt;. For example, "Robo.ex4" with "EURUSD" selected
    ''' reads Robo.ini and writes Robo_EURUSD.set. With no symbol, or with "------", it writes
    ''' Robo.set.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim i As Integer
        ' file1 keeps this text when the selected item does not end in ".ex4", and that text goes
        ' to the existence check below.
        Dim file1 As String = "Nullable"
        Dim file2 As String = ""
        Dim strFile As String

        If lbx1.SelectedIndex < 0 Then
            MessageBox.Show("ＥＡを選択してください。", "通知")
            Exit Sub
        End If

        If lbx1.Items(lbx1.SelectedIndex).ToString.ToLower.EndsWith(".ex4") Then
            ' Substring drops the four-character ".ex4", and GetFileName drops any "\Sub\" prefix.
            ' Here MT4Folder3 is joined without adding a backslash.
            file1 = MT4Folder3 + System.IO.Path.GetFileName(lbx1.Items(lbx1.SelectedIndex).ToString.Substring(0, lbx1.Items(lbx1.SelectedIndex).ToString.Length - 4)) + ".ini"
            If lbx2.SelectedIndex = -1 Then
                file2 = MT4Folder3 + System.IO.Path.GetFileName(lbx1.Items(lbx1.SelectedIndex).ToString.Substring(0, lbx1.Items(lbx1.SelectedIndex).ToString.Length - 4)) + ".set"
            Else
                If lbx2.SelectedItem.ToString = "------" Then
                    file2 = MT4Folder3 + System.IO.Path.GetFileName(lbx1.Items(lbx1.SelectedIndex).ToString.Substring(0, lbx1.Items(lbx1.SelectedIndex).ToString.Length - 4)) + ".set"
                Else
                    file2 = MT4Folder3 + System.IO.Path.GetFileName(lbx1.Items(lbx1.SelectedIndex).ToString.Substring(0, lbx1.Items(lbx1.SelectedIndex).ToString.Length - 4)) + "_" + lbx2.SelectedItem.ToString.Trim + ".set"
                End If
            End If
        End If

        If Not System.IO.File.Exists(file1) Then
            MessageBox.Show("ＥＡの設定ファイルが存在しません。ＭＴ４上でＥＡの「エキスパート設定」を行ってください。", "通知")
            Exit Sub
        End If

        Dim Sr2 As StreamReader
        Dim Sw2 As StreamWriter

        Sr2 = New StreamReader(file1, Encoding.Default)
        ' The writer is opened before any reading, so the target .set file is created or emptied
        ' even if the .ini file has no inputs block.
        Sw2 = New StreamWriter(file2, False, Encoding.Default)

        Try
            strFile = Sr2.ReadLine
            ' Skips lines until one containing <inputs>. The Peek test stops the search at end of
            ' file.
            Do While Sr2.Peek > -1
                If strFile.Contains("<inputs>") Then
                    Exit Do
                End If
                strFile = Sr2.ReadLine
            Loop
            ' Moves past the <inputs> line, then copies lines until </inputs>. For example,
            ' "<inputs>", "Lots=0.1", "Lots,F=0", "</inputs>" writes the two middle lines.
            strFile = Sr2.ReadLine
            Do While Sr2.Peek > -1
                If strFile.Contains("</inputs>") Then
                    Exit Do
                End If
                Sw2.WriteLine(strFile)
                strFile = Sr2.ReadLine
            Loop
        Catch ex As Exception
            MessageBox.Show("パラメータファイル作成中にエラーが発生しました。" + ex.Message, "通知")
            Sr2.Close()
            Sw2.Close()
            Exit Sub
        End Try

        Sr2.Close()
        Sw2.Close()

        ' The file may have overwritten one already listed, so the name is added to lbx3 only if
        ' no case-insensitive match is already there.
        For i = 0 To lbx3.Items.Count - 1
            If lbx3.Items(i).ToString.ToLower = System.IO.Path.GetFileName(file2).ToLower Then
                Exit Sub
            End If
        Next
        lbx3.Items.Add(System.IO.Path.GetFileName(file2))

    End Sub

End Class
