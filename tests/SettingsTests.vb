''' <summary>
''' The Settings dialog, the presets, what a restart keeps, the manual button and the key filters.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Registry.GetValue and SetValue take the hive name inside the path. GetValue with a Nothing
    ''' default answers Nothing when either the key or the value is missing, which 779 and 829
    ''' depend on.
    ''' </summary>
    Private Const PresetKey As String = "HKEY_CURRENT_USER\Software\FTPRG\Presets\"

    ''' <summary>
    ''' Clicks the logo and returns the Settings dialog it shows.
    ''' </summary>
    Private Shared Function ClickLogo(ByVal Main As Global.FTPRG.FTPRG) As Global.FTPRG.Settings
        ' A PictureBox has no PerformClick, so its protected OnClick is called through reflection.
        ' Single fails when no Settings dialog, or more than one, is visible.
        Raise(Main.pbJaldator, "OnClick", EventArgs.Empty)
        Return Application.OpenForms.OfType(Of Global.FTPRG.Settings)().Single(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' Waits, as a user does, until the dialog is enabled again (the main window locks it while
    ''' it queries the device after a change), brings the button's tab to the front and clicks it.
    ''' </summary>
    Private Shared Sub Click(ByVal Button As Button)
        ' Button.PerformClick does nothing unless the button can be selected. A button on a hidden
        ' tab page cannot be, so the page is brought to the front first.
        WaitFor(Function() Button.FindForm().Enabled, 5000)
        Dim Page As TabPage = TryCast(Button.Parent, TabPage)
        If Page IsNot Nothing Then CType(Page.Parent, TabControl).SelectedTab = Page
        Button.PerformClick()
    End Sub

    Private Shared Sub Raise(ByVal Target As Control, ByVal Handler As String, ByVal Args As EventArgs)
        ' The protected handler is looked up by name and exact argument type, so overloads of the
        ' same name cannot make the lookup ambiguous.
        Target.GetType().GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Types one key into the box; True when its handler refused the key.
    ''' </summary>
    Private Shared Function Refused(ByVal Box As Control, ByVal Key As Char) As Boolean
        ' The handler refuses a key by setting Handled on the same args object, which is read back
        ' afterwards.
        Dim Args As New KeyPressEventArgs(Key)
        Raise(Box, "OnKeyPress", Args)
        Return Args.Handled
    End Function

    Private Shared Function Box(ByVal Dialog As Form, ByVal Name As String) As Control
        ' Searching all children reaches controls inside tab pages. Single fails if the name is
        ' missing or appears twice.
        Return Dialog.Controls.Find(Name, True).Single()
    End Function

    Private Shared Function Stored(ByVal Preset As String, ByVal Name As String) As Object
        Return Microsoft.Win32.Registry.GetValue(PresetKey & Preset, Name, Nothing)
    End Function

    <Fact>
    Public Sub SaveSettingsStoresTheDialogValuesAndReopensThePort()
        Using StartDevice()
            WithProgram(Sub(Main)
                            Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                            ' These are the values a fresh registry gives. The delays show as four
                            ' digits and the register numbers as three.
                            Assert.Equal({"COM1", "9600", "8", "1", "None", "None", "0050", "0050", "1100", "000", "999", "", "<CR>"},
                                         {"cbComPort", "cbComSpeed", "cbComBits", "cbComStop", "cbComParity", "cbComFlow", "tbDelayRead", "tbDelayWrite", "tbDelayMonitor", "cbWriteStart", "cbWriteEnd", "cbLockReg1", "cbEOL"}.Select(Function(n) Box(Dialog, n).Text))
                            Box(Dialog, "cbComSpeed").Text = "19200"
                            ' The test expects a typed "7" to come back as "0025", both in the box
                            ' and in the registry. It also expects "5" to be stored as "005".
                            Dialog.tbDelayRead.Text = "7"
                            Dialog.cbReadStart.Text = "5"
                            Dialog.cbReadEnd.Text = "020"
                            Dialog.cbLockReg1.Text = "004"
                            Dialog.btSaveSettings.PerformClick()
                            Assert.False(Dialog.Visible)
                            Assert.Equal({"005", "020"}, {Main.cbReadStart.Text, Main.cbReadEnd.Text})
                            Assert.Equal("0025", Dialog.tbDelayRead.Text)
                            ' The registry value names differ in style, "ComSpeed" against
                            ' "cbReadStart", so each one is checked under the name the program
                            ' uses.
                            Assert.Equal({"19200", "0025", "005", "004"}, {"ComSpeed", "DelayReadRegister", "cbReadStart", "cbLockReg1"}.Select(Function(n) Stored("Default Preset", n)))
                            Assert.True(Main.SerialPort1.IsOpen)
                            Assert.Equal(19200, Main.SerialPort1.BaudRate)
                            ' Clicking the logo again returns the same dialog: saving hid it, it
                            ' did not dispose it.
                            Assert.Same(Dialog, ClickLogo(Main))
                        End Sub)
            ' This second start keeps the registry, so the stored speed and range are restored.
            ' The device is still running from the Using block, so the header appears again.
            WithProgram(Sub(Main)
                            Assert.Equal({"005", "020"}, {Main.cbReadStart.Text, Main.cbReadEnd.Text})
                            Assert.Equal(19200, Main.SerialPort1.BaudRate)
                            Assert.Equal("Software: FT Device Stand-in", Main.lbSoftwareFT.Text)
                        End Sub, Fresh:=False)
        End Using
    End Sub

    <Fact>
    Public Sub RefusedPortBringsTheMessageAndTheStoredValuesBack()
        Using StartDevice()
            WithProgram(Sub(Main)
                            Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                            ' There is no COM9 link in the working folder, so opening the port
                            ' fails. The box falls back to the stored COM1, nothing is written (a
                            ' fresh registry never had ComPort), and the port is reopened on COM1.
                            Box(Dialog, "cbComPort").Text = "COM9"
                            Dim Answered As List(Of String) = AnswerDialogs(DialogResult.OK)
                            Dialog.btSaveSettings.PerformClick()
                            Assert.StartsWith(" COM Port Data Error |", Answered.Single())
                            Assert.Equal("COM1", Box(Dialog, "cbComPort").Text)
                            Assert.Null(Stored("Default Preset", "ComPort"))
                            Assert.True(Main.SerialPort1.IsOpen)
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SavePresetCreatesANewPresetAndAsksBeforeOverwriting()
        ' Save Preset reopens the port, which needs the device.
        Using StartDevice()
            WithProgram(Sub(Main)
                            Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                            ' Read_PresetKeys sorts the key names, so "Bench" comes before
                            ' "Default Preset" in the load list.
                            Dialog.cbSavePreset.Text = "Bench"
                            Dialog.tbDelayWrite.Text = "0100"
                            Click(Dialog.btSavePreset)
                            Assert.EndsWith("-  Bench", Main.Text)
                            Assert.Equal("0100", Stored("Bench", "DelayWriteRegister"))
                            Assert.Equal({"Bench", "Default Preset"}, Dialog.cbLoadPreset.Items.Cast(Of String)())
                            ' An existing name asks first: Cancel keeps the stored value, OK overwrites it.
                            For Each Answer As (Result As DialogResult, Kept As String) In {(DialogResult.Cancel, "0100"), (DialogResult.OK, "0200")}
                                ' Each pass types 0200 over a stored 0100. Cancel must keep 0100,
                                ' and OK must overwrite it with 0200.
                                Dialog.cbSavePreset.Text = "Bench"
                                Dialog.tbDelayWrite.Text = "0200"
                                Dim Answered As List(Of String) = AnswerDialogs(Answer.Result)
                                Click(Dialog.btSavePreset)
                                Assert.StartsWith("  Save Preset 'Bench'  |", Answered.Single())
                                Assert.Equal(Answer.Kept, Stored("Bench", "DelayWriteRegister"))
                            Next
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub LoadPresetSwitchesAndDeletePresetRemovesIt()
        ' Save Preset reopens the port, which needs the device.
        Using StartDevice()
            WithProgram(Sub(Main)
                            Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                            Dialog.cbSavePreset.Text = "Bench"
                            Dialog.cbReadEnd.Text = "042"
                            Click(Dialog.btSavePreset)
                            ' Switching back and forth checks that the main window's read end
                            ' follows whichever preset was loaded, in both directions.
                            For Each Preset As (Name As String, ReadEnd As String) In {("Default Preset", "999"), ("Bench", "042"), ("Default Preset", "999")}
                                Dialog.cbLoadPreset.Text = Preset.Name
                                Click(Dialog.btLoadPreset)
                                Assert.EndsWith("-  " & Preset.Name, Main.Text)
                                Assert.Equal(Preset.ReadEnd, Main.cbReadEnd.Text)
                            Next
                            Dialog.cbDeletePreset.Text = "Bench"
                            ' The delete asks first. Remove_Preset removes the whole key, so
                            ' Stored finds nothing.
                            AnswerDialogs(DialogResult.OK)
                            Click(Dialog.btDeletePreset)
                            Assert.DoesNotContain("Bench", Dialog.cbDeletePreset.Items.Cast(Of String)())
                            Assert.Null(Stored("Bench", "cbReadEnd"))
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AFiftyFirstPresetIsRefused()
        ' Fifty presets are seeded directly and P1 is made current through the program-wide Preset
        ' value. Read_PresetKeys caps AnzPresets at MaxPresets, 50, so a 51st name is refused, no
        ' key is made, and the title stays on P1.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\FTPRG", False)
        For k As Integer = 1 To 50
            Microsoft.Win32.Registry.SetValue(PresetKey & "P" & k, "cbReadEnd", "999")
        Next
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\FTPRG", "Preset", "P1")
        WithProgram(Sub(Main)
                        Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                        Dialog.cbSavePreset.Text = "P51"
                        Dim Answered As List(Of String) = AnswerDialogs(DialogResult.OK)
                        Click(Dialog.btSavePreset)
                        Assert.StartsWith("  Preset number overflow  |", Answered.Single())
                        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\FTPRG\Presets\P51"))
                        Assert.EndsWith("-  P1", Main.Text)
                    End Sub, Fresh:=False)
    End Sub

    <Fact>
    Public Sub ARestartKeepsTheWindowPlaceAndTheWorkFolder()
        ' The test uses its own folder, because the work folder proposed after the restart must be
        ' this one.
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ftprg-" & Guid.NewGuid().ToString("N"))).FullName
        Dim Regs As String = IO.Path.Combine(Folder, "regs.txt")
        IO.File.WriteAllLines(Regs, {"Register 001: 1"})
        Using StartDevice()
            ' The first run moves the window and loads a file. The second run keeps the registry
            ' and must restore the window's place and propose the save in this folder.
            WithProgram(Sub(Main)
                            Main.Left = 150
                            Main.Top = 90
                            AnswerDialogs(DialogResult.OK, Regs)
                            Main.btReadFile.PerformClick()
                        End Sub)
            WithProgram(Sub(Main)
                            Assert.Equal({150, 90}, {Main.Left, Main.Top})
                            Main.cbReadStart.Text = "000"
                            Main.cbReadEnd.Text = "001"
                            ' Reading 000 to 001 and copying FT to Data gives the data buffer a
                            ' range, so the proposed name becomes FTPRG_R000_R001.txt.
                            Main.btReadRegister.PerformClick()
                            Main.btCopyFT_Data.PerformClick()
                            AnswerDialogs(DialogResult.OK)
                            Main.btSaveFile.PerformClick()
                            Assert.True(IO.File.Exists(IO.Path.Combine(Folder, "FTPRG_R000_R001.txt")))
                        End Sub, Fresh:=False)
        End Using
    End Sub

    <Fact>
    Public Sub ManualButtonStartsTheViewerWithTheManualsPath()
        ' The viewer started by the manual button is expected to write its argument into
        ' viewer.log in the working folder. The old log is deleted first so that WaitFor sees only
        ' this run's file.
        Dim Log As String = IO.Path.Combine(Environment.CurrentDirectory, "viewer.log")
        IO.File.Delete(Log)
        WithProgram(Sub(Main)
                        Main.btHandbuch.PerformClick()
                        Assert.True(WaitFor(Function() IO.File.Exists(Log), 3000))
                        Assert.Equal(Application.StartupPath & "\FTPRG Benutzer Handbuch v1.05.pdf", IO.File.ReadAllText(Log).Trim())
                    End Sub)
    End Sub

    <Fact>
    Public Sub KeyFiltersLetThroughWhatTheBoxesMayHold()
        WithProgram(Sub(Main)
                        Dim Dialog As Global.FTPRG.Settings = ClickLogo(Main)
                        ' The digit boxes pass only digits and Backspace. The preset name box also
                        ' passes letters and spaces but refuses "\", which would split the name in
                        ' the registry path PresetsKey & "\" & Preset.
                        For Each Digits As Control In {Main.cbReadStart, Dialog.cbWriteEnd, Dialog.tbDelayMonitor}
                            Assert.Equal({False, False, True, True}, {"5"c, ControlChars.Back, "a"c, " "c}.Select(Function(k) Refused(Digits, k)))
                        Next
                        Assert.Equal({False, False, False, False, True, True}, {"B"c, "7"c, " "c, ControlChars.Back, "\"c, "*"c}.Select(Function(k) Refused(Dialog.cbSavePreset, k)))
                    End Sub)
    End Sub

End Class
