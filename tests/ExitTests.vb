' Job 3: 終了 writes MT4BackTestTool.ini in the order DataLoad reads it, and Symbol.ini.
Public Class ExitTests
    Inherits ProgramTest

    <Test>
    Public Sub WritesTheSettingsThatARestartReadsBack()
        WriteIni(Ini())
        Dim m = OpenMain()
        m.Kikan1.Checked = True
        m.Model3.Checked = True
        m.CheckDate1.Checked = True
        m.OpenDate1.Value = New Date(2021, 3, 4)
        m.Endbtn.PerformClick()

        Dim expected = Ini()
        expected(1) = "1000110"
        expected(2) = "3"
        expected(3) = "1"
        expected(4) = New Date(2021, 3, 4).ToShortDateString
        Assert.That(File.ReadAllLines("MT4BackTestTool.ini"), [Is].EqualTo(expected))
        ' The blank line of the set-up Symbol.ini is dropped, and a pair with no number is written
        ' with a trailing comma.
        Assert.That(File.ReadAllLines("Symbol.ini"), [Is].EqualTo({"EURUSD,", "USDJPY,20"}))
        Assert.IsTrue(m.IsDisposed)

        Dim again = OpenMain()
        Assert.IsTrue(again.Kikan1.Checked)
        Assert.IsTrue(again.Model3.Checked)
        Assert.IsTrue(again.CheckDate1.Checked)
        Assert.IsTrue(again.OpenDate1.Enabled)
        Assert.That(again.OpenDate1.Value.Date, [Is].EqualTo(New Date(2021, 3, 4)))
        Assert.That(again.SymbolPair2.Items.Cast(Of String), [Is].EqualTo({"EURUSD", "USDJPY"}))
    End Sub

    <Test>
    Public Sub ANewUsersExitLeavesSymbolIniAsItWas()
        Dim m = OpenMain(Answer())
        m.Endbtn.PerformClick()

        ' With no ini to load, the start-up message is answered; exit still creates the ini but
        ' leaves Symbol.ini byte for byte, blank line and LF endings included.
        Assert.IsTrue(File.Exists("MT4BackTestTool.ini"))
        Assert.That(File.ReadAllText("Symbol.ini"), [Is].EqualTo("EURUSD" & vbLf & vbLf & "USDJPY,20" & vbLf))
    End Sub

End Class
