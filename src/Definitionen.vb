''' <summary>
''' Shared state of the program: the values of the current preset, the port state and the flags
''' that the main window, its loops and the Settings dialog read and write.
''' </summary>
Module Definitionen

    Public AppTitle As String = "FTPRG"
    Public AppPath As String = ""
    Public WorkFilePath As String = ""
    Public RegisterFileName As String = ""
    Public DPI As Single = 1

    ' Values of the current preset, kept as they are stored in the registry.
    Public MyPreset As String = ""
    Public MyComPort As String = ""
    Public MyComSpeed As String = ""
    Public MyComBits As String = ""
    Public MyComStop As String = ""
    Public MyComParity As String = ""
    Public MyComFlow As String = ""
    Public MyReadStart As String = ""
    Public MyReadEnd As String = ""
    Public MyWriteStart As String = ""
    Public MyWriteEnd As String = ""
    Public MyLockReg1 As String = ""
    Public MyLockReg2 As String = ""
    Public MyEndOfLineTxChar As String = ""
    ''' <summary>
    ''' The character sent after each command, derived from MyEndOfLineTxChar by SetEolTxChar.
    ''' </summary>
    Public EolTxChar As String = vbCr
    Public Delay_ReadRegister As Integer = 50
    Public Delay_WriteRegister As Integer = 50
    Public Delay_InitMonitor As Integer = 1100

    ' Presets in the registry: PresetKeys(1) to PresetKeys(AnzPresets) hold their names.
    Public Const MaxPresets As Integer = 50
    Public AnzPresets As Integer = 0
    Public PresetKeys(MaxPresets) As String

    ''' <summary>
    ''' True once the port opened with the current values.
    ''' </summary>
    Public ComPortSettings As Boolean = False
    Public InitFT As Boolean = False
    ''' <summary>
    ''' True once the Settings dialog has been loaded.
    ''' </summary>
    Public InitSettings As Boolean = False
    ''' <summary>
    ''' While True, Read_ComPort1 collects the received lines in RxDataString.
    ''' </summary>
    Public ReadData As Boolean = False
    Public RxDataString As String = ""
    ''' <summary>
    ''' Set when the main window closes; the loops stop on it.
    ''' </summary>
    Public EndFlag As Boolean = False
    Public FileReadError As Boolean = False

    ' Header lines as the device sends them, "Software: ...", "Version : ...", "SW-Datum: ...".
    ' A Software line that carries a version (" v1.05") is the single line of older products,
    ' which MonitorFT parses by itself.
    Public Regel_Software As New System.Text.RegularExpressions.Regex("^Software\s*:(?!.*\s[vV]\d)")
    Public Regel_Version As New System.Text.RegularExpressions.Regex("^Version\s*:")
    Public Regel_SWDatum As New System.Text.RegularExpressions.Regex("^SW-Datum\s*:")
    ' Register replies and file lines, "Register 007: " and the value.
    Public Regel_Register_8 As New System.Text.RegularExpressions.Regex("^Register \d{3}: \S{8}")
    Public Regel_Register_5 As New System.Text.RegularExpressions.Regex("^Register \d{3}: \S{5}")

End Module
