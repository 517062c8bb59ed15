Imports System.Reflection

' Base of the tests: a temp folder as the program's current directory, a data folder with
' MQL4\Experts and tester\, a results folder, and the stand-ins (built beside the tests, a
' folder that the Test target puts on PATH) as the MT4 folder. The forms are driven as a user
' does: a WinForms timer ticks inside the modal loops of the code under test and carries out each
' step once its form is there.
<Apartment(Threading.ApartmentState.STA)>
Public MustInherit Class ProgramTest

    Protected Root, DataFolder, TesterFolder, ResultsFolder, StubFolder As String
    Protected Messages As New List(Of String)
    Private OldDirectory As String

    Protected Class UiStep
        Public Ready As Func(Of Boolean)
        Public Act As Action
    End Class

    <SetUp>
    Public Sub CreateFolders()
        OldDirectory = Directory.GetCurrentDirectory
        Root = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        DataFolder = Path.Combine(Root, "data")
        TesterFolder = Path.Combine(DataFolder, "tester")
        ResultsFolder = Path.Combine(Root, "results")
        StubFolder = TestContext.CurrentContext.TestDirectory
        Directory.CreateDirectory(Path.Combine(DataFolder, "MQL4", "Experts", "Sub"))
        Directory.CreateDirectory(TesterFolder)
        Directory.CreateDirectory(ResultsFolder)
        File.WriteAllText(Path.Combine(DataFolder, "MQL4", "Experts", "Sample.ex4"), "")
        File.WriteAllText(Path.Combine(DataFolder, "MQL4", "Experts", "Sub", "Other.ex4"), "")
        ' A blank line between the pairs, as a hand-edited Symbol.ini may have.
        File.WriteAllText(Path.Combine(Root, "Symbol.ini"), "EURUSD" & vbLf & vbLf & "USDJPY,20" & vbLf)
        Directory.SetCurrentDirectory(Root)
        Messages.Clear()
    End Sub

    <TearDown>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        WindowsApplication.My.MyProject.Forms.Main = Nothing
        Directory.SetCurrentDirectory(OldDirectory)
        Directory.Delete(Root, True)
    End Sub

    ' The main window as the program runs it: Main's default instance.
    Protected ReadOnly Property Main As WindowsApplication.Main
        Get
            Return WindowsApplication.My.MyProject.Forms.Main
        End Get
    End Property

    ' MT4BackTestTool.ini as DataLoad reads it: H1 and H4, ControlPoint, period 1 off, subfolder on.
    Protected Function Ini() As String()
        Dim d1 As String = New Date(2020, 1, 2).ToShortDateString, d2 As String = New Date(2020, 12, 30).ToShortDateString
        Return {"", "0000110", "2", "0", d1, d2, "0", d1, d2, "0", d1, d2, "0", d1, d2, "0", d1, d2, "00",
                StubFolder, DataFolder, TesterFolder, ResultsFolder, "/portable", "1"}
    End Function

    Protected Sub WriteIni(ByVal lines As String())
        File.WriteAllLines(Path.Combine(Root, "MT4BackTestTool.ini"), lines)
    End Sub

    ' Shows the main window as the program does at start, carrying out the steps meanwhile.
    Protected Function OpenMain(ByVal ParamArray steps As UiStep()) As WindowsApplication.Main
        Run(Sub() Main.Show(), steps)
        Return Main
    End Function

    ' Runs the action and carries out each step, in turn, as soon as it is ready.
    Protected Sub Run(ByVal action As Action, ByVal ParamArray steps As UiStep())
        Dim done As Integer = 0
        Dim timer As New Timer With {.Interval = 50}
        Dim invoker As New Control
        invoker.CreateControl()
        ' A step is carried out after the tick, as Mono's timer does not tick again inside its own
        ' handler, and a step may open another modal loop.
        AddHandler timer.Tick, Sub()
                                   If done < steps.Length AndAlso steps(done).Ready() Then
                                       done += 1
                                       invoker.BeginInvoke(steps(done - 1).Act)
                                   End If
                               End Sub
        timer.Start()
        Try
            action()
            Dim waitEnd As Date = Now.AddSeconds(10)
            Do While done < steps.Length AndAlso Now < waitEnd
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        Finally
            timer.Dispose()
            invoker.Dispose()
        End Try
        Assert.That(done, [Is].EqualTo(steps.Length), "steps carried out")
    End Sub

    Protected Function OpenForm(ByVal match As Func(Of Form, Boolean)) As Form
        Return Application.OpenForms.Cast(Of Form).ToList.FirstOrDefault(Function(f) f.Visible AndAlso match(f))
    End Function

    ' Answers the next message box with the button given and keeps its text in Messages.
    Protected Function Answer(Optional ByVal result As DialogResult = DialogResult.OK) As UiStep
        Dim box As Form = Nothing
        Return New UiStep With {
            .Ready = Function()
                         box = OpenForm(Function(f) f.GetType.Name = "MessageBoxForm")
                         Return box IsNot Nothing
                     End Function,
            .Act = Sub()
                       Messages.Add(CStr(box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                       box.DialogResult = result
                   End Sub}
    End Function

    ' Acts on the open form of type T once it shows.
    Protected Function OnForm(Of T As Form)(ByVal act As Action(Of T)) As UiStep
        Dim found As Form = Nothing
        Return New UiStep With {
            .Ready = Function()
                         found = OpenForm(Function(f) TypeOf f Is T)
                         Return found IsNot Nothing
                     End Function,
            .Act = Sub() act(CType(found, T))}
    End Function

    Protected Function WhenTrue(ByVal ready As Func(Of Boolean), ByVal act As Action) As UiStep
        Return New UiStep With {.Ready = ready, .Act = act}
    End Function

End Class
