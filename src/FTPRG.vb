' Windows Forms window that talks to a device over a serial port and keeps two register grids: the
' FT buffer, filled from the device, and the data buffer, filled from a text file. PollingTimer
' drains the port on each tick through Read_ComPort1, which appends text to tbRxData and also to
' RxDataString while ReadData is True. MonitorFT and the read and write handlers send commands,
' wait with SleepTimer, and then parse what collected in RxDataString. RowFT and RowData count the
' filled rows in each grid, and the copy, compare and save routines rely on them. Each action
' calls Lock_Keys first and Release_Keys at the end, and EndFlag stops every long loop once the
' form closes.
Partial Public Class FTPRG

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.FormClosing, AddressOf FTPRG_FormClosing
    End Sub

#Region "Declarations"

    ''' <summary>
    ''' Receive buffer for Read_ComPort1. It is cleared at the start and the end of each call, so no
    ''' text carries over between ticks.
    ''' </summary>
    Dim COMdata As String = ""
    Dim RxComm As String = ""
    Dim TxComm As String = ""
    ''' <summary>
    ''' Number of filled rows in DataGridViewFTBuffer. Compare, copy and write loop only up to this
    ''' count, not up to the grid's RowCount.
    ''' </summary>
    Dim RowFT As Integer = 0
    ''' <summary>
    ''' Number of filled rows in DataGridViewDataBuffer. Compare, copy and save depend on it in the
    ''' same way.
    ''' </summary>
    Dim RowData As Integer = 0
    ''' <summary>
    ''' Toggled on each click of the read button. True while a read runs, and a second click sets it
    ''' to False, which the register loop checks after each command.
    ''' </summary>
    Dim ReadAbort As Boolean = False
    ''' <summary>
    ''' Same toggle for the write button and the write loop.
    ''' </summary>
    Dim WriteAbort As Boolean = False
    ''' <summary>
    ''' False means the next PollingTimer tick schedules a single MonitorFT query. Init_Settings
    ''' resets it so that new port settings are probed.
    ''' </summary>
    Private StartMonitor As Boolean = False
    Private Settings As New Settings()

#End Region

#Region "Main"

    Private Sub FTPRG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Restores the window position saved by FTPRG_FormClosing, falling back to the
            ' designer position.
            Me.Left = RegHCU.RegWindowLeft(Me.Name, Me.Left)
            Me.Top = RegHCU.RegWindowTop(Me.Name, Me.Top)
            Me.Text &= "   v1.05"
            ' On screens shorter than 800 pixels of working area, the form and its tall controls
            ' shrink together so that the panels still fit.
            If System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height < 800 Then
                Me.Height = 564
                tbRxData.Height = 379
                DataGridViewFTBuffer.Height = 287
                DataGridViewDataBuffer.Height = 287
                Panel1.Height = 511
                Panel2.Height = 511
            End If
            AppPath = Application.StartupPath
            Init_Fonts()
            ' Button captions use vbCrLf to break over two lines. The read and write handlers
            ' write the same texts back after an abort.
            btReadRegister.Text = "Load FT" & vbCrLf & "to Buffer"
            btWriteRegister.Text = "Write Buffer" & vbCrLf & "to FT"
            btReadFile.Text = "Load File" & vbCrLf & "to Buffer"
            btSaveFile.Text = "Save Buffer" & vbCrLf & "to File"
            lbCopy.Text = "Copy" & vbCrLf & "Buffer"
            lbCompare.Text = "Compare" & vbCrLf & "Buffer"
            ' Init_Settings locks the keys. They are only released by the first PollingTimer tick,
            ' after the initial device query.
            Init_Settings()
            Application.DoEvents()
            Me.Show()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the loops, stores the window position and the work folder and closes the port.
    ''' </summary>
    Private Sub FTPRG_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            EndFlag = True
            RegHCU.RegSettings(Me.Name & "Left", "") = CStr(Me.Left)
            RegHCU.RegSettings(Me.Name & "Top", "") = CStr(Me.Top)
            ' Saves the folder last used in a file dialog, so that Init_Settings can restore
            ' WorkFilePath on the next start.
            RegHCU.RegPresetSettings("WorkFilePath", AppPath) = WorkFilePath
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Friend Sub Init_Settings()
        Try
            ' The timer is stopped while the port is reopened, so no tick reads from a port that
            ' is half configured.
            PollingTimer.Enabled = False
            Lock_Keys()
            MyPreset = RegHCU.RegSettings("Preset", "Default Preset")
            Call RegHCU.New_Preset(MyPreset)
            WorkFilePath = RegHCU.RegPresetSettings("WorkFilePath", AppPath)
            ' Serielle Schnittstelle initialisieren
            MyComPort = RegHCU.RegPresetSettings("ComPort", "COM1")
            MyComSpeed = RegHCU.RegPresetSettings("ComSpeed", "9600")
            MyComBits = RegHCU.RegPresetSettings("ComBits", "8")
            MyComStop = RegHCU.RegPresetSettings("ComStop", "1")
            MyComParity = RegHCU.RegPresetSettings("ComParity", "None")
            MyComFlow = RegHCU.RegPresetSettings("ComFlow", "None")
            MyReadStart = RegHCU.RegPresetSettings("cbReadStart", "000")
            MyReadEnd = RegHCU.RegPresetSettings("cbReadEnd", "999")
            MyWriteStart = RegHCU.RegPresetSettings("cbWriteStart", "000")
            MyWriteEnd = RegHCU.RegPresetSettings("cbWriteEnd", "999")
            ' An empty lock register means that no register is excluded. Otherwise the read and
            ' write loops skip the register with this number.
            MyLockReg1 = RegHCU.RegPresetSettings("cbLockReg1", "")
            MyLockReg2 = RegHCU.RegPresetSettings("cbLockReg2", "")
            ' Delays are in whatever unit SleepTimer takes. They set how long each command waits
            ' for its reply on the polling ticks.
            Delay_ReadRegister = CInt(RegHCU.RegPresetSettings("DelayReadRegister", "0050"))
            Delay_WriteRegister = CInt(RegHCU.RegPresetSettings("DelayWriteRegister", "0050"))
            Delay_InitMonitor = CInt(RegHCU.RegPresetSettings("DelayInitMonitor", "1100"))
            MyEndOfLineTxChar = RegHCU.RegPresetSettings("cbEndOfLineTxChar", "<CR>")
            EolTxChar = SetEolTxChar()
            cbReadStart.Items.Clear()
            cbReadEnd.Items.Clear()
            cbWriteStart.Items.Clear()
            cbWriteEnd.Items.Clear()
            ' Fills each of the four range boxes with 1000 entries, from 000 to 999, so a stored
            ' range such as "000" to "999" matches an item.
            For sn As Integer = 0 To 999
                cbReadStart.Items.Add(Format(sn, "000"))
                cbReadEnd.Items.Add(Format(sn, "000"))
                cbWriteStart.Items.Add(Format(sn, "000"))
                cbWriteEnd.Items.Add(Format(sn, "000"))
            Next
            cbReadStart.Text = MyReadStart
            cbReadEnd.Text = MyReadEnd
            cbWriteStart.Text = MyWriteStart
            cbWriteEnd.Text = MyWriteEnd
            InitSerialPort1()
            ' Together with the timer restart, this makes the next tick run MonitorFT and then
            ' release the keys that were locked above.
            StartMonitor = False
            PollingTimer.Enabled = True
            ' Both row counts are set back to zero. The grids keep their rows, but compare, copy
            ' and write treat them as empty until they are reloaded.
            RowFT = 0
            RowData = 0
            Me.Text = "  FTPRG - Jaldator Programming Tool   v1.05  -  " & MyPreset
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub Init_Fonts()
        Try
            Dim g As Graphics
            g = Me.CreateGraphics
            ' Scale factor that cancels system DPI scaling. At 120 DPI it is 96 / 120 = 0.8, so a
            ' 10 point grid font is created at 8 points.
            DPI = 96 / g.DpiX
            g.Dispose()
            DataGridViewFTBuffer.RowsDefaultCellStyle.Font = New Font("Lucida Console", 10 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            DataGridViewDataBuffer.RowsDefaultCellStyle.Font = New Font("Lucida Console", 10 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Label1.Font = New Font("Microsoft Sans Serif", 18 * DPI, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Label2.Font = New Font("Microsoft Sans Serif", 9.75 * DPI, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Label3.Font = New Font("Microsoft Sans Serif", 9.75 * DPI, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lbSoftwareFT.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbVersionFT.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbSWDatumFT.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbSoftwareData.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbVersionData.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbSWDatumData.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbCopy.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lbCompare.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            tbRxData.Font = New Font("Lucida Console", 9 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            tbTxData.Font = New Font("Lucida Console", 9 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btTxData.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btMonitor.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btReadRegister.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btWriteRegister.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btReadFile.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btSaveFile.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            btClr.Font = New Font("Microsoft Sans Serif", 6 * DPI, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            cbReadStart.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            cbReadEnd.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            cbWriteStart.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            cbWriteEnd.Font = New Font("Microsoft Sans Serif", 8.25 * DPI, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As System.Exception
        End Try
    End Sub

    Friend Sub InitSerialPort1()
        Try
            ' The flag stays False unless Open succeeds. Any exception in the settings or in Open
            ' is caught below and leaves it False.
            ComPortSettings = False
            If SerialPort1.IsOpen() Then
                SerialPort1.Close()
                ' Short pause after closing before the port is reconfigured and opened again.
                SleepTimer(100, False)
            End If
            SerialPort1.PortName = MyComPort
            SerialPort1.BaudRate = CInt(MyComSpeed)
            ' Only the first letter of the parity text is checked. A value starting with any other
            ' letter leaves the parity the port already had.
            Select Case LStr(MyComParity, 1)
                Case "E"
                    SerialPort1.Parity = IO.Ports.Parity.Even
                Case "N"
                    SerialPort1.Parity = IO.Ports.Parity.None
                Case "O"
                    SerialPort1.Parity = IO.Ports.Parity.Odd
            End Select
            SerialPort1.DataBits = CInt(MyComBits)
            ' The numeric text is cast straight to the enum, so "1" gives StopBits.One and "2"
            ' gives StopBits.Two.
            SerialPort1.StopBits = CType(CInt(MyComStop), IO.Ports.StopBits)
            SerialPort1.Handshake = IO.Ports.Handshake.None
            ' Handshake starts as None. It is then set to XOnXOff or RequestToSend only when the
            ' stored text is exactly one of these labels.
            If MyComFlow = "XON/XOFF" Then
                SerialPort1.Handshake = IO.Ports.Handshake.XOnXOff
            End If
            If MyComFlow = "RTS/CTS" Then
                SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
            End If
            ' ReceivedBytesThreshold keeps its default of 1: Mono's SerialPort throws on setting it.
            SerialPort1.DtrEnable = False
            SerialPort1.Encoding = System.Text.Encoding.Default
            SerialPort1.WriteTimeout = 1000
            SerialPort1.ReadTimeout = 1000
            SerialPort1.Open()
            ComPortSettings = True
        Catch ex As System.Exception
            ComPortSettings = False
        End Try
    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Try
            ' StartMonitor is False after Init_Settings, so the first tick after any
            ' re-initialisation queries the device once with the new port settings. It also
            ' releases the keys that Init_Settings locked.
            ' Mono fires no tick while a tick handler runs, so the query runs just after this
            ' tick, where the ticks during its wait collect the reply.
            If Not StartMonitor Then
                ' Set before the query is queued, so later ticks do not queue a second one.
                StartMonitor = True
                InitFT = False
                BeginInvoke(New MethodInvoker(Sub()
                                                  MonitorFT()
                                                  ' After the query, both row counts are reset, in the
                                                  ' same way as in Init_Settings.
                                                  RowFT = 0
                                                  RowData = 0
                                                  Release_Keys()
                                              End Sub))
            End If
            ' Runs on every tick. This is the only place where port data is read, so every
            ' command's reply arrives here.
            If SerialPort1.IsOpen Then
                Read_ComPort1()
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Collects all pending characters and appends them to tbRxData. While ReadData is True it also
    ''' appends them to RxDataString for the command that is waiting. Line endings are made uniform:
    ''' CR is removed and each LF becomes CRLF. For example, "A" CR LF "B" becomes "A" CRLF "B". The
    ''' loop then takes "A" CRLF as one piece, and "B" is appended after the loop. The full received
    ''' text therefore always ends up in both targets, and a partial line waits for the next tick
    ''' only in the sense that its rest arrives then.
    ''' </summary>
    Private Sub Read_ComPort1()
        Dim ReturnValue As String = ""
        COMdata = ""
        Try
            While SerialPort1.BytesToRead > 0
                COMdata &= ChrW(SerialPort1.ReadChar)
            End While
            If COMdata <> "" Then
                RxComm = ""
                COMdata = COMdata.Replace(vbCr, "")
                COMdata = COMdata.Replace(vbLf, vbCrLf)
                Dim indexCR As Integer = InStr(COMdata, vbCrLf)
                While indexCR > 0
                    ' indexCR is the 1-based position of the CR, so indexCR + 1 characters include
                    ' the CRLF itself, and the remainder starts two characters later.
                    ReturnValue = LStr(COMdata, indexCR + 1)
                    COMdata = Mid(COMdata, indexCR + 2)
                    tbRxData.Text &= ReturnValue
                    If ReadData Then
                        RxDataString &= ReturnValue
                    End If
                    indexCR = InStr(COMdata, vbCrLf)
                End While
                ReturnValue = COMdata
                tbRxData.Text &= ReturnValue
                If ReadData Then
                    RxDataString &= ReturnValue
                End If
                COMdata = ""
                ' Keeps only the last 30000 characters of the log, so the text box does not grow
                ' without limit.
                If tbRxData.Text.Length > 30000 Then
                    tbRxData.Text = RStr(tbRxData.Text, 30000)
                End If
                tbRxData.SelectionStart = tbRxData.TextLength
                tbRxData.ScrollToCaret()
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub btTxData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTxData.Click
        Try
            Lock_Keys()
            If SerialPort1.IsOpen Then
                ' The end-of-line characters chosen in the settings are appended to the typed
                ' text. The text box is cleared only when the port is open.
                SerialPort1.Write(tbTxData.Text & EolTxChar)
                tbTxData.Text = ""
            End If
            Release_Keys()
            tbTxData.Focus()
        Catch ex As System.Exception
            Release_Keys()
        End Try
    End Sub

    Private Sub btClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClr.Click
        tbRxData.Text = ""
    End Sub

    Private Sub btMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMonitor.Click
        Try
            Lock_Keys()
            MonitorFT()
            Release_Keys()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends a probe sequence and waits Delay_InitMonitor, while the polling ticks gather the reply
    ''' into RxDataString. It then scans the reply line by line to fill the three FT labels. Lines
    ''' that match the Regel_ rules are taken as they stand, and only the first match per label is
    ''' kept, because a label is only overwritten while it still shows its placeholder. A line
    ''' containing "Software:" is split into software, version and date only if no Software line
    ''' matched before it. InitFT becomes True only when the port was open and no exception
    ''' occurred.
    ''' </summary>
    Private Sub MonitorFT()
        Try
            If SerialPort1.IsOpen Then
                Dim indexCR As Integer
                Dim indexSoftware As Integer
                Dim indexSpace As Integer
                Dim ReturnValue As String = ""
                Dim SoftFlag As Boolean = False
                RxDataString = ""
                ReadData = True
                tbRxData.Text = ""
                lbSoftwareFT.Text = "Software"
                lbVersionFT.Text = "Version"
                lbSWDatumFT.Text = "SW-Datum"
                SerialPort1.Write("XXX" & Definitionen.EolTxChar & Definitionen.EolTxChar & "Z?" & Definitionen.EolTxChar)
                SleepTimer(Definitionen.Delay_InitMonitor, False)
                ' Adds a final CRLF so that the last reply line, even without its own line end, is
                ' found by the line loop.
                RxDataString &= vbCrLf
                ' Reception into RxDataString stops here, so later ticks do not append to the text
                ' being parsed.
                ReadData = False
                indexCR = InStr(RxDataString, vbCrLf)
                While indexCR > 0 And EndFlag = False
                    ReturnValue = Funktionen.LStr(RxDataString, indexCR + 1).TrimEnd()
                    RxDataString = Mid(RxDataString, indexCR + 2)
                    If Regel_Software.IsMatch(ReturnValue) Then
                        If lbSoftwareFT.Text = "Software" Then
                            lbSoftwareFT.Text = ReturnValue
                        End If
                        SoftFlag = True
                    End If
                    If Regel_Version.IsMatch(ReturnValue) Then
                        If lbVersionFT.Text = "Version" Then
                            lbVersionFT.Text = ReturnValue
                        End If
                    End If
                    If Regel_SWDatum.IsMatch(ReturnValue) Then
                        If lbSWDatumFT.Text = "SW-Datum" Then
                            lbSWDatumFT.Text = ReturnValue
                        End If
                    End If
                    indexSoftware = InStr(ReturnValue, "Software:")
                    If indexSoftware > 0 Then
                        If Not SoftFlag Then
                            SoftFlag = True
                            ' Searches the lowercased text, so " V" also marks the start of the
                            ' version. The eight characters from the space become the version, and
                            ' the text before it becomes the software name.
                            indexSpace = InStr(ReturnValue.ToLower, " v")
                            If indexSpace > 0 Then
                                lbVersionFT.Text = "Version : " & Mid(ReturnValue, indexSpace, 8).Trim
                                lbSoftwareFT.Text = "Software: " & Mid(ReturnValue, indexSoftware + 11, indexSpace - 13).Trim
                                ' The date is taken as everything after the last space in the
                                ' line.
                                indexSpace = InStrRev(ReturnValue, " ")
                                If indexSpace > 0 Then
                                    lbSWDatumFT.Text = "SW-Datum: " & Mid(ReturnValue, indexSpace + 1).Trim
                                End If
                            End If
                        End If
                    End If
                    indexCR = InStr(RxDataString, vbCrLf)
                End While
                InitFT = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub btReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadRegister.Click
        Try
            Lock_Keys()
            ClearCompare()
            ' The first click starts a read. The click that arrives during the loop, on the button
            ' that was re-enabled below, sets this back to False and ends the loop early.
            ReadAbort = Not ReadAbort
            If ReadAbort Then
                btReadRegister.Text = "Abort" & vbCrLf & "Read"
                ' Only this button is re-enabled after Lock_Keys, so it acts as the abort button
                ' while the loop runs.
                btReadRegister.Enabled = True
                lbSoftwareFT.Text = "Software"
                lbVersionFT.Text = "Version"
                lbSWDatumFT.Text = "SW-Datum"
            Else
                btReadRegister.Text = "Load FT" & vbCrLf & "to Buffer"
                Release_Keys()
                ReadAbort = False
                Exit Sub
            End If
            Dim indexCR As Integer
            Dim ReturnValue As String = ""
            Dim LockFT As Boolean = False
            RxDataString = ""
            ReadData = True
            ' CInt on the combo box text throws on text that is not a number. The catch then
            ' restores the button and releases the keys.
            Dim RegisterStart As Integer = CInt(cbReadStart.Text)
            Dim RegisterEnd As Integer = CInt(cbReadEnd.Text)
            ' One "R" command is sent per register in the range, for example "R007" for register
            ' 7. If the start is greater than the end, no command is sent and the parse finds an
            ' empty reply.
            For ActFT As Integer = RegisterStart To RegisterEnd
                LockFT = False
                If MyLockReg1 <> "" Then
                    If CInt(MyLockReg1) = ActFT Then
                        LockFT = True
                    End If
                End If
                If MyLockReg2 <> "" Then
                    If CInt(MyLockReg2) = ActFT Then
                        LockFT = True
                    End If
                End If
                If Not LockFT Then
                    TxComm = "R" & Format(ActFT, "000")
                    SerialPort1.Write(TxComm & Definitionen.EolTxChar)
                    SleepTimer(Definitionen.Delay_ReadRegister, False)
                End If
                ' Stops at once when the form is closing, without touching controls that are being
                ' disposed.
                If EndFlag Then
                    Exit Sub
                End If
                ' Aborting leaves the FT grid unchanged, because parsing happens only after the
                ' whole range has been requested.
                If Not ReadAbort Then
                    Release_Keys()
                    Exit Sub
                End If
            Next
            RxDataString &= vbCrLf
            ReadData = False
            DataGridViewFTBuffer.SuspendLayout()
            ' The grid is made large enough for up to 1000 register lines and then cut down to the
            ' number of lines actually parsed.
            DataGridViewFTBuffer.RowCount = 1000
            RowFT = 0
            indexCR = InStr(RxDataString, vbCrLf)
            While indexCR > 0 And EndFlag = False
                ReturnValue = LStr(RxDataString, indexCR + 1)
                RxDataString = Mid(RxDataString, indexCR + 2)
                ' For a reply line such as "Register 012: 12345678", characters 10 to 12 are the
                ' register number and the value starts at character 15. The 8-character rule is
                ' checked before the 5-character one.
                If Regel_Register_8.IsMatch(ReturnValue) Then
                    DataGridViewFTBuffer.Rows.Item(RowFT).Cells(0).Value = Mid(ReturnValue, 10, 3)
                    DataGridViewFTBuffer.Rows.Item(RowFT).Cells(1).Value = Mid(ReturnValue, 15, 8)
                    DataGridViewFTBuffer.Rows.Item(RowFT).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                    RowFT += 1
                Else
                    If Regel_Register_5.IsMatch(ReturnValue) Then
                        DataGridViewFTBuffer.Rows.Item(RowFT).Cells(0).Value = Mid(ReturnValue, 10, 3)
                        DataGridViewFTBuffer.Rows.Item(RowFT).Cells(1).Value = Mid(ReturnValue, 15, 5)
                        DataGridViewFTBuffer.Rows.Item(RowFT).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                        RowFT += 1
                    End If
                End If
                indexCR = InStr(RxDataString, vbCrLf)
            End While
            DataGridViewFTBuffer.RowCount = RowFT
            DataGridViewFTBuffer.ResumeLayout()
            btReadRegister.Text = "Load FT" & vbCrLf & "to Buffer"
            Release_Keys()
            ReadAbort = False
        Catch ex As System.Exception
            btReadRegister.Text = "Load FT" & vbCrLf & "to Buffer"
            Release_Keys()
            ReadAbort = False
        End Try
    End Sub

    Private Sub btReadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadFile.Click
        Try
            Lock_Keys()
            OpenFileDialog1.FileName = RegisterFileName
            OpenFileDialog1.Filter = "FT Register Data Files (*.txt)|*.txt"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ClearCompare()
                Dim FilePath As String = OpenFileDialog1.FileName
                ReadFileStreamToArray(FilePath)
                ' The folder part of the chosen path, without the trailing separator, becomes
                ' WorkFilePath. For "/data/r.txt", the separator is at position 6, so "/data" is
                ' kept.
                Dim indexSeparator As Integer = InStrRev(FilePath, IO.Path.DirectorySeparatorChar)
                If indexSeparator > 0 Then
                    WorkFilePath = LStr(FilePath, indexSeparator - 1)
                End If
            End If
            Release_Keys()
        Catch ex As System.Exception
            Release_Keys()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the data grid from a file in the format btSaveFile_Click writes. Lines starting with
    ''' "Register" become rows, and other lines can set the three data labels if they match the
    ''' Regel_ rules. The value length is the line length minus 14, so "Register 012: 12345678",
    ''' with 22 characters, gives an 8-character value. On a read error, FileReadError is set and
    ''' the reader is closed. The grid is then left with the rows filled so far, and RowData counts
    ''' them.
    ''' </summary>
    Private Sub ReadFileStreamToArray(ByVal FileName As String)
        Dim FileStreamReader As IO.StreamReader = Nothing
        Try
            FileStreamReader = New IO.StreamReader(FileName, System.Text.Encoding.Default, False)
            Dim ReadText As String
            Dim ValueLength As Integer = 8
            lbSoftwareData.Text = "Software"
            lbVersionData.Text = "Version"
            lbSWDatumData.Text = "SW-Datum"
            DataGridViewDataBuffer.SuspendLayout()
            DataGridViewDataBuffer.RowCount = 1000
            RowData = 0
            ' The first line is read before the loop. If the file is empty, ReadText is Nothing,
            ' LStr receives Nothing, and any resulting exception goes to the catch.
            ReadText = FileStreamReader.ReadLine
            Do
                If LStr(ReadText, 8) = "Register" Then
                    ValueLength = Len(ReadText) - 14
                    DataGridViewDataBuffer.Rows.Item(RowData).Cells(0).Value = Mid(ReadText, 10, 3)
                    DataGridViewDataBuffer.Rows.Item(RowData).Cells(1).Value = Mid(ReadText, 15, ValueLength)
                    DataGridViewDataBuffer.Rows.Item(RowData).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                    RowData += 1
                Else
                    If Regel_Software.IsMatch(ReadText) Then
                        lbSoftwareData.Text = ReadText
                    End If
                    If Regel_Version.IsMatch(ReadText) Then
                        lbVersionData.Text = ReadText
                    End If
                    If Regel_SWDatum.IsMatch(ReadText) Then
                        lbSWDatumData.Text = ReadText
                    End If
                End If
                ReadText = FileStreamReader.ReadLine
            Loop Until ReadText Is Nothing Or EndFlag
            FileStreamReader.Close()
            DataGridViewDataBuffer.RowCount = RowData
            DataGridViewDataBuffer.ResumeLayout()
        Catch ex As Exception
            Console.WriteLine("Das File konnte nicht gelesen werden:")
            Console.WriteLine(ex.Message)
            FileReadError = True
            If FileStreamReader IsNot Nothing Then FileStreamReader.Close()
        End Try
    End Sub

    Private Sub btCopyData_FT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyData_FT.Click
        Try
            Lock_Keys()
            DataGridViewFTBuffer.SuspendLayout()
            ' The FT grid takes the data grid's row count and its filled-row count, so compare and
            ' write see the copied rows at once.
            DataGridViewFTBuffer.RowCount = DataGridViewDataBuffer.RowCount
            RowFT = RowData
            For index As Integer = 0 To RowData - 1
                DataGridViewFTBuffer.Rows.Item(index).Cells(0).Value = DataGridViewDataBuffer.Rows.Item(index).Cells(0).Value
                DataGridViewFTBuffer.Rows.Item(index).Cells(1).Value = DataGridViewDataBuffer.Rows.Item(index).Cells(1).Value
                DataGridViewFTBuffer.Rows.Item(index).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                ' Returning here leaves the layout suspended and the keys locked. This only
                ' happens while the form is closing.
                If EndFlag Then
                    Exit Sub
                End If
            Next
            DataGridViewFTBuffer.ResumeLayout()
            ' Header labels are copied along with the rows, so both sides describe the same
            ' software.
            lbSoftwareFT.Text = lbSoftwareData.Text
            lbVersionFT.Text = lbVersionData.Text
            lbSWDatumFT.Text = lbSWDatumData.Text
            Release_Keys()
        Catch ex As System.Exception
            Release_Keys()
        End Try
    End Sub

    Private Sub btCopyFT_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyFT_Data.Click
        Try
            Lock_Keys()
            DataGridViewDataBuffer.SuspendLayout()
            ' Mirror of btCopyData_FT_Click in the other direction, from the FT buffer to the data
            ' buffer.
            DataGridViewDataBuffer.RowCount = DataGridViewFTBuffer.RowCount
            RowData = RowFT
            For index As Integer = 0 To RowFT - 1
                DataGridViewDataBuffer.Rows.Item(index).Cells(0).Value = DataGridViewFTBuffer.Rows.Item(index).Cells(0).Value
                DataGridViewDataBuffer.Rows.Item(index).Cells(1).Value = DataGridViewFTBuffer.Rows.Item(index).Cells(1).Value
                DataGridViewDataBuffer.Rows.Item(index).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                If EndFlag Then
                    Exit Sub
                End If
            Next
            DataGridViewDataBuffer.ResumeLayout()
            lbSoftwareData.Text = lbSoftwareFT.Text
            lbVersionData.Text = lbVersionFT.Text
            lbSWDatumData.Text = lbSWDatumFT.Text
            Release_Keys()
        Catch ex As System.Exception
            Release_Keys()
        End Try
    End Sub

#End Region

#Region "Compare"

    ''' <summary>
    ''' Sorts both grids by register column and walks them together like a merge, colouring the
    ''' value cells. For example, FT registers 1, 2, 4 against data registers 1, 3, 4: registers 1
    ''' and 4 are compared by value text, and 2 and 3 are each marked Salmon on their own side.
    ''' LightSalmon marks the same register with different values. After the loop, any rows left on
    ''' one side are marked as missing from the other. Column headers end LightCoral if anything
    ''' differed and LightGreen otherwise.
    ''' </summary>
    Private Sub btCompareBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCompareBuffer.Click
        Try
            Lock_Keys()
            ClearCompare()
            Dim intFT As Integer = 0
            Dim intData As Integer = 0
            Dim ValueFT As Integer
            Dim ValueData As Integer
            Dim DifferFlag As Boolean = False
            DataGridViewFTBuffer.SuspendLayout()
            DataGridViewDataBuffer.SuspendLayout()
            DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
            DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' Column 0 holds three-digit text, so text order matches numeric order for 000 to 999.
            ' This order is what the merge walk depends on.
            DataGridViewFTBuffer.Sort(DataGridViewFTBuffer.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)
            DataGridViewDataBuffer.Sort(DataGridViewDataBuffer.Columns.Item(0), System.ComponentModel.ListSortDirection.Ascending)
            ' Only the first RowFT and RowData rows take part. Any rows beyond these counts are
            ' ignored.
            While intFT < RowFT And intData < RowData And EndFlag = False
                ValueFT = CInt(DataGridViewFTBuffer.Rows.Item(intFT).Cells(0).Value)
                ValueData = CInt(DataGridViewDataBuffer.Rows.Item(intData).Cells(0).Value)
                If ValueFT = ValueData Then
                    ' Values are compared as exact text, so "00012" and "12" count as different.
                    If DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Value.ToString = DataGridViewDataBuffer.Rows.Item(intData).Cells(1).Value.ToString Then
                        DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
                    Else
                        DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Style.BackColor = Color.LightSalmon
                        DataGridViewDataBuffer.Rows.Item(intData).Cells(1).Style.BackColor = Color.LightSalmon
                        DifferFlag = True
                    End If
                    intFT = intFT + 1
                    intData = intData + 1
                Else
                    ' The smaller register number exists only in its own grid. Only that side
                    ' advances, so the other side's register is checked against the next row.
                    If ValueFT < ValueData Then
                        DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Style.BackColor = Color.Salmon
                        intFT = intFT + 1
                        DifferFlag = True
                    Else
                        DataGridViewDataBuffer.Rows.Item(intData).Cells(1).Style.BackColor = Color.Salmon
                        intData = intData + 1
                        DifferFlag = True
                    End If
                End If
            End While
            While intFT < RowFT And EndFlag = False
                DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Style.BackColor = Color.Salmon
                intFT = intFT + 1
                DifferFlag = True
            End While
            While intData < RowData And EndFlag = False
                DataGridViewDataBuffer.Rows.Item(intData).Cells(1).Style.BackColor = Color.Salmon
                intData = intData + 1
                DifferFlag = True
            End While
            If DifferFlag Then
                DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCoral
                DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCoral
            Else
                DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
                DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.LightGreen
            End If
            DataGridViewFTBuffer.ResumeLayout()
            DataGridViewDataBuffer.ResumeLayout()
            Release_Keys()
        Catch ex As System.Exception
            Release_Keys()
        End Try
    End Sub

    Private Sub btClearCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClearCompare.Click
        Try
            Lock_Keys()
            ClearCompare()
            Release_Keys()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets every filled value cell to the plain background and both headers to the control
    ''' colour. Reading, loading and comparing all call it first, so no old markings remain.
    ''' </summary>
    Private Sub ClearCompare()
        Try
            DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
            DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.Control)
            DataGridViewFTBuffer.SuspendLayout()
            For index As Integer = 0 To RowFT - 1
                DataGridViewFTBuffer.Rows.Item(index).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
            Next
            DataGridViewFTBuffer.ResumeLayout()
            DataGridViewDataBuffer.SuspendLayout()
            For index As Integer = 0 To RowData - 1
                DataGridViewDataBuffer.Rows.Item(index).Cells(1).Style.BackColor = Color.FromKnownColor(KnownColor.HighlightText)
            Next
            DataGridViewDataBuffer.ResumeLayout()
            ' Mono repaints no grid when a cell's or header's colour changes, so both are redrawn here.
            DataGridViewFTBuffer.Invalidate()
            DataGridViewDataBuffer.Invalidate()
        Catch ex As System.Exception
        End Try
    End Sub

#End Region

#Region "Save"

    Private Sub btSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveFile.Click
        Dim FileStreamWriter As IO.StreamWriter = Nothing
        Try
            Lock_Keys()
            ' The first and last rows of the data grid give the range used in the suggested file
            ' name, for example AppTitle_R000_R999.txt.
            Dim Start As String = Format(CInt(DataGridViewDataBuffer.Rows.Item(0).Cells(0).Value), "000")
            Dim Ende As String = Format(CInt(DataGridViewDataBuffer.Rows.Item(RowData - 1).Cells(0).Value), "000")
            ' The name is placed in WorkFilePath if that folder still exists, and otherwise in the
            ' program folder.
            If My.Computer.FileSystem.DirectoryExists(WorkFilePath) Then
                RegisterFileName = My.Computer.FileSystem.CombinePath(WorkFilePath, AppTitle & "_R" & Start & "_R" & Ende & ".txt")
            Else
                RegisterFileName = My.Computer.FileSystem.CombinePath(AppPath, AppTitle & "_R" & Start & "_R" & Ende & ".txt")
            End If
            SaveFileDialog1.FileName = RegisterFileName
            SaveFileDialog1.Filter = "FT Register Data Files (*.txt)|*.txt"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim FilePath As String = SaveFileDialog1.FileName
                FileStreamWriter = New IO.StreamWriter(FilePath, False, System.Text.Encoding.Default)
                ' Trailing CR and LF are cut from the labels, so each header stays on one line and
                ' does not add empty lines to the file.
                FileStreamWriter.WriteLine(lbSoftwareData.Text.TrimEnd(Chr(13), Chr(10)))
                FileStreamWriter.WriteLine(lbVersionData.Text.TrimEnd(Chr(13), Chr(10)))
                FileStreamWriter.WriteLine(lbSWDatumData.Text.TrimEnd(Chr(13), Chr(10)))
                For index As Integer = 0 To RowData - 1
                    ' Writes "Register NNN: value" with a three-digit number.
                    ' ReadFileStreamToArray reads this layout back by character position.
                    FileStreamWriter.WriteLine("Register " & Format(CInt(DataGridViewDataBuffer.Rows.Item(index).Cells(0).Value), "000") & ": " & DataGridViewDataBuffer.Rows.Item(index).Cells(1).Value.ToString)
                Next
                FileStreamWriter.Close()
                Dim indexSeparator As Integer = InStrRev(FilePath, IO.Path.DirectorySeparatorChar)
                If indexSeparator > 0 Then
                    WorkFilePath = LStr(FilePath, indexSeparator - 1)
                End If
            End If
            Release_Keys()
        Catch ex As System.Exception
            If FileStreamWriter IsNot Nothing Then FileStreamWriter.Close()
            Release_Keys()
        End Try
    End Sub

#End Region

#Region "Write"

    ''' <summary>
    ''' Works like the read handler: the first click starts, and a click during the loop aborts.
    ''' Here, each filled FT row whose register falls inside the write range and is not locked is
    ''' sent as "P" with three digits, a space and the value. For example, register 12 with value
    ''' 345 gives "P012 345". Rows are sent in grid order, not in register order.
    ''' </summary>
    Private Sub btWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWriteRegister.Click
        Try
            Lock_Keys()
            WriteAbort = Not WriteAbort
            If WriteAbort Then
                btWriteRegister.Text = "Abort" & vbCrLf & "Write"
                btWriteRegister.Enabled = True
            Else
                btWriteRegister.Text = "Write Buffer" & vbCrLf & "to FT"
                Release_Keys()
                WriteAbort = False
                Exit Sub
            End If
            Dim intFT As Integer
            Dim ValueFT As Integer
            Dim RegisterStart As Integer = CInt(cbWriteStart.Text)
            Dim RegisterEnd As Integer = CInt(cbWriteEnd.Text)
            Dim LockFT As Boolean = False
            For intFT = 0 To RowFT - 1
                LockFT = False
                ValueFT = CInt(DataGridViewFTBuffer.Rows.Item(intFT).Cells(0).Value)
                ' The range filters the rows already in the buffer. Registers in the range that
                ' have no row are not written.
                If RegisterStart <= ValueFT And ValueFT <= RegisterEnd Then
                    If MyLockReg1 <> "" Then
                        If CInt(MyLockReg1) = ValueFT Then
                            LockFT = True
                        End If
                    End If
                    If MyLockReg2 <> "" Then
                        If CInt(MyLockReg2) = ValueFT Then
                            LockFT = True
                        End If
                    End If
                    If Not LockFT Then
                        TxComm = "P" & Format(ValueFT, "000") & " " & DataGridViewFTBuffer.Rows.Item(intFT).Cells(1).Value.ToString
                        SerialPort1.Write(TxComm & Definitionen.EolTxChar)
                        SleepTimer(Definitionen.Delay_WriteRegister, False)
                    End If
                End If
                If EndFlag Then
                    Exit Sub
                End If
                If Not WriteAbort Then
                    Release_Keys()
                    Exit Sub
                End If
            Next
            btWriteRegister.Text = "Write Buffer" & vbCrLf & "to FT"
            Release_Keys()
            WriteAbort = False
        Catch ex As System.Exception
            btWriteRegister.Text = "Write Buffer" & vbCrLf & "to FT"
            Release_Keys()
            WriteAbort = False
        End Try
    End Sub

#End Region

#Region "Keys"

    Private Sub Lock_Keys()
        Try
            btTxData.Enabled = False
            btMonitor.Enabled = False
            btCopyFT_Data.Enabled = False
            btCopyData_FT.Enabled = False
            btCompareBuffer.Enabled = False
            btClearCompare.Enabled = False
            btReadRegister.Enabled = False
            btWriteRegister.Enabled = False
            btReadFile.Enabled = False
            btSaveFile.Enabled = False
            cbReadStart.Enabled = False
            cbReadEnd.Enabled = False
            cbWriteStart.Enabled = False
            cbWriteEnd.Enabled = False
            ' The settings form is only disabled once it has been created, which InitSettings
            ' shows.
            If InitSettings Then
                Settings.Enabled = False
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub Release_Keys()
        Try
            btTxData.Enabled = True
            btMonitor.Enabled = True
            btCopyFT_Data.Enabled = True
            btCopyData_FT.Enabled = True
            btCompareBuffer.Enabled = True
            btClearCompare.Enabled = True
            btReadRegister.Enabled = True
            btWriteRegister.Enabled = True
            btReadFile.Enabled = True
            btSaveFile.Enabled = True
            cbReadStart.Enabled = True
            cbReadEnd.Enabled = True
            cbWriteStart.Enabled = True
            cbWriteEnd.Enabled = True
            If InitSettings Then
                Settings.Enabled = True
            End If
        Catch ex As System.Exception
        End Try
    End Sub

#End Region

#Region "Settings"

    Private Sub pbJaldator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbJaldator.Click
        Try
            ' On the first click the settings form is shown. Later clicks reload its fields from
            ' the stored settings before it becomes visible again.
            If Not InitSettings Then
                Settings.Show()
                Settings.Visible = True
            Else
                Settings.Init_Settings_Data()
                Settings.Visible = True
            End If
        Catch ex As System.Exception
        End Try
        Settings.Focus()
    End Sub

    Private Sub cbReadEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbReadEnd.KeyPress
        ' Handled set to True drops the key, so the range boxes accept only what
        ' CheckValidDigitChar lets through.
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub

    Private Sub cbReadEnd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReadEnd.SelectedIndexChanged
        ' Copies the chosen item into the text, which the read and write handlers parse with CInt.
        cbReadEnd.Text = CStr(cbReadEnd.Items(cbReadEnd.SelectedIndex))
    End Sub

    Private Sub cbReadStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbReadStart.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub

    Private Sub cbReadStart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReadStart.SelectedIndexChanged
        cbReadStart.Text = CStr(cbReadStart.Items(cbReadStart.SelectedIndex))
    End Sub

    Private Sub cbWriteEnd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbWriteEnd.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub

    Private Sub cbWriteEnd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbWriteEnd.SelectedIndexChanged
        cbWriteEnd.Text = CStr(cbWriteEnd.Items(cbWriteEnd.SelectedIndex))
    End Sub

    Private Sub cbWriteStart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbWriteStart.KeyPress
        e.Handled = CheckValidDigitChar(e.KeyChar)
    End Sub

    Private Sub cbWriteStart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbWriteStart.SelectedIndexChanged
        cbWriteStart.Text = CStr(cbWriteStart.Items(cbWriteStart.SelectedIndex))
    End Sub

#End Region

    Private Sub btHandbuch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btHandbuch.Click
        Try
            ' Opens the manual, found in the program folder, with one viewer executable. If that
            ' call returns a nonzero value, the second executable name is tried. Neither call
            ' waits for the viewer to exit.
            If ShellWait("acrord32.exe", vbTab & Chr(34) & AppPath & "\FTPRG Benutzer Handbuch v1.05.pdf" & Chr(34), ProcessWindowStyle.Normal, Funktionen.EndProcess.DontWait) <> 0 Then
                ShellWait("acrobat.exe", vbTab & Chr(34) & AppPath & "\FTPRG Benutzer Handbuch v1.05.pdf" & Chr(34), ProcessWindowStyle.Normal, Funktionen.EndProcess.DontWait)
            End If
        Catch ex As System.Exception
        End Try
    End Sub
End Class
