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
        Global.FTPRG.Definitionen.EndFlag = False
        Dim App As New Global.FTPRG.My.MyApplication()
        Dim Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        App.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(App, Nothing)
        Dim Main As Global.FTPRG.FTPRG = CType(App.GetType().GetProperty("MainForm", Hidden).GetValue(App), Global.FTPRG.FTPRG)
        Main.Show()
        WaitFor(Function() Main.btMonitor.Enabled, 8000)
        Return Main
    End Function

    Public Sub StopProgram(ByVal Main As Form)
        Main.Close()
        Pump(50)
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
    ''' Answers the next modal dialog as a user would: a file dialog gets FileName typed and its
    ''' Open or Save button clicked, a message box gets Result. Returns the list that then holds
    ''' the text of each dialog answered.
    ''' </summary>
    Public Function AnswerDialogs(ByVal Result As DialogResult, Optional ByVal FileName As String = Nothing) As List(Of String)
        Dim Answered As New List(Of String)
        Dim Clock As New Timer()
        Clock.Interval = 100
        AddHandler Clock.Tick,
            Sub()
                For Each Dialog As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                    If Not Dialog.Modal Then Continue For
                    Clock.Stop()
                    Answered.Add(Dialog.Text & "|" & String.Join("|", AllControls(Dialog).Select(Function(c) c.Text)))
                    Dim Box As ComboBox = AllControls(Dialog).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown)
                    If Box IsNot Nothing And FileName IsNot Nothing Then
                        Box.Text = FileName
                        AllControls(Dialog).OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                    Else
                        Dialog.DialogResult = Result
                    End If
                    Return
                Next
            End Sub
        Clock.Start()
        Return Answered
    End Function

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
