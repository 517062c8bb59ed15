' Shared helpers: two that append a line of text to a file in the current directory, and a
' recursive search that lists matching file paths under a folder.
Imports System.IO

Module Module1
    '---------------------------------------------------------------------------
    'デバッグ用にテキストファイルに処理状況を記録する
    '
    Sub DebugWriteText(ByVal iText As String)
        Dim stw As StreamWriter
        Dim stInputPath As String

        stInputPath = System.IO.Directory.GetCurrentDirectory()

        If stInputPath.EndsWith("\") = True Then
            stInputPath = stInputPath & "デバッグ.txt"
        Else
            stInputPath = stInputPath & "\デバッグ.txt"
        End If

        ' FileMode.Append creates the file if it is missing and writes at its end; opening and
        ' closing on each call puts each line on disk at once.
        stw = New StreamWriter(New FileStream(stInputPath, FileMode.Append))
        stw.WriteLine(iText)
        stw.Close()
    End Sub

    ''' <summary>
    ''' Works like DebugWriteText, but the file is named iFName plus ".txt".
    ''' </summary>
    Sub DebugWriteText2(ByVal iFName As String, ByVal iText As String)
        Dim stw As StreamWriter
        Dim stInputPath As String

        stInputPath = System.IO.Directory.GetCurrentDirectory()

        If stInputPath.EndsWith("\") = True Then
            stInputPath = stInputPath & iFName & ".txt"
        Else
            stInputPath = stInputPath & "\" & iFName & ".txt"
        End If

        stw = New StreamWriter(New FileStream(stInputPath, FileMode.Append))
        stw.WriteLine(iText)
        stw.Close()
    End Sub


    '---------------------------------------------------------------------------
    'パス以下のファイル一覧を返す。下層フォルダも検索する
    '
    Public Function GetFilesMostDeep(ByVal stRootPath As String, ByVal stPattern As String) As String()
        'パス以下のファイル一覧を返す。下層フォルダも検索する
        Dim strPathList As New System.Collections.Specialized.StringCollection
        Dim stFileName As String
        Dim stDirName As String
        Dim stResult() As String
        Dim stFilePath() As String

        Try
            ' Matches in the folder itself come first, then each subfolder's matches in turn,
            ' depth first.
            For Each stFileName In System.IO.Directory.GetFiles(stRootPath, stPattern)
                strPathList.Add(stFileName)
            Next
            For Each stDirName In System.IO.Directory.GetDirectories(stRootPath)
                stFilePath = GetFilesMostDeep(stDirName, stPattern)
                ' A subfolder whose search failed returns Nothing after its own message and adds
                ' nothing.
                If Not stFilePath Is Nothing Then
                    strPathList.AddRange(stFilePath)
                End If
            Next
            ' With no matches, ReDim to -1 gives a zero-length array rather than Nothing; an error
            ' returns Nothing.
            ReDim stResult(strPathList.Count - 1)
            strPathList.CopyTo(stResult, 0)
            GetFilesMostDeep = stResult
        Catch ex As Exception
            MessageBox.Show("ＥＡ下層フォルダ検索中にエラーが発生しました。" & ex.Message, "通知")
            Exit Function
        End Try
    End Function

End Module
