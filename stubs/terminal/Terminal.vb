' Stand-in for the MT4 terminal (terminal.exe), a host program that can't be had here. Started
' with the option text and the path of MT4BackTest.txt, it reads the tester keys, reads the .set
' file named by TestExpertParameters from the folder of MT4BackTest.txt, and writes the report at
' TestReport (resolved against the tester folder's parent, the data folder): an HTML page of what
' it was asked and the parameters, with a blank .gif of the same name beside it. It trades
' nothing (there is no price history here), so its result figures are zero. Each start is
' recorded with its arguments in terminal.log in the current directory.
Imports System.IO
Imports System.Net
Imports System.Text

Module Terminal

    ' A 1x1 blank GIF.
    ReadOnly BlankGif As Byte() = {&H47, &H49, &H46, &H38, &H39, &H61, 1, 0, 1, 0, &H80, 0, 0, &HFF, &HFF, &HFF,
        0, 0, 0, &H21, &HF9, 4, 1, 0, 0, 0, 0, &H2C, 0, 0, 0, 0, 1, 0, 1, 0, 0, 2, 2, &H44, 1, 0, &H3B}

    Function LocalPath(ByVal p As String) As String
        Return p.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Function Row(ByVal name As String, ByVal value As String) As String
        Return "<tr><td>" & WebUtility.HtmlEncode(name) & "</td><td>" & WebUtility.HtmlEncode(value) & "</td></tr>"
    End Function

    Sub Main(ByVal args As String())
        File.AppendAllText("terminal.log", "terminal " & String.Join(" ", args) & Environment.NewLine)
        If args.Length = 0 OrElse Not args(args.Length - 1).ToLower.EndsWith(".txt") Then Exit Sub

        Dim optionFile As String = Path.GetFullPath(LocalPath(args(args.Length - 1)))
        Dim keys As New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(optionFile, Encoding.Default)
            If Not line.StartsWith(";") AndAlso line.Contains("=") Then
                keys(line.Substring(0, line.IndexOf("=")).Trim) = line.Substring(line.IndexOf("=") + 1).Trim
            End If
        Next
        Dim value = Function(key As String) If(keys.ContainsKey(key), keys(key), "")

        Dim testerFolder As String = Path.GetDirectoryName(optionFile)
        Dim report As String = Path.Combine(Path.GetDirectoryName(testerFolder), LocalPath(value("TestReport")))
        If File.Exists(report) AndAlso value("TestReplaceReport").ToLower <> "true" Then Exit Sub

        Dim html As New StringBuilder
        html.AppendLine("<html><head><title>Strategy Tester: " & WebUtility.HtmlEncode(value("TestExpert")) & "</title></head><body>")
        html.AppendLine("<table>")
        html.AppendLine(Row("Expert", value("TestExpert")))
        html.AppendLine(Row("Symbol", value("TestSymbol")))
        html.AppendLine(Row("Period", value("TestPeriod")))
        html.AppendLine(Row("Model", value("TestModel")))
        html.AppendLine(Row("Spread", value("TestSpread")))
        html.AppendLine(Row("Optimization", value("TestOptimization")))
        If value("TestDateEnable").ToLower = "true" Then
            html.AppendLine(Row("Dates", value("TestFromDate") & " - " & value("TestToDate")))
        Else
            html.AppendLine(Row("Dates", "all"))
        End If
        html.AppendLine("</table>")

        html.AppendLine("<table>")
        Dim setFile As String = Path.Combine(testerFolder, LocalPath(value("TestExpertParameters")))
        If File.Exists(setFile) Then
            For Each line As String In File.ReadAllLines(setFile, Encoding.Default)
                If line.Contains("=") AndAlso Not line.Substring(0, line.IndexOf("=")).Contains(",") Then
                    html.AppendLine(Row(line.Substring(0, line.IndexOf("=")), line.Substring(line.IndexOf("=") + 1)))
                End If
            Next
        End If
        html.AppendLine("</table>")

        html.AppendLine("<table>")
        html.AppendLine(Row("Total net profit", "0.00"))
        html.AppendLine(Row("Profit factor", "0.00"))
        html.AppendLine(Row("Maximal drawdown", "0.00"))
        html.AppendLine(Row("Total trades", "0"))
        html.AppendLine("</table></body></html>")

        Directory.CreateDirectory(Path.GetDirectoryName(report))
        File.WriteAllText(report, html.ToString, Encoding.Default)
        File.WriteAllBytes(Path.ChangeExtension(report, ".gif"), BlankGif)
    End Sub

End Module
