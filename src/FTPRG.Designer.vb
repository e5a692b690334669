<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTPRG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTPRG))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.PollingTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tbRxData = New System.Windows.Forms.TextBox()
        Me.tbTxData = New System.Windows.Forms.TextBox()
        Me.btTxData = New System.Windows.Forms.Button()
        Me.btClr = New System.Windows.Forms.Button()
        Me.btMonitor = New System.Windows.Forms.Button()
        Me.btReadRegister = New System.Windows.Forms.Button()
        Me.lbSoftwareFT = New System.Windows.Forms.Label()
        Me.lbVersionFT = New System.Windows.Forms.Label()
        Me.lbSWDatumFT = New System.Windows.Forms.Label()
        Me.cbReadStart = New System.Windows.Forms.ComboBox()
        Me.cbReadEnd = New System.Windows.Forms.ComboBox()
        Me.btReadFile = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cbWriteEnd = New System.Windows.Forms.ComboBox()
        Me.cbWriteStart = New System.Windows.Forms.ComboBox()
        Me.btWriteRegister = New System.Windows.Forms.Button()
        Me.DataGridViewFTBuffer = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btSaveFile = New System.Windows.Forms.Button()
        Me.DataGridViewDataBuffer = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbSoftwareData = New System.Windows.Forms.Label()
        Me.lbSWDatumData = New System.Windows.Forms.Label()
        Me.lbVersionData = New System.Windows.Forms.Label()
        Me.btCopyFT_Data = New System.Windows.Forms.Button()
        Me.btCopyData_FT = New System.Windows.Forms.Button()
        Me.btCompareBuffer = New System.Windows.Forms.Button()
        Me.btClearCompare = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pbElridor = New System.Windows.Forms.PictureBox()
        Me.pbJaldator = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbCopy = New System.Windows.Forms.Label()
        Me.lbCompare = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btHandbuch = New System.Windows.Forms.Button()
        CType(Me.DataGridViewFTBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDataBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbElridor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbJaldator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PollingTimer
        '
        Me.PollingTimer.Interval = 10
        '
        'tbRxData
        '
        Me.tbRxData.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbRxData.Location = New System.Drawing.Point(12, 92)
        Me.tbRxData.Multiline = True
        Me.tbRxData.Name = "tbRxData"
        Me.tbRxData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbRxData.Size = New System.Drawing.Size(485, 554)
        Me.tbRxData.TabIndex = 0
        Me.tbRxData.WordWrap = False
        '
        'tbTxData
        '
        Me.tbTxData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbTxData.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.tbTxData.Location = New System.Drawing.Point(12, 671)
        Me.tbTxData.Name = "tbTxData"
        Me.tbTxData.Size = New System.Drawing.Size(351, 19)
        Me.tbTxData.TabIndex = 1
        '
        'btTxData
        '
        Me.btTxData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btTxData.BackColor = System.Drawing.SystemColors.Control
        Me.btTxData.Image = CType(resources.GetObject("btTxData.Image"), System.Drawing.Image)
        Me.btTxData.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btTxData.Location = New System.Drawing.Point(382, 662)
        Me.btTxData.Name = "btTxData"
        Me.btTxData.Size = New System.Drawing.Size(115, 35)
        Me.btTxData.TabIndex = 2
        Me.btTxData.Text = " Send Data to"
        Me.btTxData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btTxData.UseVisualStyleBackColor = False
        '
        'btClr
        '
        Me.btClr.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btClr.Location = New System.Drawing.Point(464, 96)
        Me.btClr.Name = "btClr"
        Me.btClr.Size = New System.Drawing.Size(16, 16)
        Me.btClr.TabIndex = 3
        Me.btClr.Text = "X"
        Me.btClr.UseVisualStyleBackColor = True
        '
        'btMonitor
        '
        Me.btMonitor.BackColor = System.Drawing.SystemColors.Control
        Me.btMonitor.BackgroundImage = CType(resources.GetObject("btMonitor.BackgroundImage"), System.Drawing.Image)
        Me.btMonitor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btMonitor.Location = New System.Drawing.Point(142, 21)
        Me.btMonitor.Name = "btMonitor"
        Me.btMonitor.Size = New System.Drawing.Size(60, 47)
        Me.btMonitor.TabIndex = 4
        Me.btMonitor.Text = "Monitor"
        Me.btMonitor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btMonitor.UseVisualStyleBackColor = False
        '
        'btReadRegister
        '
        Me.btReadRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btReadRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btReadRegister.BackgroundImage = CType(resources.GetObject("btReadRegister.BackgroundImage"), System.Drawing.Image)
        Me.btReadRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btReadRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btReadRegister.Location = New System.Drawing.Point(84, 552)
        Me.btReadRegister.Name = "btReadRegister"
        Me.btReadRegister.Size = New System.Drawing.Size(118, 55)
        Me.btReadRegister.TabIndex = 5
        Me.btReadRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btReadRegister.UseVisualStyleBackColor = False
        '
        'lbSoftwareFT
        '
        Me.lbSoftwareFT.AutoSize = True
        Me.lbSoftwareFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSoftwareFT.Location = New System.Drawing.Point(8, 22)
        Me.lbSoftwareFT.Name = "lbSoftwareFT"
        Me.lbSoftwareFT.Size = New System.Drawing.Size(49, 13)
        Me.lbSoftwareFT.TabIndex = 6
        Me.lbSoftwareFT.Text = "Software"
        '
        'lbVersionFT
        '
        Me.lbVersionFT.AutoSize = True
        Me.lbVersionFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersionFT.Location = New System.Drawing.Point(8, 38)
        Me.lbVersionFT.Name = "lbVersionFT"
        Me.lbVersionFT.Size = New System.Drawing.Size(42, 13)
        Me.lbVersionFT.TabIndex = 7
        Me.lbVersionFT.Text = "Version"
        '
        'lbSWDatumFT
        '
        Me.lbSWDatumFT.AutoSize = True
        Me.lbSWDatumFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSWDatumFT.Location = New System.Drawing.Point(10, 55)
        Me.lbSWDatumFT.Name = "lbSWDatumFT"
        Me.lbSWDatumFT.Size = New System.Drawing.Size(59, 13)
        Me.lbSWDatumFT.TabIndex = 8
        Me.lbSWDatumFT.Text = "SW-Datum"
        '
        'cbReadStart
        '
        Me.cbReadStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbReadStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReadStart.FormattingEnabled = True
        Me.cbReadStart.Location = New System.Drawing.Point(19, 556)
        Me.cbReadStart.MaxLength = 3
        Me.cbReadStart.Name = "cbReadStart"
        Me.cbReadStart.Size = New System.Drawing.Size(52, 21)
        Me.cbReadStart.TabIndex = 11
        '
        'cbReadEnd
        '
        Me.cbReadEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbReadEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReadEnd.FormattingEnabled = True
        Me.cbReadEnd.Location = New System.Drawing.Point(19, 583)
        Me.cbReadEnd.MaxLength = 3
        Me.cbReadEnd.Name = "cbReadEnd"
        Me.cbReadEnd.Size = New System.Drawing.Size(52, 21)
        Me.cbReadEnd.TabIndex = 12
        '
        'btReadFile
        '
        Me.btReadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btReadFile.BackColor = System.Drawing.SystemColors.Control
        Me.btReadFile.BackgroundImage = CType(resources.GetObject("btReadFile.BackgroundImage"), System.Drawing.Image)
        Me.btReadFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btReadFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btReadFile.Location = New System.Drawing.Point(57, 552)
        Me.btReadFile.Name = "btReadFile"
        Me.btReadFile.Size = New System.Drawing.Size(118, 55)
        Me.btReadFile.TabIndex = 13
        Me.btReadFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btReadFile.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "txt"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cbWriteEnd
        '
        Me.cbWriteEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbWriteEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWriteEnd.FormattingEnabled = True
        Me.cbWriteEnd.Location = New System.Drawing.Point(19, 649)
        Me.cbWriteEnd.MaxLength = 3
        Me.cbWriteEnd.Name = "cbWriteEnd"
        Me.cbWriteEnd.Size = New System.Drawing.Size(52, 21)
        Me.cbWriteEnd.TabIndex = 18
        '
        'cbWriteStart
        '
        Me.cbWriteStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbWriteStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWriteStart.FormattingEnabled = True
        Me.cbWriteStart.Location = New System.Drawing.Point(19, 622)
        Me.cbWriteStart.MaxLength = 3
        Me.cbWriteStart.Name = "cbWriteStart"
        Me.cbWriteStart.Size = New System.Drawing.Size(52, 21)
        Me.cbWriteStart.TabIndex = 17
        '
        'btWriteRegister
        '
        Me.btWriteRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btWriteRegister.BackColor = System.Drawing.SystemColors.Control
        Me.btWriteRegister.BackgroundImage = CType(resources.GetObject("btWriteRegister.BackgroundImage"), System.Drawing.Image)
        Me.btWriteRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btWriteRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btWriteRegister.Location = New System.Drawing.Point(84, 618)
        Me.btWriteRegister.Name = "btWriteRegister"
        Me.btWriteRegister.Size = New System.Drawing.Size(118, 55)
        Me.btWriteRegister.TabIndex = 16
        Me.btWriteRegister.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btWriteRegister.UseVisualStyleBackColor = False
        '
        'DataGridViewFTBuffer
        '
        Me.DataGridViewFTBuffer.AllowUserToAddRows = False
        Me.DataGridViewFTBuffer.AllowUserToDeleteRows = False
        Me.DataGridViewFTBuffer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFTBuffer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridViewFTBuffer.Location = New System.Drawing.Point(11, 79)
        Me.DataGridViewFTBuffer.Name = "DataGridViewFTBuffer"
        Me.DataGridViewFTBuffer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewFTBuffer.Size = New System.Drawing.Size(191, 462)
        Me.DataGridViewFTBuffer.TabIndex = 15
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Register"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Daten"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'btSaveFile
        '
        Me.btSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btSaveFile.BackColor = System.Drawing.SystemColors.Control
        Me.btSaveFile.BackgroundImage = CType(resources.GetObject("btSaveFile.BackgroundImage"), System.Drawing.Image)
        Me.btSaveFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btSaveFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSaveFile.Location = New System.Drawing.Point(57, 618)
        Me.btSaveFile.Name = "btSaveFile"
        Me.btSaveFile.Size = New System.Drawing.Size(118, 55)
        Me.btSaveFile.TabIndex = 16
        Me.btSaveFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSaveFile.UseVisualStyleBackColor = False
        '
        'DataGridViewDataBuffer
        '
        Me.DataGridViewDataBuffer.AllowUserToAddRows = False
        Me.DataGridViewDataBuffer.AllowUserToDeleteRows = False
        Me.DataGridViewDataBuffer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDataBuffer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.DataGridViewDataBuffer.Location = New System.Drawing.Point(11, 79)
        Me.DataGridViewDataBuffer.Name = "DataGridViewDataBuffer"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDataBuffer.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewDataBuffer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDataBuffer.Size = New System.Drawing.Size(191, 462)
        Me.DataGridViewDataBuffer.TabIndex = 15
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Register"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Daten"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 8
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'lbSoftwareData
        '
        Me.lbSoftwareData.AutoSize = True
        Me.lbSoftwareData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSoftwareData.Location = New System.Drawing.Point(6, 23)
        Me.lbSoftwareData.Name = "lbSoftwareData"
        Me.lbSoftwareData.Size = New System.Drawing.Size(49, 13)
        Me.lbSoftwareData.TabIndex = 6
        Me.lbSoftwareData.Text = "Software"
        '
        'lbSWDatumData
        '
        Me.lbSWDatumData.AutoSize = True
        Me.lbSWDatumData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSWDatumData.Location = New System.Drawing.Point(8, 56)
        Me.lbSWDatumData.Name = "lbSWDatumData"
        Me.lbSWDatumData.Size = New System.Drawing.Size(59, 13)
        Me.lbSWDatumData.TabIndex = 8
        Me.lbSWDatumData.Text = "SW-Datum"
        '
        'lbVersionData
        '
        Me.lbVersionData.AutoSize = True
        Me.lbVersionData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersionData.Location = New System.Drawing.Point(6, 39)
        Me.lbVersionData.Name = "lbVersionData"
        Me.lbVersionData.Size = New System.Drawing.Size(42, 13)
        Me.lbVersionData.TabIndex = 7
        Me.lbVersionData.Text = "Version"
        '
        'btCopyFT_Data
        '
        Me.btCopyFT_Data.BackColor = System.Drawing.SystemColors.Control
        Me.btCopyFT_Data.BackgroundImage = CType(resources.GetObject("btCopyFT_Data.BackgroundImage"), System.Drawing.Image)
        Me.btCopyFT_Data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btCopyFT_Data.Location = New System.Drawing.Point(735, 157)
        Me.btCopyFT_Data.Name = "btCopyFT_Data"
        Me.btCopyFT_Data.Size = New System.Drawing.Size(48, 48)
        Me.btCopyFT_Data.TabIndex = 18
        Me.btCopyFT_Data.UseVisualStyleBackColor = False
        '
        'btCopyData_FT
        '
        Me.btCopyData_FT.BackColor = System.Drawing.SystemColors.Control
        Me.btCopyData_FT.BackgroundImage = CType(resources.GetObject("btCopyData_FT.BackgroundImage"), System.Drawing.Image)
        Me.btCopyData_FT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btCopyData_FT.Location = New System.Drawing.Point(735, 254)
        Me.btCopyData_FT.Name = "btCopyData_FT"
        Me.btCopyData_FT.Size = New System.Drawing.Size(48, 48)
        Me.btCopyData_FT.TabIndex = 19
        Me.btCopyData_FT.UseVisualStyleBackColor = False
        '
        'btCompareBuffer
        '
        Me.btCompareBuffer.BackColor = System.Drawing.SystemColors.Control
        Me.btCompareBuffer.BackgroundImage = CType(resources.GetObject("btCompareBuffer.BackgroundImage"), System.Drawing.Image)
        Me.btCompareBuffer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btCompareBuffer.Location = New System.Drawing.Point(735, 350)
        Me.btCompareBuffer.Name = "btCompareBuffer"
        Me.btCompareBuffer.Size = New System.Drawing.Size(48, 48)
        Me.btCompareBuffer.TabIndex = 20
        Me.btCompareBuffer.UseVisualStyleBackColor = False
        '
        'btClearCompare
        '
        Me.btClearCompare.BackColor = System.Drawing.SystemColors.Control
        Me.btClearCompare.BackgroundImage = CType(resources.GetObject("btClearCompare.BackgroundImage"), System.Drawing.Image)
        Me.btClearCompare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btClearCompare.Location = New System.Drawing.Point(735, 450)
        Me.btClearCompare.Name = "btClearCompare"
        Me.btClearCompare.Size = New System.Drawing.Size(48, 48)
        Me.btClearCompare.TabIndex = 21
        Me.btClearCompare.UseVisualStyleBackColor = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        '
        'pbElridor
        '
        Me.pbElridor.Image = CType(resources.GetObject("pbElridor.Image"), System.Drawing.Image)
        Me.pbElridor.Location = New System.Drawing.Point(279, 39)
        Me.pbElridor.Name = "pbElridor"
        Me.pbElridor.Size = New System.Drawing.Size(218, 40)
        Me.pbElridor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbElridor.TabIndex = 22
        Me.pbElridor.TabStop = False
        '
        'pbJaldator
        '
        Me.pbJaldator.Image = CType(resources.GetObject("pbJaldator.Image"), System.Drawing.Image)
        Me.pbJaldator.InitialImage = Nothing
        Me.pbJaldator.Location = New System.Drawing.Point(12, 16)
        Me.pbJaldator.Name = "pbJaldator"
        Me.pbJaldator.Size = New System.Drawing.Size(256, 63)
        Me.pbJaldator.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbJaldator.TabIndex = 23
        Me.pbJaldator.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(274, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 29)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Programming Tool"
        '
        'lbCopy
        '
        Me.lbCopy.Location = New System.Drawing.Point(730, 217)
        Me.lbCopy.Name = "lbCopy"
        Me.lbCopy.Size = New System.Drawing.Size(62, 34)
        Me.lbCopy.TabIndex = 25
        Me.lbCopy.Text = "Copy"
        Me.lbCopy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbCompare
        '
        Me.lbCompare.Location = New System.Drawing.Point(732, 410)
        Me.lbCompare.Name = "lbCompare"
        Me.lbCompare.Size = New System.Drawing.Size(60, 35)
        Me.lbCompare.TabIndex = 26
        Me.lbCompare.Text = "Compare"
        Me.lbCompare.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DataGridViewFTBuffer)
        Me.Panel1.Controls.Add(Me.cbWriteEnd)
        Me.Panel1.Controls.Add(Me.btMonitor)
        Me.Panel1.Controls.Add(Me.cbWriteStart)
        Me.Panel1.Controls.Add(Me.cbReadStart)
        Me.Panel1.Controls.Add(Me.btWriteRegister)
        Me.Panel1.Controls.Add(Me.btReadRegister)
        Me.Panel1.Controls.Add(Me.cbReadEnd)
        Me.Panel1.Controls.Add(Me.lbSoftwareFT)
        Me.Panel1.Controls.Add(Me.lbVersionFT)
        Me.Panel1.Controls.Add(Me.lbSWDatumFT)
        Me.Panel1.Location = New System.Drawing.Point(512, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(217, 686)
        Me.Panel1.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btSaveFile)
        Me.Panel2.Controls.Add(Me.lbSoftwareData)
        Me.Panel2.Controls.Add(Me.DataGridViewDataBuffer)
        Me.Panel2.Controls.Add(Me.lbVersionData)
        Me.Panel2.Controls.Add(Me.lbSWDatumData)
        Me.Panel2.Controls.Add(Me.btReadFile)
        Me.Panel2.Location = New System.Drawing.Point(789, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(217, 686)
        Me.Panel2.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(854, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = " Data Buffer "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(580, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = " FT Buffer "
        '
        'btHandbuch
        '
        Me.btHandbuch.BackColor = System.Drawing.SystemColors.Control
        Me.btHandbuch.BackgroundImage = CType(resources.GetObject("btHandbuch.BackgroundImage"), System.Drawing.Image)
        Me.btHandbuch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btHandbuch.Location = New System.Drawing.Point(735, 12)
        Me.btHandbuch.Name = "btHandbuch"
        Me.btHandbuch.Size = New System.Drawing.Size(48, 48)
        Me.btHandbuch.TabIndex = 32
        Me.btHandbuch.UseVisualStyleBackColor = False
        '
        'FTPRG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1018, 711)
        Me.Controls.Add(Me.btHandbuch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbCompare)
        Me.Controls.Add(Me.lbCopy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbJaldator)
        Me.Controls.Add(Me.pbElridor)
        Me.Controls.Add(Me.btClearCompare)
        Me.Controls.Add(Me.btCompareBuffer)
        Me.Controls.Add(Me.btCopyData_FT)
        Me.Controls.Add(Me.btCopyFT_Data)
        Me.Controls.Add(Me.btClr)
        Me.Controls.Add(Me.btTxData)
        Me.Controls.Add(Me.tbTxData)
        Me.Controls.Add(Me.tbRxData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FTPRG"
        Me.Text = "  FTPRG - Jaldator Programming Tool"
        CType(Me.DataGridViewFTBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDataBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbElridor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbJaldator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents PollingTimer As System.Windows.Forms.Timer
    Friend WithEvents tbRxData As System.Windows.Forms.TextBox
    Friend WithEvents tbTxData As System.Windows.Forms.TextBox
    Friend WithEvents btTxData As System.Windows.Forms.Button
    Friend WithEvents btClr As System.Windows.Forms.Button
    Friend WithEvents btMonitor As System.Windows.Forms.Button
    Friend WithEvents btReadRegister As System.Windows.Forms.Button
    Friend WithEvents lbSoftwareFT As System.Windows.Forms.Label
    Friend WithEvents lbVersionFT As System.Windows.Forms.Label
    Friend WithEvents lbSWDatumFT As System.Windows.Forms.Label
    Friend WithEvents cbReadStart As System.Windows.Forms.ComboBox
    Friend WithEvents cbReadEnd As System.Windows.Forms.ComboBox
    Friend WithEvents btReadFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridViewFTBuffer As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewDataBuffer As System.Windows.Forms.DataGridView
    Friend WithEvents lbSoftwareData As System.Windows.Forms.Label
    Friend WithEvents lbSWDatumData As System.Windows.Forms.Label
    Friend WithEvents lbVersionData As System.Windows.Forms.Label
    Friend WithEvents btCopyFT_Data As System.Windows.Forms.Button
    Friend WithEvents btCopyData_FT As System.Windows.Forms.Button
    Friend WithEvents btCompareBuffer As System.Windows.Forms.Button
    Friend WithEvents btWriteRegister As System.Windows.Forms.Button
    Friend WithEvents btSaveFile As System.Windows.Forms.Button
    Friend WithEvents cbWriteEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cbWriteStart As System.Windows.Forms.ComboBox
    Friend WithEvents btClearCompare As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents pbElridor As System.Windows.Forms.PictureBox
    Friend WithEvents pbJaldator As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCopy As System.Windows.Forms.Label
    Friend WithEvents lbCompare As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btHandbuch As System.Windows.Forms.Button
End Class
