Imports System.Reflection
Imports WindowsApplication

' Job 8: ファイル→パラメータファイル, the parameter-file editor (Form1).
Public Class Form1Tests
    Inherits ProgramTest

    ''' <summary>
    ''' Each parameter has a value line followed by ",F" (ticked when 1) and ",1" to ",3" lines;
    ''' Comment has only a value line, and the blank line is there to be dropped on save.
    ''' </summary>
    Private ReadOnly SetLines As String() = {"Lots=0.2", "Lots,F=1", "Lots,1=0.1", "Lots,2=0.1", "Lots,3=1", "", "Comment=hello",
        "Magic=123", "Magic,F=0", "Magic,1=1", "Magic,2=1", "Magic,3=10"}

    ' Opens the editor from the main window's menu, with Sample.set, Sample_EURUSD.set and
    ' Sample_USDJPY_2.set in the tester folder.
    Private Function OpenEditor() As Form1
        ' Set files are named after the EA, optionally followed by _pair and _number, the names
        ' the lists below filter on.
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample.set"), {"Lots=0.1"})
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample_EURUSD.set"), SetLines)
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample_USDJPY_2.set"), {"Lots=0.3"})
        WriteIni(Ini())
        OpenMain().ToolStripMenuItem2.PerformClick()
        Return CType(OpenForm(Function(f) TypeOf f Is Form1), Form1)
    End Function

    ' Selects the item and clicks the list, as a user's click does.
    Private Sub Choose(ByVal list As ListBox, ByVal item As String)
        list.SelectedIndex = list.Items.IndexOf(item)
        ' Setting SelectedIndex raises no Click, and Control.OnClick is protected, so it is called
        ' through reflection to run the list's Click handlers as a real click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    Private Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of String).ToArray
    End Function

    Private Function Grid(ByVal f As Form1) As String()
        ' Each grid row as its cell values joined by "|", an empty cell as "", so a row compares
        ' as one string.
        Return f.dgv1.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) If(c.Value Is Nothing, "", c.Value.ToString)))).ToArray
    End Function

    <Test>
    Public Sub TheEAAndPairListsFilterTheSetFiles()
        Dim f = OpenEditor()

        Assert.That(f.lbx1.Items.Count, [Is].EqualTo(2))
        ' Both .ex4 files are listed, the one in the Sub folder under a name that ends with
        ' Other.ex4.
        Assert.That(f.lbx1.Items, Has.Member("Sample.ex4").And.Some.EndsWith("Other.ex4"))
        ' The pairs come from Symbol.ini with the blank line skipped and the number cut off, and
        ' "------" stands for no pair.
        Assert.That(Items(f.lbx2), [Is].EqualTo({"EURUSD", "USDJPY", "------"}))
        Choose(f.lbx1, "Sample.ex4")
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample.set", "Sample_EURUSD.set", "Sample_USDJPY_2.set"}))
        Choose(f.lbx2, "USDJPY")
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample_USDJPY_2.set"}))
        ' Choosing the EA again keeps the pair filter; only "------" lifts it.
        Choose(f.lbx1, "Sample.ex4")
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample_USDJPY_2.set"}))
        Choose(f.lbx2, "------")
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample.set", "Sample_EURUSD.set", "Sample_USDJPY_2.set"}))
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub ASetFileLoadsIntoTheGridAndSavesBackInTheSameLayout()
        Dim f = OpenEditor()
        Choose(f.lbx1, "Sample.ex4")
        Choose(f.lbx3, "Sample_EURUSD.set")
        ' Columns: tick (from ,F), name, value, then ,1 to ,3; a parameter without those lines
        ' shows "-----" in them.
        Assert.That(Grid(f), [Is].EqualTo({"True|Lots|0.2|0.1|0.1|1", "|Comment|hello|-----|-----|-----", "|Magic|123|1|1|10"}))

        f.dgv1.Rows(0).Cells(2).Value = 0.5
        ' Ticking Magic with "1": the save writes it as Magic,F=1 and drops the blank line,
        ' keeping the other lines in order.
        f.dgv1.Rows(2).Cells(0).Value = "1"
        f.Button5.PerformClick()
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample_EURUSD.set")), [Is].EqualTo({"Lots=0.5", "Lots,F=1", "Lots,1=0.1",
            "Lots,2=0.1", "Lots,3=1", "Comment=hello", "Magic=123", "Magic,F=1", "Magic,1=1", "Magic,2=1", "Magic,3=10"}))
        Choose(f.lbx3, "Sample_EURUSD.set")
        Assert.That(Grid(f), [Is].EqualTo({"True|Lots|0.5|0.1|0.1|1", "|Comment|hello|-----|-----|-----", "True|Magic|123|1|1|10"}))

        ' The selection moved by the keyboard, with no click: saving still writes the file in the grid.
        f.lbx3.SelectedIndex = f.lbx3.Items.IndexOf("Sample.set")
        f.Button5.PerformClick()
        ' Sample.set is left as OpenEditor wrote it.
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample.set")), [Is].EqualTo({"Lots=0.1"}))
    End Sub

    <Test>
    Public Sub CopyMakesTheNextFreeNumberedFile()
        Dim f = OpenEditor()
        Choose(f.lbx1, "Sample.ex4")
        Choose(f.lbx3, "Sample.set")
        ' Each copy takes the next number not yet used: the first makes Sample_1.set, the second
        ' Sample_2.set, both copies of Sample.set.
        f.Button2.PerformClick()
        f.Button2.PerformClick()

        Assert.That(Items(f.lbx3), Has.Member("Sample_1.set").And.Member("Sample_2.set"))
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample_2.set")), [Is].EqualTo({"Lots=0.1"}))
    End Sub

    <Test>
    Public Sub RenameRefusesAnExistingNameAndCancelLeavesAllAsItWas()
        Dim f = OpenEditor()
        Choose(f.lbx1, "Sample.ex4")
        Choose(f.lbx3, "Sample.set")
        f.Button3.PerformClick()
        Assert.IsTrue(f.TextBox1.Visible)
        ' Rename shows the name box and disables the file list until it is confirmed or cancelled.
        Assert.IsFalse(f.lbx3.Enabled)
        f.TextBox1.Text = "Sample_EURUSD"
        ' Confirming an existing name shows a message and renames nothing.
        Run(Sub() f.Button7.PerformClick(), Answer())
        Assert.That(Messages.Single, [Is].EqualTo("同じ名前のファイルが存在します。"))
        ' Cancel hides the box, enables the list and buttons again and leaves Sample.set.
        f.Button8.PerformClick()
        Assert.IsFalse(f.TextBox1.Visible)
        Assert.IsTrue(f.lbx3.Enabled AndAlso f.Button2.Enabled)
        Assert.IsTrue(File.Exists(Path.Combine(TesterFolder, "Sample.set")))

        f.Button3.PerformClick()
        f.TextBox1.Text = "Sample_GBPUSD"
        f.Button7.PerformClick()
        ' The renamed file takes its sorted place in the list, its content unchanged.
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample_EURUSD.set", "Sample_GBPUSD.set", "Sample_USDJPY_2.set"}))
        Assert.IsFalse(File.Exists(Path.Combine(TesterFolder, "Sample.set")))
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample_GBPUSD.set")), [Is].EqualTo({"Lots=0.1"}))
        Assert.IsTrue(f.lbx3.Enabled)
    End Sub

    <Test>
    Public Sub DeleteRemovesTheFileOnlyAfterOk()
        Dim f = OpenEditor()
        Choose(f.lbx1, "Sample.ex4")
        Choose(f.lbx3, "Sample.set")
        ' Delete asks first; Cancel keeps the file, OK removes it, and both times the same
        ' question is shown.
        Run(Sub() f.Button4.PerformClick(), Answer(DialogResult.Cancel))
        Assert.IsTrue(File.Exists(Path.Combine(TesterFolder, "Sample.set")))
        Run(Sub() f.Button4.PerformClick(), Answer())
        Assert.IsFalse(File.Exists(Path.Combine(TesterFolder, "Sample.set")))
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample_EURUSD.set", "Sample_USDJPY_2.set"}))
        Assert.That(Messages, [Is].EqualTo({"Sample.setを削除します。よろしいですか？", "Sample.setを削除します。よろしいですか？"}))
    End Sub

    <Test>
    Public Sub NewWritesTheInputsOfTheEAsIniAndNeedsThatIni()
        Dim f = OpenEditor()
        File.Delete(Path.Combine(TesterFolder, "Sample.set"))
        Choose(f.lbx1, "Sample.ex4")
        ' With neither Sample.set nor Sample.ini there is nothing to take inputs from, so New only
        ' shows its message.
        Run(Sub() f.Button6.PerformClick(), Answer())
        Assert.That(Messages.Single, Does.StartWith("ＥＡの設定ファイルが存在しません。"))
        Assert.IsFalse(File.Exists(Path.Combine(TesterFolder, "Sample.set")))

        ' Only the lines between <inputs> and </inputs> go into the new set file.
        File.WriteAllLines(Path.Combine(TesterFolder, "Sample.ini"), {"<common>", "symbol=EURUSD", "</common>", "<inputs>", "Lots=0.1",
            "Lots,F=0", "</inputs>", "<limits>", "</limits>"})
        f.Button6.PerformClick()
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample.set")), [Is].EqualTo({"Lots=0.1", "Lots,F=0"}))
        Choose(f.lbx2, "USDJPY")
        f.Button6.PerformClick()
        ' With a pair chosen, the new file is named Sample_USDJPY.set, and the list shows only
        ' USDJPY files.
        Assert.That(File.ReadAllLines(Path.Combine(TesterFolder, "Sample_USDJPY.set")), [Is].EqualTo({"Lots=0.1", "Lots,F=0"}))
        Assert.That(Items(f.lbx3), [Is].EqualTo({"Sample_USDJPY.set", "Sample_USDJPY_2.set"}))
    End Sub

    <Test>
    Public Sub CloseClosesTheEditor()
        Dim f = OpenEditor()
        f.Button1.PerformClick()
        Assert.IsTrue(f.IsDisposed)
        ' Close disposes the editor, so no Form1 remains open.
        Assert.IsNull(OpenForm(Function(o) TypeOf o Is Form1))
    End Sub

End Class
