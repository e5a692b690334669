<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program inside the test process as it starts itself: the FTPRG default instance as
''' main window, the registry under a fresh HOME (set by tests/run), the device stand-in joined to
''' COM1 in the working folder through socat, and the modal dialogs answered from a timer.
''' </summary>
Public Module Harness

    ''' <summary>
    ''' Starts the main window as My.MyApplication does and waits until its first tick has
    ''' queried the device and released the keys. With Fresh, the registry starts empty.
    ''' </summary>
    Public Function StartProgram(Optional ByVal Fresh As Boolean = True) As Global.FTPRG.FTPRG
        If Fresh Then
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\FTPRG", False)
        End If
        ' A new start of the program begins with these flags cleared.
        Global.FTPRG.Definitionen.EndFlag = False
        Global.FTPRG.Definitionen.InitSettings = False
        Dim App As New Global.FTPRG.My.MyApplication()
        Dim Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        App.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(App, Nothing)
        Dim Main As Global.FTPRG.FTPRG = CType(App.GetType().GetProperty("MainForm", Hidden).GetValue(App), Global.FTPRG.FTPRG)
        Main.Show()
        WaitFor(Function() Main.btMonitor.Enabled, 8000)
        Return Main
    End Function

    ''' <summary>
    ''' Closes the main window, then, as the program's end does, disposes the other windows.
    ''' </summary>
    Public Sub StopProgram(ByVal Main As Form)
        StopAnswering()
        Main.Close()
        For Each Other As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Other.Dispose()
        Next
        Pump(50)
    End Sub

    ''' <summary>
    ''' Runs Job on a started program and closes it after, all on the calling thread, which owns
    ''' the default instance and the window's events.
    ''' </summary>
    Public Sub WithProgram(ByVal Job As Action(Of Global.FTPRG.FTPRG), Optional ByVal Fresh As Boolean = True)
        Dim Main As Global.FTPRG.FTPRG = StartProgram(Fresh)
        Try
            Job(Main)
        Finally
            StopProgram(Main)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the window's events going for the given time.
    ''' </summary>
    Public Sub Pump(ByVal Milliseconds As Integer)
        WaitFor(Function() False, Milliseconds)
    End Sub

    Public Function WaitFor(ByVal Condition As Func(Of Boolean), ByVal Milliseconds As Integer) As Boolean
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            If Condition() Then Return True
            Threading.Thread.Sleep(5)
        End While
        Return Condition()
    End Function

    ''' <summary>
    ''' Answers the next modal dialog as a user would: a file dialog gets FileName typed, if one
    ''' is given, and its Open or Save button clicked, a message box gets Result; after 10
    ''' seconds it waits no more. Returns the list that then holds the dialog's texts.
    ''' </summary>
    Public Function AnswerDialogs(ByVal Result As DialogResult, Optional ByVal FileName As String = Nothing) As List(Of String)
        Dim Answered As New List(Of String)
        ' One answer waits at a time: an earlier one left waiting would answer this dialog.
        StopAnswering()
        Dim Own As New Timer() With {.Interval = 100}
        Clock = Own
        Dim Deadline As Stopwatch = Stopwatch.StartNew()
        AddHandler Own.Tick,
            Sub()
                Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If Dialog Is Nothing Then
                    If Deadline.ElapsedMilliseconds > 10000 Then Own.Stop()
                    Return
                End If
                Own.Stop()
                Answered.Add(Dialog.Text & "|" & String.Join("|", AllControls(Dialog).Select(Function(c) c.Text)))
                Dim Box As ComboBox = AllControls(Dialog).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown)
                If Box IsNot Nothing Then
                    If FileName IsNot Nothing Then Box.Text = FileName
                    AllControls(Dialog).OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                Else
                    Dialog.DialogResult = Result
                End If
            End Sub
        Own.Start()
        Return Answered
    End Function

    ''' <summary>
    ''' A grid's rows as "register=value".
    ''' </summary>
    Public Function Rows(ByVal Grid As DataGridView) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString & "=" & r.Cells(1).Value.ToString).ToArray()
    End Function

    Private Clock As Timer

    Private Sub StopAnswering()
        If Clock IsNot Nothing Then Clock.Stop()
    End Sub

    Public Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Joins COM1 in the working folder to a new device stand-in; dispose to end both.
    ''' </summary>
    Public Function StartDevice() As IDisposable
        Dim Link As String = IO.Path.Combine(Environment.CurrentDirectory, "COM1")
        IO.File.Delete(Link)
        Dim Device As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Harness).Assembly.Location), "FTDevice.exe")
        Dim Line As Process = Process.Start(New ProcessStartInfo("socat", "pty,link=" & Link & ",raw,echo=0 ""EXEC:mono " & Device & """") With {.UseShellExecute = False})
        WaitFor(Function() IO.File.Exists(Link), 5000)
        Pump(500)
        Return New Ending(Line)
    End Function

    Private Class Ending
        Implements IDisposable
        Private ReadOnly Line As Process
        Public Sub New(ByVal Line As Process)
            Me.Line = Line
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Line.Kill()
            Line.WaitForExit()
        End Sub
    End Class

End Module
