' Job 1: the start (Main_Load, DataLoad).
Public Class StartTests
    Inherits ProgramTest

    <Test>
    Public Sub ListsTheEAsAndPairsAndTakesTheSettingsOfTheIni()
        ' The ini is written before OpenMain, so the settings are already on disk when the form
        ' loads.
        WriteIni(Ini())
        Dim m = OpenMain()

        Assert.That(m.EAList.Items.Count, [Is].EqualTo(2))
        Assert.That(m.EAList.Items, Has.Member("Sample.ex4").And.Some.EndsWith("Other.ex4"))
        Assert.That(m.SymbolPair2.Items.Cast(Of String), [Is].EqualTo({"EURUSD", "USDJPY"}))
        ' The array follows Kikan1 to Kikan7 in order, so only Kikan5 and Kikan6 are expected to
        ' come out checked.
        Assert.That({m.Kikan1.Checked, m.Kikan2.Checked, m.Kikan3.Checked, m.Kikan4.Checked, m.Kikan5.Checked, m.Kikan6.Checked, m.Kikan7.Checked},
                    [Is].EqualTo({False, False, False, False, True, True, False}))
        Assert.IsTrue(m.Model2.Checked)
        Assert.IsFalse(m.CheckDate1.Checked)
        ' With CheckDate1 unchecked, OpenDate1 stays disabled, yet the ini's date must still be
        ' loaded into it.
        Assert.IsFalse(m.OpenDate1.Enabled)
        Assert.That(m.OpenDate1.Value.Date, [Is].EqualTo(New Date(2020, 1, 2)))
        Assert.That(m.CloseDate1.Value.Date, [Is].EqualTo(New Date(2020, 12, 30)))
        Assert.That(m.MT4TesterFolder.Text, [Is].EqualTo(TesterFolder))
        ' MT4Folder3 is expected to be the tester folder with one trailing backslash.
        Assert.That(m.MT4Folder3, [Is].EqualTo(TesterFolder & "\"))
        Assert.IsTrue(m.CheckBox1.Checked)
        Assert.IsFalse(m.NewUser)
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub WithoutAnIniTheNewUserIsToldToSetTheFolders()
        ' No ini is written here, and OpenMain is given Answer().
        Dim m = OpenMain(Answer())

        ' Single fails unless exactly one message was shown.
        Assert.That(Messages.Single, Does.StartWith("MT4のフォルダを設定してください。"))
        Assert.IsTrue(m.NewUser)
        Assert.That(m.EAList.Items, [Is].Empty)
        Assert.That(m.SymbolPair2.Items, [Is].Empty)
    End Sub

End Class
