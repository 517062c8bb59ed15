' Jobs 4 to 7 and 10: 実行 through the terminal stand-in, 中止, the after-test actions, MT4起動, 期間.
Public Class RunTests
    Inherits ProgramTest

    ' The main window with Sample.ex4 and EURUSD ticked, its .set files in the tester folder.
    Private Function Prepared(ByVal lines As String()) As WindowsApplication.Main
        ' Sample.set and Sample_EURUSD.set both exist, so the run's choice of the pair's file
        ' shows in the report.
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample.set"), {"Lots=0.1"})
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample_EURUSD.set"), {"Lots=0.2", "Lots,F=0", "Lots,1=0.1", "Lots,2=0.1", "Lots,3=1"})
        WriteIni(lines)
        Dim m = OpenMain()
        m.EAList.SetItemChecked(m.EAList.Items.IndexOf("Sample.ex4"), True)
        ' Item 0 of SymbolPair2 is EURUSD, the first line of Symbol.ini.
        m.SymbolPair2.SetItemChecked(0, True)
        Return m
    End Function

    Private Function Lines(ByVal file As String) As String()
        ' An absent file reads as no lines, so asserts can run before a process has written it.
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
    End Function

    ' The lines of a file that a started process writes, once it is there.
    Private Function LinesOnceWritten(ByVal file As String) As String()
        ' Polls for up to 10 seconds, since a started process writes its file on its own time.
        Dim waitEnd As Date = Now.AddSeconds(10)
        Do Until IO.File.Exists(file) OrElse Now > waitEnd
            Threading.Thread.Sleep(100)
        Loop
        Return Lines(file)
    End Function

    <Test>
    Public Sub RunsEachTimeframeAndMovesTheReportsIntoTheDatedFolder()
        Dim settings = Ini()
        ' Turns period 1 on with Ini's dates, so TestDateEnable is true and the dates enter the
        ' report name.
        settings(3) = "1"
        Dim m = Prepared(settings)
        ' One answer for the start question, one for the end message.
        Run(Sub() m.StartBtn.PerformClick(), Answer(), Answer())

        Assert.That(Messages, [Is].EqualTo({"バックテストを開始します。", "バックテストが終了しました。"}))
        Assert.That(Lines(Path.Combine(TesterFolder, "MT4BackTest.txt")), [Is].EqualTo({"; start strategy tester",
            "TestExpert=Sample", "TestExpertParameters=Sample_EURUSD.set", "TestSymbol=EURUSD", "TestPeriod=H4", "TestModel=1",
            "TestOptimization=false", "TestDateEnable=true", "TestFromDate=2020.01.02", "TestToDate=2020.12.30",
            "TestReport=tester\files\001_Sample_EURUSD_H4_2020.01.02-2020.12.30_0.htm", "TestReplaceReport=true", "TestShutdownTerminal=true"}))
        Dim folder = Directory.GetDirectories(ResultsFolder).Single
        ' One results folder, named as eight digits, an underscore and six digits.
        Assert.That(Path.GetFileName(folder), Does.Match("^\d{8}_\d{6}$"))
        Assert.That(Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)), [Is].EquivalentTo({
            "001_Sample_EURUSD_H1_2020.01.02-2020.12.30_0.htm", "001_Sample_EURUSD_H1_2020.01.02-2020.12.30_0.gif",
            "001_Sample_EURUSD_H4_2020.01.02-2020.12.30_0.htm", "001_Sample_EURUSD_H4_2020.01.02-2020.12.30_0.gif"}))
        ' Lots=0.2 comes from Sample_EURUSD.set, not Sample.set.
        Assert.That(File.ReadAllText(Path.Combine(folder, "001_Sample_EURUSD_H1_2020.01.02-2020.12.30_0.htm")), Does.Contain("<td>Lots</td><td>0.2</td>"))
        ' The log beside the folder lists EA, pair, timeframe and period, each level indented two
        ' more spaces.
        Assert.That(Lines(folder & ".log"), [Is].EqualTo({"Sample.ex4", "  EURUSD", "    H1", "      期間その1", "    H4", "      期間その1"}))
    End Sub

    <Test>
    Public Sub APeriodTickedInTheIniRunsWithItsOwnDates()
        Dim settings = Ini()
        settings(1) = "0000100"
        settings(9) = "1"
        settings(10) = New Date(2019, 5, 6).ToShortDateString
        Dim m = Prepared(settings)
        Run(Sub() m.StartBtn.PerformClick(), Answer(), Answer())

        Assert.That(Lines(Path.Combine(TesterFolder, "MT4BackTest.txt")), Has.Member("TestDateEnable=true").And.Member("TestFromDate=2019.05.06"))
        Assert.That(Lines(Directory.GetDirectories(ResultsFolder).Single & ".log"), [Is].EqualTo({"Sample.ex4", "  EURUSD", "    H1", "      期間その3"}))
    End Sub

    <Test>
    Public Sub AnOptimisationRunWithoutTheSubfolderOptionReportsIntoTheResultsFolder()
        Dim settings = Ini()
        settings(1) = "0000100"
        settings(24) = "0"
        Dim m = Prepared(settings)
        m.CheckOptim1.Checked = True
        Run(Sub() m.StartBtn.PerformClick(), Answer(), Answer())

        ' With no period ticked, TestDateEnable is false and the optimisation report name carries
        ' no dates.
        Assert.That(Lines(Path.Combine(TesterFolder, "MT4BackTest.txt")), Has.Member("TestOptimization=true").And.Member("TestDateEnable=false").And.Member("TestReport=tester\files\001_OptimizationReport_Sample_EURUSD_H1_0.htm"))
        Assert.That(Directory.GetFileSystemEntries(ResultsFolder).Select(Function(f) Path.GetFileName(f)), [Is].EquivalentTo({
            "001_OptimizationReport_Sample_EURUSD_H1_0.htm", "001_OptimizationReport_Sample_EURUSD_H1_0.gif"}))
    End Sub

    <Test>
    Public Sub EachCheckBeforeARunShowsItsMessageAndStartsNoTerminal()
        WriteIni(Ini())
        Dim m = OpenMain()
        Dim missingFolder = m.MT4Folder1
        ' A folder that does not exist, given with a trailing backslash, is the first check to
        ' fail.
        m.MT4Folder1 = Path.Combine(Root, "none") & "\"
        Run(Sub() m.StartBtn.PerformClick(), Answer())
        m.MT4Folder1 = missingFolder
        Run(Sub() m.StartBtn.PerformClick(), Answer())
        m.EAList.SetItemChecked(m.EAList.Items.IndexOf("Sample.ex4"), True)
        Run(Sub() m.StartBtn.PerformClick(), Answer())
        m.SymbolPair2.SetItemChecked(0, True)
        ' Kikan5 and Kikan6 are the H1 and H4 boxes that Ini ticks; unticking both leaves no
        ' timeframe.
        m.Kikan5.Checked = False
        m.Kikan6.Checked = False
        Run(Sub() m.StartBtn.PerformClick(), Answer())
        m.Kikan5.Checked = True
        Run(Sub() m.StartBtn.PerformClick(), Answer())
        ' With the set file in place, all checks pass and the start question is answered Cancel.
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample.set"), {"Lots=0.1"})
        Run(Sub() m.StartBtn.PerformClick(), Answer(DialogResult.Cancel))

        Assert.That(Messages, [Is].EqualTo({Path.Combine(Root, "none") & "\が見つかりません。", "対象ＥＡが選択されていません。",
            "対象通貨ペアが選択されていません。", "対象時間が選択されていません。", "Sample.ex4*.setが見つかりません。", "バックテストを開始します。"}))
        ' None of the six attempts started the terminal or wrote the option file.
        Assert.IsFalse(File.Exists("terminal.log"))
        Assert.IsFalse(File.Exists(Path.Combine(TesterFolder, "MT4BackTest.txt")))
    End Sub

    <Test>
    Public Sub StopEndsTheRunAfterTheCurrentTerminalRun()
        Dim m = Prepared(Ini())
        ' H1 and H4 are ticked, so two terminal runs are planned; the stop is clicked once the
        ' first start is logged, and only its report is kept.
        Run(Sub() m.StartBtn.PerformClick(), Answer(),
            WhenTrue(Function() Lines("terminal.log").Length = 1, Sub() m.CancelBtn.PerformClick()),
            Answer())

        Assert.That(Lines("terminal.log").Length, [Is].EqualTo(1))
        Assert.That(Directory.GetFiles(Directory.GetDirectories(ResultsFolder).Single, "*.htm").Length, [Is].EqualTo(1))
        Assert.IsTrue(m.StartBtn.Enabled)
    End Sub

    <Test>
    Public Sub ClosingTheProgramAfterTheTestWritesTheIniAsExitDoes()
        Dim m = Prepared(Ini())
        m.Kikan6.Checked = False
        ' Index 4 of cboEnd closes the program after the test; only the start question is
        ' answered.
        m.cboEnd.SelectedIndex = 4
        Run(Sub() m.StartBtn.PerformClick(), Answer())

        Assert.IsTrue(m.IsDisposed)
        Assert.That(File.ReadAllLines("MT4BackTestTool.ini")(1), [Is].EqualTo("0000100"))
    End Sub

    <Test>
    Public Sub AShutdownFollowsTheWarningUnlessItIsCancelled()
        Dim m = Prepared(Ini())
        m.Kikan6.Checked = False
        m.cboEnd.SelectedIndex = 1
        ' Index 1 asks for a shutdown; its warning form is cancelled here and confirmed below.
        Run(Sub() m.StartBtn.PerformClick(), Answer(), OnForm(Of WindowsApplication.fromMsg)(Sub(f) f.btnCancel.PerformClick()))
        Assert.IsFalse(File.Exists("shutdown.log"))

        Run(Sub() m.StartBtn.PerformClick(), Answer(), OnForm(Of WindowsApplication.fromMsg)(Sub(f) f.btnOK.PerformClick()))
        Assert.That(LinesOnceWritten("shutdown.log").Single, Does.EndWith("shutdown -s -f"))
    End Sub

    <Test>
    Public Sub MT4StartRunsTheTerminalWithTheOptionText()
        WriteIni(Ini())
        Dim m = OpenMain()
        m.ToolStripMenuItem1.PerformClick()
        Assert.That(LinesOnceWritten("terminal.log"), [Is].EqualTo({"terminal /portable"}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub ThePeriodBoxSwitchesTheDatePickersAndMarksTheTab()
        WriteIni(Ini())
        Dim m = OpenMain()
        m.CheckDate1.Checked = True
        ' Ticking the period box enables its date pickers and marks the tab "＊"; unticking turns
        ' both off and sets "－".
        Assert.That({m.OpenDate1.Enabled, m.CloseDate1.Enabled, m.TP1.Text}, [Is].EqualTo({True, True, "＊"}))
        m.CheckDate1.Checked = False
        Assert.That({m.OpenDate1.Enabled, m.CloseDate1.Enabled, m.TP1.Text}, [Is].EqualTo({False, False, "－"}))
    End Sub

End Class
