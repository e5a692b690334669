''' <summary>
''' Helpers shared by the forms: string ends, waiting, key filters, the line end and starting
''' other programs.
''' </summary>
Module Funktionen

    Public Enum EndProcess
        Wait
        DontWait
    End Enum

    ''' <summary>
    ''' The first Length characters of Text; named apart from the forms' Left property.
    ''' </summary>
    Public Function LStr(ByVal Text As String, ByVal Length As Integer) As String
        Return Strings.Left(Text, Length)
    End Function

    ''' <summary>
    ''' The last Length characters of Text.
    ''' </summary>
    Public Function RStr(ByVal Text As String, ByVal Length As Integer) As String
        Return Strings.Right(Text, Length)
    End Function

    ''' <summary>
    ''' Waits the given milliseconds. Unless Blocking is True the window keeps handling its
    ''' events meanwhile, so timer ticks collect the device's replies and clicks are seen.
    ''' </summary>
    Public Sub SleepTimer(ByVal Milliseconds As Integer, ByVal Blocking As Boolean)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        While Watch.ElapsedMilliseconds < Milliseconds
            If Not Blocking Then
                Application.DoEvents()
            End If
            Threading.Thread.Sleep(1)
        End While
    End Sub

    ''' <summary>
    ''' True rejects the key: only digits and Backspace pass.
    ''' </summary>
    Public Function CheckValidDigitChar(ByVal KeyChar As Char) As Boolean
        Return Not (Char.IsDigit(KeyChar) Or KeyChar = ControlChars.Back)
    End Function

    ''' <summary>
    ''' True rejects the key: letters, digits, space, "-", "_", "." and Backspace pass, the
    ''' characters a preset name may hold.
    ''' </summary>
    Public Function CheckValidStringChar(ByVal KeyChar As Char) As Boolean
        Return Not (Char.IsLetterOrDigit(KeyChar) Or " -_.".IndexOf(KeyChar) >= 0 Or KeyChar = ControlChars.Back)
    End Function

    ''' <summary>
    ''' The end-of-line character for MyEndOfLineTxChar: Ctrl-A for "&lt;CTRL-A&gt;", else CR.
    ''' </summary>
    Public Function SetEolTxChar() As String
        If MyEndOfLineTxChar = "<CTRL-A>" Then
            Return Chr(1)
        End If
        Return vbCr
    End Function

    ''' <summary>
    ''' Starts a program with arguments and window style and, with EndProcess.Wait, waits for
    ''' it to end. Answers 0 when it started and non-zero when it could not.
    ''' </summary>
    Public Function ShellWait(ByVal Program As String, ByVal Arguments As String, ByVal Style As ProcessWindowStyle, ByVal Ende As EndProcess) As Integer
        Try
            Dim StartInfo As New ProcessStartInfo(Program, Arguments)
            StartInfo.WindowStyle = Style
            Dim Prozess As Process = Process.Start(StartInfo)
            If Ende = EndProcess.Wait Then
                Prozess.WaitForExit()
            End If
            Return 0
        Catch ex As System.Exception
            Return 1
        End Try
    End Function

End Module
