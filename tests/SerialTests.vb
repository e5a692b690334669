''' <summary>
''' The serial jobs, each run through the main window against the device stand-in on COM1.
''' </summary>
Public Class SerialTests

    ''' <summary>
    ''' The checks after a call assume that the click returns only once the read has finished, since
    ''' they look at the grid straight after it.
    ''' </summary>
    Private Shared Sub Read(ByVal Main As Global.FTPRG.FTPRG, ByVal First As String, ByVal Last As String)
        Main.cbReadStart.Text = First
        Main.cbReadEnd.Text = Last
        Main.btReadRegister.PerformClick()
    End Sub

    <Fact>
    Public Sub FirstTickAndMonitorShowTheDeviceIdentification()
        ' The device is started before the program so that its first tick finds the device on
        ' COM1. Using ends the device only after WithProgram has closed the window.
        Using StartDevice()
            WithProgram(Sub(Main)
                            Assert.Equal({"Software: FT Device Stand-in", "Version : v1.00", "SW-Datum: 15.12.2026"}, {Main.lbSoftwareFT.Text, Main.lbVersionFT.Text, Main.lbSWDatumFT.Text})
                            ' The label is blanked first so that the check after Monitor proves a
                            ' fresh query filled it.
                            Main.lbSoftwareFT.Text = "-"
                            Main.btMonitor.PerformClick()
                            Assert.Equal("Software: FT Device Stand-in", Main.lbSoftwareFT.Text)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SendShowsTheAnswerAndClrEmptiesTheLog()
        Using StartDevice()
            WithProgram(Sub(Main)
                            ' Register 5 holds 5 * 4097 = 20485, which is 5005 in hex, so the
                            ' reply reads "00005005". The reply reaches tbRxData through later
                            ' timer ticks, which is why the test waits for it. The cleared send
                            ' box marks a successful write.
                            Main.tbTxData.Text = "R005"
                            Main.btTxData.PerformClick()
                            Assert.Equal("", Main.tbTxData.Text)
                            Assert.True(WaitFor(Function() Main.tbRxData.Text.EndsWith("Register 005: 00005005" & vbCrLf), 2000), Main.tbRxData.Text)
                            Main.btClr.PerformClick()
                            Assert.Equal("", Main.tbRxData.Text)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SendThatFailsReleasesTheKeys()
        ' No Using here, because the job disposes the device itself. Killing socat removes the
        ' line while the program's port is still open.
        Dim Device As IDisposable = StartDevice()
        WithProgram(Sub(Main)
                        ' The device's line goes away while the port stays open, so the write fails.
                        Device.Dispose()
                        Main.tbTxData.Text = "R005"
                        Main.btTxData.PerformClick()
                        Assert.Equal("R005", Main.tbTxData.Text)
                        Assert.True(Main.btMonitor.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SendKeepsTheTextWhenThePortIsNotOpen()
        ' Without a device the first tick leaves ComPortSettings False, and Send then keeps the
        ' typed text.
        WithProgram(Sub(Main)
                        Assert.False(Global.FTPRG.Definitionen.ComPortSettings)
                        Main.tbTxData.Text = "R005"
                        Main.btTxData.PerformClick()
                        Assert.Equal("R005", Main.tbTxData.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub LoadReadsTheRangeSkippingLockedRegistersAndAbortKeepsTheBuffer()
        Using StartDevice()
            WithProgram(Sub(Main)
                            ' The lock is set straight in the shared state, without the dialog, so
                            ' 003 is missing from the rows. Because 4097 is 0x1001, register n
                            ' below 4096 shows n's hex digits twice, for example 004 gives
                            ' 00004004.
                            Global.FTPRG.Definitionen.MyLockReg2 = "003"
                            Read(Main, "000", "005")
                            Dim Expected As String() = {"000=00000000", "001=00001001", "002=00002002", "004=00004004", "005=00005005"}
                            Assert.Equal(Expected, Rows(Main.DataGridViewFTBuffer))
                            ' A second click while the read runs is the Abort button.
                            Dim Seen As String = ""
                            ' The timer fires 300 ms into a read of 101 registers. At that moment
                            ' the button shows the Abort text, and clicking it again stops the
                            ' read. The buffer still holding the five earlier rows shows that an
                            ' aborted read replaces nothing.
                            Dim Clock As New Timer() With {.Interval = 300}
                            AddHandler Clock.Tick, Sub()
                                                       Clock.Stop()
                                                       Seen = Main.btReadRegister.Text
                                                       Main.btReadRegister.PerformClick()
                                                   End Sub
                            Clock.Start()
                            Read(Main, "000", "100")
                            Assert.Equal("Abort" & vbCrLf & "Read", Seen)
                            Assert.Equal("Load FT" & vbCrLf & "to Buffer", Main.btReadRegister.Text)
                            Assert.Equal(Expected, Rows(Main.DataGridViewFTBuffer))
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LoadReadsTheFullDefaultRange()
        Using StartDevice()
            WithProgram(Sub(Main)
                            ' A 25 ms delay halves the time of 1000 reads. The last register holds
                            ' 999 * 4097 = 4092903, which is 3E73E7 in hex.
                            Global.FTPRG.Definitionen.Delay_ReadRegister = 25
                            Read(Main, "000", "999")
                            Assert.Equal(1000, Main.DataGridViewFTBuffer.RowCount)
                            Assert.Equal("999=003E73E7", Rows(Main.DataGridViewFTBuffer).Last())
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WriteSendsTheRowsOfTheWriteRangeSkippingLockedRegisters()
        Using StartDevice()
            WithProgram(Sub(Main)
                            ' Row 3 gets the five-character "ABCDE". Lock 002 keeps row 2 from
                            ' being written, and row 0 lies outside the write range 001 to 003, so
                            ' both keep the values the device gave them.
                            Read(Main, "000", "003")
                            For Each Row As DataGridViewRow In Main.DataGridViewFTBuffer.Rows
                                Row.Cells(1).Value = If(Row.Index = 3, "ABCDE", "ABCD000" & Row.Index)
                            Next
                            Global.FTPRG.Definitionen.MyLockReg1 = "002"
                            Main.cbWriteStart.Text = "001"
                            Main.cbWriteEnd.Text = "003"
                            Main.btWriteRegister.PerformClick()
                            ' The lock is cleared before the read-back, since the read also skips
                            ' locked registers and 002 would otherwise be missing.
                            Global.FTPRG.Definitionen.MyLockReg1 = ""
                            Read(Main, "000", "003")
                            Assert.Equal({"000=00000000", "001=ABCD0001", "002=00002002", "003=ABCDE"}, Rows(Main.DataGridViewFTBuffer))
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlAEndsTheCommandsWhenThePresetSaysSo()
        ' The preset value is seeded before the start, and Fresh:=False keeps it. The device ends
        ' a command on Ctrl-A as well as on CR, so a working header and register read show that
        ' Ctrl-A is being sent.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\FTPRG", False)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\FTPRG\Presets\Default Preset", "cbEndOfLineTxChar", "<CTRL-A>")
        Using StartDevice()
            WithProgram(Sub(Main)
                            Assert.Equal(Chr(1), Global.FTPRG.Definitionen.EolTxChar)
                            Assert.Equal("Software: FT Device Stand-in", Main.lbSoftwareFT.Text)
                            Read(Main, "007", "007")
                            Assert.Equal({"007=00007007"}, Rows(Main.DataGridViewFTBuffer))
                        End Sub, Fresh:=False)
        End Using
    End Sub

End Class
