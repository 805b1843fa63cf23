' Test helper: runs a test on a thread of its own with the program's main window, answers the
' message boxes and dialogs that it opens from a queue, and puts fake outside programs first on
' PATH, where they log how the program started them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ui

    ' Each answer is a DialogResult, a file path (String, or String() for several), a Color or a Font.
    Public ReadOnly Answers As New Queue(Of Object)
    ' The text of every message box shown, in order.
    Public ReadOnly Shown As New List(Of String)
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "ebook-tests-" & Process.GetCurrentProcess().Id)
    Private ReadOnly Log As String = Path.Combine(Work, "calls.log")
    Private Const Settings As String = "SOFTWARE\Master Ebook Editor"
    ' Dialogs answered and still open: Mono shows a common dialog's form again with its last answer.
    Private ReadOnly answered As New HashSet(Of Form)

    Sub New()
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Directory.CreateDirectory(Work)
        ' VOICES, where a test sets it, keeps that many lines of espeak-ng's own list.
        Fake("espeak-ng", "if [ ""$1"" = --voices ]; then /usr/bin/espeak-ng --voices | head -n ${VOICES:--0}" & vbLf &
             "for v in Sample_Voice Mike Mary; do echo "" 5 en --/M $v gmw/en""; done; exit; fi" & vbLf &
             "echo ""ran espeak-ng $* $(cat)"" >> " & Log)
        Fake("xdg-open")
        Environment.SetEnvironmentVariable("PATH", Work & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ' An outside program, first on PATH, that logs how it was started.
    Public Sub Fake(name As String, Optional script As String = Nothing)
        Dim file As String = Path.Combine(Work, name)
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & If(script, "echo ""ran " & name & " $*"" >> " & Log) & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
    End Sub

    ' What the fakes logged since the test began.
    Public Function Calls() As String
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function

    ' Whether a fake logged the call, as often as given, within five seconds, as the program does
    ' not wait for what it starts.
    Public Function Called(text As String, Optional times As Integer = 1) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until Calls().Split({text}, StringSplitOptions.None).Length > times OrElse clock.ElapsedMilliseconds > 5000
            Threading.Thread.Sleep(50)
        Loop
        Return Calls().Split({text}, StringSplitOptions.None).Length > times
    End Function

    ' Opens the main window as the program does, runs the test with it and closes every window.
    ' The test starts with no settings of the program's in the registry; the user's come back after.
    Public Sub Run(test As Action(Of ebookreader))
        Dim failure As Exception = Nothing
        Dim kept As New List(Of Object())
        For Each name As String In {"Voice", "Username"}
            Dim key = Registry.CurrentUser.OpenSubKey(Settings & "\" & name)
            If key IsNot Nothing Then kept.AddRange(key.GetValueNames().Select(Function(v) New Object() {key.Name, v, key.GetValue(v)}))
        Next
        Registry.CurrentUser.DeleteSubKeyTree(Settings, False)
        Environment.SetEnvironmentVariable("VOICES", Nothing)
        Shown.Clear()
        File.Delete(Log)
        Dim thread As New Threading.Thread(
            Sub()
                Dim clock As New Timer With {.Interval = 50}
                AddHandler clock.Tick, AddressOf AnswerDialog
                clock.Start()
                Try
                    Dim window As New ebookreader()
                    window.Show()
                    test(window)
                Catch ex As Exception
                    failure = ex
                Finally
                    clock.Dispose()
                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                        open.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        Answers.Clear()
        Registry.CurrentUser.DeleteSubKeyTree(Settings, False)
        For Each value In kept
            Registry.SetValue(value(0), value(1), value(2))
        Next
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        For Each open As Form In Application.OpenForms
            If answered.Contains(open) OrElse Not open.Visible Then Continue For
            If open.GetType().Name = "MessageBoxForm" Then
                Shown.Add(Field(open, "msgbox_text"))
                open.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.No)
            ElseIf open.GetType().Name = "DialogForm" Then
                AnswerCommonDialog(Field(open, "owner"), open)
            Else
                Continue For
            End If
            answered.Add(open)
            AddHandler open.VisibleChanged, Sub() answered.Remove(open)
            Exit For
        Next
    End Sub

    Private Sub AnswerCommonDialog(dialog As CommonDialog, open As Form)
        Dim answer As Object = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
        If TypeOf answer Is String OrElse TypeOf answer Is String() Then
            ' Typed into the file name box as a user would, several names each in quotes.
            Dim names As String = If(TypeOf answer Is String, answer, String.Join(" ", CType(answer, String()).Select(Function(n) """" & n & """")))
            CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = names
            CType(Field(dialog, "openSaveButton"), Button).PerformClick()
            Return
        End If
        If TypeOf answer Is Color Then CType(dialog, ColorDialog).Color = answer
        If TypeOf answer Is Font Then CType(dialog, FontDialog).Font = answer
        open.DialogResult = If(TypeOf answer Is DialogResult, CType(answer, DialogResult), DialogResult.OK)
    End Sub

    Private Function Field(target As Object, name As String) As Object
        Dim type As Type = target.GetType()
        Do While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ' Raises an event as a user's click or key would, through the control's protected On... method.
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

End Module
