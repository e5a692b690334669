<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.cbComPort = New System.Windows.Forms.ComboBox
        Me.cbComParity = New System.Windows.Forms.ComboBox
        Me.cbComFlow = New System.Windows.Forms.ComboBox
        Me.cbComSpeed = New System.Windows.Forms.ComboBox
        Me.cbComStop = New System.Windows.Forms.ComboBox
        Me.cbComBits = New System.Windows.Forms.ComboBox
        Me.lbComPort = New System.Windows.Forms.Label
        Me.lbComStop = New System.Windows.Forms.Label
        Me.lbComParity = New System.Windows.Forms.Label
        Me.lbComFlow = New System.Windows.Forms.Label
        Me.lbComSpeed = New System.Windows.Forms.Label
        Me.lbComData = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageLoadPreset = New System.Windows.Forms.TabPage
        Me.btLoadPreset = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbLoadPreset = New System.Windows.Forms.ComboBox
        Me.TabPageSavePreset = New System.Windows.Forms.TabPage
        Me.btSavePreset = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbSavePreset = New System.Windows.Forms.ComboBox
        Me.TabPageDeletePreset = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbDeletePreset = New System.Windows.Forms.ComboBox
        Me.btDeletePreset = New System.Windows.Forms.Button
        Me.TabPageComPort = New System.Windows.Forms.TabPage
        Me.TabPageDefaultInitValue = New System.Windows.Forms.TabPage
        Me.tbDelayMonitor = New System.Windows.Forms.TextBox
        Me.tbDelayWrite = New System.Windows.Forms.TextBox
        Me.tbDelayRead = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbWriteEnd = New System.Windows.Forms.ComboBox
        Me.cbWriteStart = New System.Windows.Forms.ComboBox
        Me.cbReadStart = New System.Windows.Forms.ComboBox
        Me.cbReadEnd = New System.Windows.Forms.ComboBox
        Me.TabPageSpecialSettings = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbEOL = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btSaveSettings = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbLockReg1 = New System.Windows.Forms.ComboBox
        Me.cbLockReg2 = New System.Windows.Forms.ComboBox
        Me.TabControl1.SuspendLayout()
        Me.TabPageLoadPreset.SuspendLayout()
        Me.TabPageSavePreset.SuspendLayout()
        Me.TabPageDeletePreset.SuspendLayout()
        Me.TabPageComPort.SuspendLayout()
        Me.TabPageDefaultInitValue.SuspendLayout()
        Me.TabPageSpecialSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbComPort
        '
        Me.cbComPort.BackColor = System.Drawing.SystemColors.Window
        Me.cbComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbComPort.Location = New System.Drawing.Point(88, 15)
        Me.cbComPort.Name = "cbComPort"
        Me.cbComPort.Size = New System.Drawing.Size(81, 21)
        Me.cbComPort.TabIndex = 19
        Me.cbComPort.Text = "COM1"
        '
        'cbComParity
        '
        Me.cbComParity.BackColor = System.Drawing.SystemColors.Window
        Me.cbComParity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComParity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComParity.Location = New System.Drawing.Point(88, 143)
        Me.cbComParity.Name = "cbComParity"
        Me.cbComParity.Size = New System.Drawing.Size(81, 21)
        Me.cbComParity.TabIndex = 18
        Me.cbComParity.Text = "None"
        '
        'cbComFlow
        '
        Me.cbComFlow.BackColor = System.Drawing.SystemColors.Window
        Me.cbComFlow.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComFlow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComFlow.Location = New System.Drawing.Point(88, 175)
        Me.cbComFlow.Name = "cbComFlow"
        Me.cbComFlow.Size = New System.Drawing.Size(81, 21)
        Me.cbComFlow.TabIndex = 17
        Me.cbComFlow.Text = "None"
        '
        'cbComSpeed
        '
        Me.cbComSpeed.BackColor = System.Drawing.SystemColors.Window
        Me.cbComSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComSpeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComSpeed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbComSpeed.Location = New System.Drawing.Point(88, 47)
        Me.cbComSpeed.Name = "cbComSpeed"
        Me.cbComSpeed.Size = New System.Drawing.Size(81, 21)
        Me.cbComSpeed.TabIndex = 16
        Me.cbComSpeed.Text = "9600"
        '
        'cbComStop
        '
        Me.cbComStop.BackColor = System.Drawing.SystemColors.Window
        Me.cbComStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComStop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComStop.Location = New System.Drawing.Point(88, 111)
        Me.cbComStop.Name = "cbComStop"
        Me.cbComStop.Size = New System.Drawing.Size(81, 21)
        Me.cbComStop.TabIndex = 15
        Me.cbComStop.Text = "1"
        '
        'cbComBits
        '
        Me.cbComBits.BackColor = System.Drawing.SystemColors.Window
        Me.cbComBits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbComBits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbComBits.Location = New System.Drawing.Point(88, 79)
        Me.cbComBits.Name = "cbComBits"
        Me.cbComBits.Size = New System.Drawing.Size(81, 21)
        Me.cbComBits.TabIndex = 14
        Me.cbComBits.Text = "8"
        '
        'lbComPort
        '
        Me.lbComPort.AutoSize = True
        Me.lbComPort.BackColor = System.Drawing.SystemColors.Control
        Me.lbComPort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComPort.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComPort.Location = New System.Drawing.Point(15, 18)
        Me.lbComPort.Name = "lbComPort"
        Me.lbComPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComPort.Size = New System.Drawing.Size(53, 13)
        Me.lbComPort.TabIndex = 25
        Me.lbComPort.Text = "COM Port"
        '
        'lbComStop
        '
        Me.lbComStop.AutoSize = True
        Me.lbComStop.BackColor = System.Drawing.SystemColors.Control
        Me.lbComStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComStop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComStop.Location = New System.Drawing.Point(15, 114)
        Me.lbComStop.Name = "lbComStop"
        Me.lbComStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComStop.Size = New System.Drawing.Size(49, 13)
        Me.lbComStop.TabIndex = 24
        Me.lbComStop.Text = "Stop Bits"
        '
        'lbComParity
        '
        Me.lbComParity.AutoSize = True
        Me.lbComParity.BackColor = System.Drawing.SystemColors.Control
        Me.lbComParity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComParity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComParity.Location = New System.Drawing.Point(15, 146)
        Me.lbComParity.Name = "lbComParity"
        Me.lbComParity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComParity.Size = New System.Drawing.Size(33, 13)
        Me.lbComParity.TabIndex = 23
        Me.lbComParity.Text = "Parity"
        '
        'lbComFlow
        '
        Me.lbComFlow.AutoSize = True
        Me.lbComFlow.BackColor = System.Drawing.SystemColors.Control
        Me.lbComFlow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComFlow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComFlow.Location = New System.Drawing.Point(15, 178)
        Me.lbComFlow.Name = "lbComFlow"
        Me.lbComFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComFlow.Size = New System.Drawing.Size(65, 13)
        Me.lbComFlow.TabIndex = 22
        Me.lbComFlow.Text = "Flow Control"
        '
        'lbComSpeed
        '
        Me.lbComSpeed.AutoSize = True
        Me.lbComSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.lbComSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComSpeed.Location = New System.Drawing.Point(15, 50)
        Me.lbComSpeed.Name = "lbComSpeed"
        Me.lbComSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComSpeed.Size = New System.Drawing.Size(38, 13)
        Me.lbComSpeed.TabIndex = 21
        Me.lbComSpeed.Text = "Speed"
        '
        'lbComData
        '
        Me.lbComData.AutoSize = True
        Me.lbComData.BackColor = System.Drawing.SystemColors.Control
        Me.lbComData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbComData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbComData.Location = New System.Drawing.Point(15, 82)
        Me.lbComData.Name = "lbComData"
        Me.lbComData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbComData.Size = New System.Drawing.Size(50, 13)
        Me.lbComData.TabIndex = 20
        Me.lbComData.Text = "Data Bits"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageLoadPreset)
        Me.TabControl1.Controls.Add(Me.TabPageSavePreset)
        Me.TabControl1.Controls.Add(Me.TabPageDeletePreset)
        Me.TabControl1.Controls.Add(Me.TabPageComPort)
        Me.TabControl1.Controls.Add(Me.TabPageDefaultInitValue)
        Me.TabControl1.Controls.Add(Me.TabPageSpecialSettings)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(312, 269)
        Me.TabControl1.TabIndex = 26
        '
        'TabPageLoadPreset
        '
        Me.TabPageLoadPreset.Controls.Add(Me.btLoadPreset)
        Me.TabPageLoadPreset.Controls.Add(Me.Label12)
        Me.TabPageLoadPreset.Controls.Add(Me.cbLoadPreset)
        Me.TabPageLoadPreset.Location = New System.Drawing.Point(4, 40)
        Me.TabPageLoadPreset.Name = "TabPageLoadPreset"
        Me.TabPageLoadPreset.Size = New System.Drawing.Size(304, 225)
        Me.TabPageLoadPreset.TabIndex = 3
        Me.TabPageLoadPreset.Text = " Load Preset "
        Me.TabPageLoadPreset.UseVisualStyleBackColor = True
        '
        'btLoadPreset
        '
        Me.btLoadPreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btLoadPreset.Location = New System.Drawing.Point(175, 84)
        Me.btLoadPreset.Name = "btLoadPreset"
        Me.btLoadPreset.Size = New System.Drawing.Size(97, 34)
        Me.btLoadPreset.TabIndex = 36
        Me.btLoadPreset.Text = "Load Preset"
        Me.btLoadPreset.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(23, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Select Preset:"
        '
        'cbLoadPreset
        '
        Me.cbLoadPreset.Location = New System.Drawing.Point(26, 34)
        Me.cbLoadPreset.Name = "cbLoadPreset"
        Me.cbLoadPreset.Size = New System.Drawing.Size(246, 21)
        Me.cbLoadPreset.TabIndex = 34
        '
        'TabPageSavePreset
        '
        Me.TabPageSavePreset.Controls.Add(Me.btSavePreset)
        Me.TabPageSavePreset.Controls.Add(Me.Label11)
        Me.TabPageSavePreset.Controls.Add(Me.cbSavePreset)
        Me.TabPageSavePreset.Location = New System.Drawing.Point(4, 40)
        Me.TabPageSavePreset.Name = "TabPageSavePreset"
        Me.TabPageSavePreset.Size = New System.Drawing.Size(304, 225)
        Me.TabPageSavePreset.TabIndex = 4
        Me.TabPageSavePreset.Text = " Save Preset "
        Me.TabPageSavePreset.UseVisualStyleBackColor = True
        '
        'btSavePreset
        '
        Me.btSavePreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSavePreset.Location = New System.Drawing.Point(175, 84)
        Me.btSavePreset.Name = "btSavePreset"
        Me.btSavePreset.Size = New System.Drawing.Size(97, 34)
        Me.btSavePreset.TabIndex = 37
        Me.btSavePreset.Text = "Save Preset"
        Me.btSavePreset.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(23, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Select or Enter new Preset:"
        '
        'cbSavePreset
        '
        Me.cbSavePreset.FormattingEnabled = True
        Me.cbSavePreset.Location = New System.Drawing.Point(26, 34)
        Me.cbSavePreset.MaxLength = 50
        Me.cbSavePreset.Name = "cbSavePreset"
        Me.cbSavePreset.Size = New System.Drawing.Size(246, 21)
        Me.cbSavePreset.TabIndex = 28
        '
        'TabPageDeletePreset
        '
        Me.TabPageDeletePreset.Controls.Add(Me.Label13)
        Me.TabPageDeletePreset.Controls.Add(Me.cbDeletePreset)
        Me.TabPageDeletePreset.Controls.Add(Me.btDeletePreset)
        Me.TabPageDeletePreset.Location = New System.Drawing.Point(4, 40)
        Me.TabPageDeletePreset.Name = "TabPageDeletePreset"
        Me.TabPageDeletePreset.Size = New System.Drawing.Size(304, 225)
        Me.TabPageDeletePreset.TabIndex = 5
        Me.TabPageDeletePreset.Text = " Delete Preset "
        Me.TabPageDeletePreset.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(23, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Select Preset:"
        '
        'cbDeletePreset
        '
        Me.cbDeletePreset.FormattingEnabled = True
        Me.cbDeletePreset.Location = New System.Drawing.Point(26, 34)
        Me.cbDeletePreset.Name = "cbDeletePreset"
        Me.cbDeletePreset.Size = New System.Drawing.Size(246, 21)
        Me.cbDeletePreset.TabIndex = 38
        '
        'btDeletePreset
        '
        Me.btDeletePreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btDeletePreset.Location = New System.Drawing.Point(175, 84)
        Me.btDeletePreset.Name = "btDeletePreset"
        Me.btDeletePreset.Size = New System.Drawing.Size(97, 34)
        Me.btDeletePreset.TabIndex = 39
        Me.btDeletePreset.Text = "Delete Preset"
        Me.btDeletePreset.UseVisualStyleBackColor = False
        '
        'TabPageComPort
        '
        Me.TabPageComPort.Controls.Add(Me.cbComPort)
        Me.TabPageComPort.Controls.Add(Me.cbComParity)
        Me.TabPageComPort.Controls.Add(Me.cbComFlow)
        Me.TabPageComPort.Controls.Add(Me.cbComSpeed)
        Me.TabPageComPort.Controls.Add(Me.cbComStop)
        Me.TabPageComPort.Controls.Add(Me.cbComBits)
        Me.TabPageComPort.Controls.Add(Me.lbComPort)
        Me.TabPageComPort.Controls.Add(Me.lbComData)
        Me.TabPageComPort.Controls.Add(Me.lbComSpeed)
        Me.TabPageComPort.Controls.Add(Me.lbComFlow)
        Me.TabPageComPort.Controls.Add(Me.lbComParity)
        Me.TabPageComPort.Controls.Add(Me.lbComStop)
        Me.TabPageComPort.Location = New System.Drawing.Point(4, 40)
        Me.TabPageComPort.Name = "TabPageComPort"
        Me.TabPageComPort.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageComPort.Size = New System.Drawing.Size(304, 225)
        Me.TabPageComPort.TabIndex = 0
        Me.TabPageComPort.Text = " COM Port Settings "
        Me.TabPageComPort.UseVisualStyleBackColor = True
        '
        'TabPageDefaultInitValue
        '
        Me.TabPageDefaultInitValue.Controls.Add(Me.tbDelayMonitor)
        Me.TabPageDefaultInitValue.Controls.Add(Me.tbDelayWrite)
        Me.TabPageDefaultInitValue.Controls.Add(Me.tbDelayRead)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label7)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label6)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label5)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label2)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label4)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label1)
        Me.TabPageDefaultInitValue.Controls.Add(Me.Label3)
        Me.TabPageDefaultInitValue.Controls.Add(Me.cbWriteEnd)
        Me.TabPageDefaultInitValue.Controls.Add(Me.cbWriteStart)
        Me.TabPageDefaultInitValue.Controls.Add(Me.cbReadStart)
        Me.TabPageDefaultInitValue.Controls.Add(Me.cbReadEnd)
        Me.TabPageDefaultInitValue.Location = New System.Drawing.Point(4, 40)
        Me.TabPageDefaultInitValue.Name = "TabPageDefaultInitValue"
        Me.TabPageDefaultInitValue.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDefaultInitValue.Size = New System.Drawing.Size(304, 225)
        Me.TabPageDefaultInitValue.TabIndex = 1
        Me.TabPageDefaultInitValue.Text = " Default Init Value  "
        Me.TabPageDefaultInitValue.UseVisualStyleBackColor = True
        '
        'tbDelayMonitor
        '
        Me.tbDelayMonitor.Location = New System.Drawing.Point(151, 182)
        Me.tbDelayMonitor.MaxLength = 4
        Me.tbDelayMonitor.Name = "tbDelayMonitor"
        Me.tbDelayMonitor.Size = New System.Drawing.Size(40, 20)
        Me.tbDelayMonitor.TabIndex = 37
        Me.tbDelayMonitor.Text = "1100"
        '
        'tbDelayWrite
        '
        Me.tbDelayWrite.Location = New System.Drawing.Point(151, 157)
        Me.tbDelayWrite.MaxLength = 4
        Me.tbDelayWrite.Name = "tbDelayWrite"
        Me.tbDelayWrite.Size = New System.Drawing.Size(40, 20)
        Me.tbDelayWrite.TabIndex = 36
        Me.tbDelayWrite.Text = "0050"
        '
        'tbDelayRead
        '
        Me.tbDelayRead.Location = New System.Drawing.Point(151, 132)
        Me.tbDelayRead.MaxLength = 4
        Me.tbDelayRead.Name = "tbDelayRead"
        Me.tbDelayRead.Size = New System.Drawing.Size(40, 20)
        Me.tbDelayRead.TabIndex = 35
        Me.tbDelayRead.Text = "0050"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(16, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Delay Init Monitor [ms]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(16, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(126, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Delay Write Register [ms]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(16, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Delay Read Register [ms]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(16, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Start Value Write"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "End Value Write"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Start Value Read"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "End Value Read"
        '
        'cbWriteEnd
        '
        Me.cbWriteEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWriteEnd.FormattingEnabled = True
        Me.cbWriteEnd.Location = New System.Drawing.Point(121, 99)
        Me.cbWriteEnd.MaxLength = 3
        Me.cbWriteEnd.Name = "cbWriteEnd"
        Me.cbWriteEnd.Size = New System.Drawing.Size(52, 21)
        Me.cbWriteEnd.TabIndex = 22
        '
        'cbWriteStart
        '
        Me.cbWriteStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWriteStart.FormattingEnabled = True
        Me.cbWriteStart.Location = New System.Drawing.Point(121, 72)
        Me.cbWriteStart.MaxLength = 3
        Me.cbWriteStart.Name = "cbWriteStart"
        Me.cbWriteStart.Size = New System.Drawing.Size(52, 21)
        Me.cbWriteStart.TabIndex = 21
        '
        'cbReadStart
        '
        Me.cbReadStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReadStart.FormattingEnabled = True
        Me.cbReadStart.Location = New System.Drawing.Point(121, 12)
        Me.cbReadStart.MaxLength = 3
        Me.cbReadStart.Name = "cbReadStart"
        Me.cbReadStart.Size = New System.Drawing.Size(52, 21)
        Me.cbReadStart.TabIndex = 19
        '
        'cbReadEnd
        '
        Me.cbReadEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReadEnd.FormattingEnabled = True
        Me.cbReadEnd.Location = New System.Drawing.Point(121, 39)
        Me.cbReadEnd.MaxLength = 3
        Me.cbReadEnd.Name = "cbReadEnd"
        Me.cbReadEnd.Size = New System.Drawing.Size(52, 21)
        Me.cbReadEnd.TabIndex = 20
        '
        'TabPageSpecialSettings
        '
        Me.TabPageSpecialSettings.Controls.Add(Me.Label14)
        Me.TabPageSpecialSettings.Controls.Add(Me.cbLockReg1)
        Me.TabPageSpecialSettings.Controls.Add(Me.cbLockReg2)
        Me.TabPageSpecialSettings.Controls.Add(Me.Label10)
        Me.TabPageSpecialSettings.Controls.Add(Me.Label9)
        Me.TabPageSpecialSettings.Controls.Add(Me.cbEOL)
        Me.TabPageSpecialSettings.Controls.Add(Me.Label8)
        Me.TabPageSpecialSettings.Location = New System.Drawing.Point(4, 40)
        Me.TabPageSpecialSettings.Name = "TabPageSpecialSettings"
        Me.TabPageSpecialSettings.Size = New System.Drawing.Size(304, 225)
        Me.TabPageSpecialSettings.TabIndex = 2
        Me.TabPageSpecialSettings.Text = " Special Settings "
        Me.TabPageSpecialSettings.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(34, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(170, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Select <CR> for other FT Products"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(34, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Select <CTRL-A> for FT636"
        '
        'cbEOL
        '
        Me.cbEOL.BackColor = System.Drawing.SystemColors.Window
        Me.cbEOL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEOL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbEOL.Location = New System.Drawing.Point(171, 23)
        Me.cbEOL.Name = "cbEOL"
        Me.cbEOL.Size = New System.Drawing.Size(81, 21)
        Me.cbEOL.TabIndex = 24
        Me.cbEOL.Text = "<CR>"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(34, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "EndOfLine Tx Character"
        '
        'btSaveSettings
        '
        Me.btSaveSettings.Location = New System.Drawing.Point(227, 295)
        Me.btSaveSettings.Name = "btSaveSettings"
        Me.btSaveSettings.Size = New System.Drawing.Size(97, 34)
        Me.btSaveSettings.TabIndex = 27
        Me.btSaveSettings.Text = "Save Settings"
        Me.btSaveSettings.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(34, 119)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Locked Registers:"
        '
        'cbLockReg1
        '
        Me.cbLockReg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLockReg1.FormattingEnabled = True
        Me.cbLockReg1.Location = New System.Drawing.Point(143, 116)
        Me.cbLockReg1.MaxLength = 3
        Me.cbLockReg1.Name = "cbLockReg1"
        Me.cbLockReg1.Size = New System.Drawing.Size(52, 21)
        Me.cbLockReg1.TabIndex = 30
        '
        'cbLockReg2
        '
        Me.cbLockReg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLockReg2.FormattingEnabled = True
        Me.cbLockReg2.Location = New System.Drawing.Point(211, 116)
        Me.cbLockReg2.MaxLength = 3
        Me.cbLockReg2.Name = "cbLockReg2"
        Me.cbLockReg2.Size = New System.Drawing.Size(52, 21)
        Me.cbLockReg2.TabIndex = 31
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 341)
        Me.Controls.Add(Me.btSaveSettings)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Settings - Jaldator Programming Tool"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageLoadPreset.ResumeLayout(False)
        Me.TabPageLoadPreset.PerformLayout()
        Me.TabPageSavePreset.ResumeLayout(False)
        Me.TabPageSavePreset.PerformLayout()
        Me.TabPageDeletePreset.ResumeLayout(False)
        Me.TabPageDeletePreset.PerformLayout()
        Me.TabPageComPort.ResumeLayout(False)
        Me.TabPageComPort.PerformLayout()
        Me.TabPageDefaultInitValue.ResumeLayout(False)
        Me.TabPageDefaultInitValue.PerformLayout()
        Me.TabPageSpecialSettings.ResumeLayout(False)
        Me.TabPageSpecialSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lbComPort As System.Windows.Forms.Label
    Public WithEvents lbComStop As System.Windows.Forms.Label
    Public WithEvents lbComParity As System.Windows.Forms.Label
    Public WithEvents lbComFlow As System.Windows.Forms.Label
    Public WithEvents lbComSpeed As System.Windows.Forms.Label
    Public WithEvents lbComData As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageComPort As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDefaultInitValue As System.Windows.Forms.TabPage
    Friend WithEvents btSaveSettings As System.Windows.Forms.Button
    Private WithEvents cbComPort As System.Windows.Forms.ComboBox
    Private WithEvents cbComParity As System.Windows.Forms.ComboBox
    Private WithEvents cbComFlow As System.Windows.Forms.ComboBox
    Private WithEvents cbComSpeed As System.Windows.Forms.ComboBox
    Private WithEvents cbComStop As System.Windows.Forms.ComboBox
    Private WithEvents cbComBits As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbWriteEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbWriteStart As System.Windows.Forms.ComboBox
    Friend WithEvents cbReadStart As System.Windows.Forms.ComboBox
    Friend WithEvents cbReadEnd As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbDelayMonitor As System.Windows.Forms.TextBox
    Friend WithEvents tbDelayWrite As System.Windows.Forms.TextBox
    Friend WithEvents tbDelayRead As System.Windows.Forms.TextBox
    Friend WithEvents TabPageSpecialSettings As System.Windows.Forms.TabPage
    Private WithEvents cbEOL As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbSavePreset As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPageLoadPreset As System.Windows.Forms.TabPage
    Friend WithEvents btLoadPreset As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbLoadPreset As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageSavePreset As System.Windows.Forms.TabPage
    Friend WithEvents btSavePreset As System.Windows.Forms.Button
    Friend WithEvents TabPageDeletePreset As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbDeletePreset As System.Windows.Forms.ComboBox
    Friend WithEvents btDeletePreset As System.Windows.Forms.Button
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbLockReg1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbLockReg2 As System.Windows.Forms.ComboBox
End Class
