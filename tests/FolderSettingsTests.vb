' Job 2: 設定→フォルダ設定 (Dialog1).
Public Class FolderSettingsTests
    Inherits ProgramTest

    <Test>
    Public Sub OpensWithMainsValuesAndOkCopiesTheEditsBack()
        WriteIni(Ini())
        Dim m = OpenMain()
        Dim shown As Object() = Nothing
        Dim tickedAfterClearing As Boolean = True
        Run(Sub() m.FToolStripMenuItem.PerformClick(),
            OnForm(Of WindowsApplication.Dialog1)(
                Sub(d)
                    shown = {d.MT4Folder.Text, d.MT4DataFolder.Text, d.MT4TesterFolder.Text, d.ReportFolder.Text, d.MT4Option.Text, d.CheckBox1.Checked}
                    d.MT4Folder.Text = "/opt/mt4"
                    d.MT4Option.Text = "/skipupdate"
                    d.ReportFolder.Text = ""
                    ' Read just after ReportFolder is emptied: the test expects emptying it to
                    ' untick CheckBox1.
                    tickedAfterClearing = d.CheckBox1.Checked
                    ' Typed key by key: each key replaces the selection at the caret.
                    d.ReportFolder.Focus()
                    For Each key As Char In "/tmp/res"
                        d.ReportFolder.SelectedText = key
                    Next
                    d.OK_Button.PerformClick()
                End Sub),
            Answer())

        Assert.That(shown, [Is].EqualTo({StubFolder, DataFolder, TesterFolder, ResultsFolder, "/portable", True}))
        Assert.IsFalse(tickedAfterClearing)
        ' OK copies the edits to Main; the tester folder stays as loaded, and CheckBox1 stays
        ' unticked though the report folder was typed in again.
        Assert.That({m.MT4Folder.Text, m.MT4TesterFolder.Text, m.MT4Option.Text, m.ReportFolder.Text}, [Is].EqualTo({"/opt/mt4", TesterFolder, "/skipupdate", "/tmp/res"}))
        Assert.IsFalse(m.CheckBox1.Checked)
        ' OK is followed by exactly one message box, the one the last step answers.
        Assert.That(Messages.Single, Does.StartWith("設定を変更した場合は"))
    End Sub

    <Test>
    Public Sub CancelLeavesMainAsItWas()
        WriteIni(Ini())
        Dim m = OpenMain()
        Run(Sub() m.FToolStripMenuItem.PerformClick(),
            OnForm(Of WindowsApplication.Dialog1)(
                Sub(d)
                    d.MT4Folder.Text = "/opt/mt4"
                    d.ReportFolder.Text = ""
                    d.Cancel_Button.PerformClick()
                End Sub))

        ' Cancel discards both edits and shows no message.
        Assert.That({m.MT4Folder.Text, m.ReportFolder.Text}, [Is].EqualTo({StubFolder, ResultsFolder}))
        Assert.IsTrue(m.CheckBox1.Checked)
        Assert.That(Messages, [Is].Empty)
    End Sub

End Class
