' Settings dialog that lists the serial ports, edits port, register-range, lock-register, delay
' and end-of-line values, and manages named presets. Load builds the port list, scales the fonts,
' then Init_Settings_Data fills every list and shows the shared My* values. The save paths first
' record the target preset, then write through RegHCU.RegPresetSettings, copy the register ranges
' to FTPRG and reinitialise its serial port. Port values are stored only when ComPortSettings is
' True afterwards; otherwise the stored values are read back and the port is reinitialised again.
' Preset buttons call FTPRG.Init_Settings and then Init_Settings_Data so the form shows the
' resulting shared values.
Option Explicit On 
Public Class Settings
    ''' <summary>
    ''' Position in cbSavePreset.Items of the last name matched or added by CheckEnterPresetItem,
    ''' which sets it to 0 for an empty name; cbSavePreset_SelectedIndexChanged uses it to restore
    ''' the text when the box is left blank.
    ''' </summary>
    Private SelectedPresetIndex As Integer
    ''' <summary>
    ''' The port list is built before Init_Settings_Data runs, because that method sets
    ''' cbComPort.Text to MyComPort. Init_Settings_Data does not touch cbComPort.Items, so the list
    ''' stays as built here.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LoopCounter As Integer
        Dim Index As Integer
        Dim ComPortName As String = ""
        '-------------------------- build list of COM Ports -------------------------------
        cbComPort.Items.Clear()
        ' Index counts only accepted names, so each insert lands at the end of the items added so
        ' far.
        For LoopCounter = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            ComPortName = My.Computer.Ports.SerialPortNames(LoopCounter).ToUpper
            ' A name is kept only if it passes the LStr check against "COM", is longer than three
            ' characters, and its RStr character falls in the string range "0" to "9". Names are
            ' upper-cased first, so "com3" becomes "COM3" and is kept, while a bare "COM" is
            ' rejected.
            If (Funktionen.LStr(ComPortName, 3) = "COM") And (ComPortName.Length > 3) Then
                Select Case Funktionen.RStr(ComPortName, 1)
                    Case "0" To "9"
                        cbComPort.Items.Insert(Index, ComPortName)
                        Index = Index + 1
                End Select
            End If
        Next LoopCounter
        ' Sorting is by string, not by number, so "COM10" is listed before "COM2".
        cbComPort.Sorted = True
        '-------------------------- end building list of COM Ports -------------------------------

        Init_Fonts()
        Init_Settings_Data()
        Me.Visible = True
    End Sub


    Private Sub Settings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled until EndFlag is set, so the form is only hidden and keeps its
        ' instance and control state for the next time it is shown.
        e.Cancel = Not EndFlag
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the load, save and delete boxes from PresetKeys(1) to PresetKeys(AnzPresets); slot 0
    ''' is not read. With AnzPresets at zero, the three boxes stay empty and their text is not
    ''' changed.
    ''' </summary>
    Private Sub Init_cbPresets()
        Dim k As Integer
        cbLoadPreset.Items.Clear()
        cbSavePreset.Items.Clear()
        cbDeletePreset.Items.Clear()
        If AnzPresets > 0 Then
            For k = 1 To AnzPresets
                cbLoadPreset.Items.Add(PresetKeys(k))
                cbSavePreset.Items.Add(PresetKeys(k))
                cbDeletePreset.Items.Add(PresetKeys(k))
            Next k
            ' The text is set after the items are added, so the current preset name shows even
            ' when it is not in the list.
            cbLoadPreset.Text = MyPreset
            cbSavePreset.Text = MyPreset
            cbDeletePreset.Text = MyPreset
        End If
    End Sub

    ''' <summary>
    ''' Every list is cleared before it is refilled, so this can run after each preset load, save or
    ''' delete without duplicating items. Values are shown through Text rather than SelectedIndex,
    ''' so a stored value that is not in a list still appears as typed.
    ''' </summary>
    Friend Sub Init_Settings_Data()
        Dim k As Integer

        ' The flag is set to True here; nothing in this form clears it.
        InitSettings = True

        Init_cbPresets()

        cbComSpeed.Items.Clear()
        cbComSpeed.Items.Insert(0, "300")
        cbComSpeed.Items.Insert(1, "1200")
        cbComSpeed.Items.Insert(2, "2400")
        cbComSpeed.Items.Insert(3, "4800")
        cbComSpeed.Items.Insert(4, "9600")
        cbComSpeed.Items.Insert(5, "19200")
        cbComSpeed.Items.Insert(6, "38400")
        cbComSpeed.Items.Insert(7, "57600")
        cbComSpeed.Items.Insert(8, "115200")

        cbComBits.Items.Clear()
        cbComBits.Items.Insert(0, "8")
        cbComBits.Items.Insert(1, "7")

        cbComStop.Items.Clear()
        cbComStop.Items.Insert(0, "1")
        cbComStop.Items.Insert(1, "2")

        cbComParity.Items.Clear()
        cbComParity.Items.Insert(0, "None")
        cbComParity.Items.Insert(1, "Even")
        cbComParity.Items.Insert(2, "Odd")

        cbComFlow.Items.Clear()
        cbComFlow.Items.Insert(0, "None")
        cbComFlow.Items.Insert(1, "XON/XOFF")
        cbComFlow.Items.Insert(2, "RTS/CTS")

        ' Assigning Text rather than choosing an index shows stored values such as a port that is
        ' no longer present.
        cbComPort.Text = MyComPort
        cbComSpeed.Text = MyComSpeed
        cbComBits.Text = MyComBits
        cbComStop.Text = MyComStop
        cbComParity.Text = MyComParity
        cbComFlow.Text = MyComFlow

        cbReadStart.Items.Clear()
        cbReadEnd.Items.Clear()
        cbWriteStart.Items.Clear()
        cbWriteEnd.Items.Clear()
        cbLockReg1.Items.Clear()
        cbLockReg2.Items.Clear()

        ' The lock boxes start with a blank entry meaning no lock register, so in them register n
        ' sits at index n+1. In the read and write boxes register n sits at index n; for example,
        ' "005" is at index 5 in cbReadStart and at index 6 in cbLockReg1.
        cbLockReg1.Items.Add("")
        cbLockReg2.Items.Add("")
        ' Adds 1000 entries per box, "000" through "999", each padded to three digits to match the
        ' format SaveSettings stores.
        For k = 0 To 999
            cbReadStart.Items.Add(Format(k, "000"))
            cbReadEnd.Items.Add(Format(k, "000"))
            cbWriteStart.Items.Add(Format(k, "000"))
            cbWriteEnd.Items.Add(Format(k, "000"))

            cbLockReg1.Items.Add(Format(k, "000"))
            cbLockReg2.Items.Add(Format(k, "000"))
        Next k
        cbReadStart.Text = MyReadStart
        cbReadEnd.Text = MyReadEnd
        cbWriteStart.Text = MyWriteStart
        cbWriteEnd.Text = MyWriteEnd

        cbLockReg1.Text = MyLockReg1
        cbLockReg2.Text = MyLockReg2


        ' Delays are shown as four digits, so 50 is displayed as "0050".
        tbDelayRead.Text = Format(Delay_ReadRegister, "0000")
        tbDelayWrite.Text = Format(Delay_WriteRegister, "0000")
        tbDelayMonitor.Text = Format(Delay_InitMonitor, "0000")

        cbEOL.Items.Clear()
        cbEOL.Items.Insert(0, "<CR>")
        cbEOL.Items.Insert(1, "<CTRL-A>")
        cbEOL.Text = MyEndOfLineTxChar

    End Sub
    ''' <summary>
    ''' Sets the shared DPI factor to 96 divided by the screen's horizontal DPI, then scales every
    ''' 8.25-point font by it. At 120 DPI the factor is 0.8, so the size becomes 6.6 points, which
    ''' is the same 11 pixels that 8.25 points gives at 96 DPI. The Graphics object is used only to
    ''' read DpiX and is released at once.
    ''' </summary>
    Private Sub Init_Fonts()
        Dim g As System.Drawing.Graphics = Me.CreateGraphics
        DPI = (96 / g.DpiX)
        g.Dispose()

        ' Each control gets its own new Font instance with the same scaled size.
        btSaveSettings.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        TabControl1.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' TabPages(0) through TabPages(5) are indexed directly, so the tab control must have at
        ' least six pages or this line throws.
        TabControl1.TabPages(0).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabControl1.TabPages(1).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabControl1.TabPages(2).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabControl1.TabPages(3).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabControl1.TabPages(4).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabControl1.TabPages(5).Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        Label1.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        tbDelayRead.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbDelayWrite.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbDelayMonitor.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        lbComPort.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbComSpeed.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbComData.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbComStop.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbComParity.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbComFlow.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        cbComPort.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbComSpeed.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbComBits.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbComStop.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbComParity.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbComFlow.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        cbReadStart.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbReadEnd.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbWriteStart.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbWriteEnd.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        Label8.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbEOL.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        Label14.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbLockReg1.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbLockReg2.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        Label11.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbLoadPreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbSavePreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbDeletePreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        btLoadPreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        btSavePreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        btDeletePreset.Font = New Drawing.Font("Microsoft Sans Serif", 8.25 * DPI, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: record and create the preset, clamp and store the delays,
    ''' store the register ranges, read them back, then set and test the port. Any exception jumps
    ''' to the Catch block, and the values already written stay stored.
    ''' </summary>
    Private Sub SaveSettings(ByVal Preset As String, ByVal NewKey As Boolean)
        Try
            ' The preset is recorded and created before any RegPresetSettings write, since
            ' those calls take no preset name. Init_cbPresets then lists it in all three preset
            ' boxes.
            RegHCU.RegSettings("Preset", "Default Preset") = Preset
            RegHCU.New_Preset(Preset)

            Init_cbPresets()


            ' The read delay has a minimum of 25 and a fallback of 50. For example, "10" becomes
            ' 25, "0080" becomes 80, and non-numeric text becomes 50.
            Delay_ReadRegister = GetIntValue(tbDelayRead.Text, 25, 50)
            ' The normalised value is written back to the box, so the stored string always has
            ' four digits, for example "0025".
            tbDelayRead.Text = Format(Delay_ReadRegister, "0000")

            RegHCU.RegPresetSettings("DelayReadRegister", "0050") = tbDelayRead.Text

            Delay_WriteRegister = GetIntValue(tbDelayWrite.Text, 25, 50)
            tbDelayWrite.Text = Format(Delay_WriteRegister, "0000")

            RegHCU.RegPresetSettings("DelayWriteRegister", "0050") = tbDelayWrite.Text

            ' The monitor delay has a minimum of 1000 and a fallback of 1100, so a typed "500" is
            ' stored as "1000".
            Delay_InitMonitor = GetIntValue(tbDelayMonitor.Text, 1000, 1100)
            tbDelayMonitor.Text = Format(Delay_InitMonitor, "0000")

            RegHCU.RegPresetSettings("DelayInitMonitor", "1100") = tbDelayMonitor.Text

            ' CInt followed by Format normalises typed entries, so "7" is stored as "007". Text
            ' that CInt cannot convert throws, and control goes to the Catch block before the
            ' range, lock and port values below are written.
            RegHCU.RegPresetSettings("cbReadStart", "000") = Format(CInt(cbReadStart.Text), "000")
            RegHCU.RegPresetSettings("cbReadEnd", "999") = Format(CInt(cbReadEnd.Text), "000")
            RegHCU.RegPresetSettings("cbWriteStart", "000") = Format(CInt(cbWriteStart.Text), "000")
            RegHCU.RegPresetSettings("cbWriteEnd", "999") = Format(CInt(cbWriteEnd.Text), "000")

            ' A blank lock box is stored as an empty string, meaning no lock register; otherwise
            ' the value is padded to three digits.
            If cbLockReg1.Text <> "" Then
                RegHCU.RegPresetSettings("cbLockReg1", "") = Format(CInt(cbLockReg1.Text), "000")
            Else
                RegHCU.RegPresetSettings("cbLockReg1", "") = ""
            End If
            If cbLockReg2.Text <> "" Then
                RegHCU.RegPresetSettings("cbLockReg2", "") = Format(CInt(cbLockReg2.Text), "000")
            Else
                RegHCU.RegPresetSettings("cbLockReg2", "") = ""
            End If

            ' The values are read back from storage, so the My* fields and both forms hold exactly
            ' the stored strings.
            MyReadStart = RegHCU.RegPresetSettings("cbReadStart", "000")
            MyReadEnd = RegHCU.RegPresetSettings("cbReadEnd", "999")
            MyWriteStart = RegHCU.RegPresetSettings("cbWriteStart", "000")
            MyWriteEnd = RegHCU.RegPresetSettings("cbWriteEnd", "999")

            MyLockReg1 = RegHCU.RegPresetSettings("cbLockReg1", "")
            MyLockReg2 = RegHCU.RegPresetSettings("cbLockReg2", "")

            cbReadStart.Text = MyReadStart
            cbReadEnd.Text = MyReadEnd
            cbWriteStart.Text = MyWriteStart
            cbWriteEnd.Text = MyWriteEnd

            ' FTPRG has its own copies of the four range boxes, and they are kept in step here.
            FTPRG.cbReadStart.Text = MyReadStart
            FTPRG.cbReadEnd.Text = MyReadEnd
            FTPRG.cbWriteStart.Text = MyWriteStart
            FTPRG.cbWriteEnd.Text = MyWriteEnd

            ' The port fields are updated from the boxes before FTPRG.InitSerialPort1 is called,
            ' but they are persisted only if ComPortSettings is True afterwards.
            MyComPort = cbComPort.Text
            MyComSpeed = cbComSpeed.Text
            MyComBits = cbComBits.Text
            MyComStop = cbComStop.Text
            MyComParity = cbComParity.Text
            MyComFlow = cbComFlow.Text
            MyEndOfLineTxChar = cbEOL.Text
            ' The end-of-line choice is stored whatever the result of the port step.
            RegHCU.RegPresetSettings("cbEndOfLineTxChar", "<CR>") = MyEndOfLineTxChar

            EolTxChar = SetEolTxChar()

            FTPRG.InitSerialPort1()

            ' On success, the new port values are persisted. On failure, the previously stored
            ' values are loaded into the fields, using defaults such as "COM1" and "9600" when
            ' none were stored, shown in the boxes, and the port is reinitialised again.
            If ComPortSettings = True Then
                RegHCU.RegPresetSettings("ComPort", "COM1") = MyComPort
                RegHCU.RegPresetSettings("ComSpeed", "9600") = MyComSpeed
                RegHCU.RegPresetSettings("ComBits", "8") = MyComBits
                RegHCU.RegPresetSettings("ComStop", "1") = MyComStop
                RegHCU.RegPresetSettings("ComParity", "None") = MyComParity
                RegHCU.RegPresetSettings("ComFlow", "None") = MyComFlow
            Else
                MsgBox("Reset COM Port to previous settings", MsgBoxStyle.Exclamation, " COM Port Data Error ")
                'init to previous settings
                MyComPort = RegHCU.RegPresetSettings("ComPort", "COM1")
                MyComSpeed = RegHCU.RegPresetSettings("ComSpeed", "9600")
                MyComBits = RegHCU.RegPresetSettings("ComBits", "8")
                MyComStop = RegHCU.RegPresetSettings("ComStop", "1")
                MyComParity = RegHCU.RegPresetSettings("ComParity", "None")
                MyComFlow = RegHCU.RegPresetSettings("ComFlow", "None")

                cbComPort.Text = MyComPort
                cbComSpeed.Text = MyComSpeed
                cbComBits.Text = MyComBits
                cbComStop.Text = MyComStop
                cbComParity.Text = MyComParity
                cbComFlow.Text = MyComFlow

                FTPRG.InitSerialPort1()
            End If
        Catch ex As Exception
            ' This path restores the port fields and reinitialises the port but does not refresh
            ' the port boxes, which still show the rejected values.
            MsgBox("Reset COM Port to previous settings", MsgBoxStyle.Exclamation, " COM Port Data Error ")
            'init to previous settings
            MyComPort = RegHCU.RegPresetSettings("ComPort", "COM1")
            MyComSpeed = RegHCU.RegPresetSettings("ComSpeed", "9600")
            MyComBits = RegHCU.RegPresetSettings("ComBits", "8")
            MyComStop = RegHCU.RegPresetSettings("ComStop", "1")
            MyComParity = RegHCU.RegPresetSettings("ComParity", "None")
            MyComFlow = RegHCU.RegPresetSettings("ComFlow", "None")

            FTPRG.InitSerialPort1()
        End Try
    End Sub
    ''' <summary>
    ''' Converts the text with CInt, raises anything below MinValue to MinValue, and replaces
    ''' anything above 9999 with DefaultValue, keeping the result inside the four-digit display
    ''' format. With a minimum of 25 and a default of 50: "10" gives 25, "0100" gives 100, "12000"
    ''' gives 50, and empty text throws and gives 50.
    ''' </summary>
    Private Function GetIntValue(ByVal ValText As String, ByVal MinValue As Integer, ByVal DefaultValue As Integer) As Integer
        Dim lsValue As Integer
        Try
            lsValue = CInt(ValText)
            lsValue = Math.Max(lsValue, MinValue)
            If lsValue > 9999 Then lsValue = DefaultValue
            GetIntValue = lsValue
        Catch ex As Exception
            GetIntValue = DefaultValue
        End Try
    End Function
    '----------------------------------- combobox cbComPort -----------------------------------------------
    Private Sub ComPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComPort.KeyPress
        ' Marking every key as handled blocks typing, so the text changes only by picking from the
        ' list. The other fixed-choice boxes on this form do the same.
        e.Handled = True
    End Sub
    Private Sub ComPort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComPort.SelectedIndexChanged
        ' Copies the chosen item into Text. If the event fires with SelectedIndex at -1, Items(-1)
        ' throws.
        cbComPort.Text = cbComPort.Items(cbComPort.SelectedIndex)
    End Sub
    '----------------------------------- combobox cbComBits -----------------------------------------------
    Private Sub ComBits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComBits.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComBits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComBits.SelectedIndexChanged
        cbComBits.Text = cbComBits.Items(cbComBits.SelectedIndex)
    End Sub
    '----------------------------------- combobox cbComFlow -----------------------------------------------
    Private Sub ComFlow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComFlow.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComFlow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComFlow.SelectedIndexChanged
        cbComFlow.Text = cbComFlow.Items(cbComFlow.SelectedIndex)
    End Sub
    '----------------------------------- combobox cbComParity -----------------------------------------------
    Private Sub ComParity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComParity.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComParity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComParity.SelectedIndexChanged
        cbComParity.Text = cbComParity.Items(cbComParity.SelectedIndex)
    End Sub
    '----------------------------------- combobox cbComSpeed -----------------------------------------------
    Private Sub ComSpeed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComSpeed.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComSpeed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComSpeed.SelectedIndexChanged
        cbComSpeed.Text = cbComSpeed.Items(cbComSpeed.SelectedIndex)
    End Sub
    '----------------------------------- combobox cbComStop -----------------------------------------------
    Private Sub ComStop_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbComStop.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComStop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbComStop.SelectedIndexChanged
        cbComStop.Text = cbComStop.Items(cbComStop.SelectedIndex)
    End Sub

    '----------------------------------- combobox Read End ------------------------------------------------
    Private Sub cbReadEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbReadEnd.KeyPress
        ' Typing is allowed in the range boxes, but a key is discarded whenever
        ' CheckValidDigitChar returns True.
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub cbReadEnd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbReadEnd.SelectedIndexChanged
        cbReadEnd.Text = cbReadEnd.Items(cbReadEnd.SelectedIndex)
    End Sub


    '----------------------------------- combobox Read Start ------------------------------------------------
    Private Sub cbReadStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbReadStart.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub cbReadStart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbReadStart.SelectedIndexChanged
        cbReadStart.Text = cbReadStart.Items(cbReadStart.SelectedIndex)
    End Sub

    '----------------------------------- combobox Write End ------------------------------------------------
    Private Sub cbWriteEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbWriteEnd.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub cbWriteEnd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWriteEnd.SelectedIndexChanged
        cbWriteEnd.Text = cbWriteEnd.Items(cbWriteEnd.SelectedIndex)
    End Sub

    '----------------------------------- combobox Write Start ------------------------------------------------
    Private Sub cbWriteStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbWriteStart.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub cbWriteStart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWriteStart.SelectedIndexChanged
        cbWriteStart.Text = cbWriteStart.Items(cbWriteStart.SelectedIndex)
    End Sub

    '----------------------------------- combobox cbLockReg1 ------------------------------------------------
    Private Sub cbLockReg1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLockReg1.SelectedIndexChanged
        ' Typed text in this box is not filtered here, so it reaches CInt in SaveSettings, where
        ' non-numeric text leads to the Catch path.
        cbLockReg1.Text = cbLockReg1.Items(cbLockReg1.SelectedIndex)
    End Sub

    '----------------------------------- combobox cbLockReg2 ------------------------------------------------
    Private Sub cbLockReg2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLockReg2.SelectedIndexChanged
        cbLockReg2.Text = cbLockReg2.Items(cbLockReg2.SelectedIndex)
    End Sub


    ''' <summary>
    ''' The delay boxes filter keys the same way, but GetIntValue still covers empty or out-of-range
    ''' text.
    ''' </summary>
    Private Sub tbDelayMonitor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDelayMonitor.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub tbDelayRead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDelayRead.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub
    Private Sub tbDelayWrite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbDelayWrite.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub

    ''' <summary>
    ''' The end-of-line choice is limited to the two listed items.
    ''' </summary>
    Private Sub cbEOL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbEOL.KeyPress
        e.Handled = True
    End Sub
    Private Sub cbEOL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEOL.SelectedIndexChanged
        cbEOL.Text = cbEOL.Items(cbEOL.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Load and delete accept only existing presets, so typing is blocked in both boxes.
    ''' </summary>
    Private Sub cbLoadPreset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbLoadPreset.KeyPress
        e.Handled = True
    End Sub
    Private Sub cbLoadPreset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLoadPreset.SelectedIndexChanged
        cbLoadPreset.Text = cbLoadPreset.Items(cbLoadPreset.SelectedIndex)
    End Sub

    Private Sub cbDeletePreset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbDeletePreset.KeyPress
        e.Handled = True
    End Sub
    Private Sub cbDeletePreset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDeletePreset.SelectedIndexChanged
        cbDeletePreset.Text = cbDeletePreset.Items(cbDeletePreset.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The save box is editable so a new preset name can be typed. Enter commits the trimmed text
    ''' through CheckEnterPresetItem, and other keys are discarded whenever CheckValidStringChar
    ''' returns True. Any exception swallows the key.
    ''' </summary>
    Private Sub cbSavePreset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbSavePreset.KeyPress
        Try
            If e.KeyChar = vbCr Then
                CheckEnterPresetItem(Trim(cbSavePreset.Text))
                e.Handled = True
            Else
                e.Handled = CheckValidStringChar(e.KeyChar)
            End If

        Catch ex As Exception
            e.Handled = True
        End Try
    End Sub
    ''' <summary>
    ''' Returns 1 when the name equals an existing item, 0 when it is appended as a new item, and -1
    ''' for an empty name or an error. For example, with items "A" and "B", entering "B" returns 1
    ''' and index 1, while entering "C" appends it at index 2 and returns 0. The appended name
    ''' exists only in this list until a save rebuilds the boxes through Init_cbPresets.
    ''' </summary>
    Private Function CheckEnterPresetItem(ByVal NewPreset As String) As Integer
        Dim i As Integer

        Try
            If NewPreset <> "" Then
                For i = 0 To cbSavePreset.Items.Count - 1

                    If NewPreset = cbSavePreset.Items(i).ToString Then
                        SelectedPresetIndex = i
                        cbSavePreset.Text = cbSavePreset.Items(SelectedPresetIndex).ToString
                        Return 1
                    End If

                Next i
                cbSavePreset.Items.Add(NewPreset)
                SelectedPresetIndex = cbSavePreset.Items.Count - 1
                cbSavePreset.Text = cbSavePreset.Items(SelectedPresetIndex).ToString
                Return 0
            Else
                ' An empty name resets the remembered index to the first item and clears the text.
                SelectedPresetIndex = 0
                cbSavePreset.Text = ""
                Return -1
            End If
        Catch ex As Exception
            cbSavePreset.Text = ""
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' When the text ends up blank, the item at SelectedPresetIndex is shown again. With an empty
    ''' list, Items(0) throws, the error is ignored, and the text stays blank.
    ''' </summary>
    Private Sub cbSavePreset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSavePreset.SelectedIndexChanged
        Try
            If Trim(cbSavePreset.Text) = "" Then
                cbSavePreset.Text = cbSavePreset.Items(SelectedPresetIndex).ToString
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves under the current preset, using "Default Preset" when none is set, then hides the
    ''' form; it does not close it.
    ''' </summary>
    Private Sub btSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveSettings.Click
        If MyPreset = "" Then
            MyPreset = "Default Preset"
        End If
        SaveSettings(Trim(MyPreset), False)
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Makes the chosen name the current preset, storing "Default Preset" when the box is blank.
    ''' FTPRG.Init_Settings runs before Init_Settings_Data so this form is refilled from the shared
    ''' values afterwards.
    ''' </summary>
    Private Sub btLoadPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLoadPreset.Click
        MyPreset = Trim(cbLoadPreset.Text)
        If MyPreset = "" Then
            MyPreset = "Default Preset"
        End If
        RegHCU.RegSettings("Preset", "Default Preset") = MyPreset

        FTPRG.Init_Settings()
        Init_Settings_Data()
    End Sub

    Private Sub btSavePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSavePreset.Click
        ' The result of CheckEnterPresetItem decides the case: 1 asks before overwriting, 0
        ' creates a new preset if the count limit allows, and -1 saves to "Default Preset".
        Select Case CheckEnterPresetItem(Trim(cbSavePreset.Text))
            Case 1
                Dim YesNo As DialogResult = MessageBox.Show("Preset already exists!" & vbNewLine & "Overwrite Preset Data   ", "  Save Preset '" & cbSavePreset.Text & "'  ", MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question)
                If YesNo = Windows.Forms.DialogResult.OK Then
                    SaveSettings(Trim(cbSavePreset.Text), False)
                Else
                    ' Cancelling the overwrite leaves without the refresh at the end, so both
                    ' forms keep their current values.
                    Exit Sub
                End If
            Case 0
                MyPreset = Trim(cbSavePreset.Text)
                If MyPreset = "" Then
                    MyPreset = "Default Preset"
                    SaveSettings(MyPreset, False)
                Else
                    ' A new preset is saved only while AnzPresets is below MaxPresets. At the
                    ' limit the method exits before refreshing, and a name already appended by
                    ' CheckEnterPresetItem stays in the save list until Init_cbPresets runs again.
                    If AnzPresets < MaxPresets Then
                        SaveSettings(MyPreset, True)
                    Else
                        MessageBox.Show("Maximal limit of " & MaxPresets.ToString & " Presets reached  " & vbNewLine & "Presets not saved", "  Preset number overflow  ", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            Case Else
                MyPreset = "Default Preset"
                SaveSettings(MyPreset, False)
        End Select
        ' After any save, FTPRG and this form are refilled so both show the stored preset data.
        FTPRG.Init_Settings()
        Init_Settings_Data()

    End Sub

    ''' <summary>
    ''' Removes the named preset, then stores and creates MyPreset so a current preset exists. If
    ''' the deleted preset was the current one, MyPreset still holds its name, so New_Preset is
    ''' called with that same name. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub btDeletePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeletePreset.Click
        Try
            If Trim(cbDeletePreset.Text) <> "" Then

                Dim YesNo As DialogResult = MessageBox.Show("Do you realy want to delete this Preset  ", "  Delete Preset '" & cbDeletePreset.Text & "'  ", MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question)

                If YesNo = Windows.Forms.DialogResult.OK Then
                    RegHCU.Remove_Preset(Trim(cbDeletePreset.Text))
                    If MyPreset = "" Then
                        MyPreset = "Default Preset"
                    End If
                    RegHCU.RegSettings("Preset", "Default Preset") = MyPreset

                    RegHCU.New_Preset(MyPreset)

                    FTPRG.Init_Settings()
                    Init_Settings_Data()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
