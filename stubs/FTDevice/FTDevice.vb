''' <summary>
''' Stand-in for an FT device on the serial line: it reads commands on standard input, each
''' ended by CR or Ctrl-A, and answers on standard output with lines ended by CR LF.
''' "Z?" gives the identification header, "R007" the value of register 7, "P012 00FF" stores
''' "00FF" in register 12. Anything else gets no answer.
''' </summary>
Module FTDevice

    Private ReadOnly Register(999) As String

    Sub Main()
        ' Each register starts with a value of its own, 8 hex digits.
        For n As Integer = 0 To 999
            Register(n) = (n * 4097).ToString("X8")
        Next
        Dim Input As IO.Stream = Console.OpenStandardInput()
        Dim Output As IO.Stream = Console.OpenStandardOutput()
        Dim Command As New Text.StringBuilder()
        Dim Zeichen As Integer = Input.ReadByte()
        While Zeichen >= 0
            If Zeichen = 13 Or Zeichen = 1 Then
                Dim Answer As String = Execute(Command.ToString().Trim())
                If Answer <> "" Then
                    Dim Bytes() As Byte = Text.Encoding.ASCII.GetBytes(Answer)
                    Output.Write(Bytes, 0, Bytes.Length)
                    Output.Flush()
                End If
                Command.Clear()
            ElseIf Zeichen <> 10 Then
                Command.Append(ChrW(Zeichen))
            End If
            Zeichen = Input.ReadByte()
        End While
    End Sub

    Private Function Execute(ByVal Command As String) As String
        Dim Number As Integer
        If Command = "Z?" Then
            Return "Software: FT Device Stand-in" & vbCrLf & "Version : v1.00" & vbCrLf & "SW-Datum: 15.12.2026" & vbCrLf
        End If
        If Command.Length >= 4 AndAlso Integer.TryParse(Command.Substring(1, 3), Number) Then
            If Command(0) = "R"c Then
                Return "Register " & Number.ToString("000") & ": " & Register(Number) & vbCrLf
            End If
            If Command(0) = "P"c And Command.Length > 5 Then
                Register(Number) = Command.Substring(5)
            End If
        End If
        Return ""
    End Function

End Module
