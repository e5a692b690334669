''' <summary>
''' The program's settings in the registry under HKEY_CURRENT_USER\Software\FTPRG: program-wide
''' values such as the current preset and the window positions in that key, the values of each
''' preset in its own key under Presets.
''' </summary>
Module RegHCU

    Private Const AppKey As String = "Software\FTPRG"
    Private Const PresetsKey As String = AppKey & "\Presets"

    Private Function ReadValue(ByVal KeyName As String, ByVal ValueName As String, ByVal DefaultValue As String) As String
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KeyName)
            If Key Is Nothing Then
                Return DefaultValue
            End If
            Return CStr(Key.GetValue(ValueName, DefaultValue))
        End Using
    End Function

    Private Sub WriteValue(ByVal KeyName As String, ByVal ValueName As String, ByVal Value As String)
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyName)
            Key.SetValue(ValueName, Value)
        End Using
    End Sub

    Public Property RegSettings(ByVal ValueName As String, ByVal DefaultValue As String) As String
        Get
            Return ReadValue(AppKey, ValueName, DefaultValue)
        End Get
        Set(ByVal Value As String)
            WriteValue(AppKey, ValueName, Value)
        End Set
    End Property

    ''' <summary>
    ''' A value of the current preset, MyPreset.
    ''' </summary>
    Public Property RegPresetSettings(ByVal ValueName As String, ByVal DefaultValue As String) As String
        Get
            Return ReadValue(PresetsKey & "\" & MyPreset, ValueName, DefaultValue)
        End Get
        Set(ByVal Value As String)
            WriteValue(PresetsKey & "\" & MyPreset, ValueName, Value)
        End Set
    End Property

    ''' <summary>
    ''' The stored left edge of the named window, stored as FormName & "Left".
    ''' </summary>
    Public Function RegWindowLeft(ByVal FormName As String, ByVal DefaultValue As Integer) As Integer
        Return CInt(RegSettings(FormName & "Left", CStr(DefaultValue)))
    End Function

    Public Function RegWindowTop(ByVal FormName As String, ByVal DefaultValue As Integer) As Integer
        Return CInt(RegSettings(FormName & "Top", CStr(DefaultValue)))
    End Function

    ''' <summary>
    ''' Creates the preset if it is new, makes it the current one and refreshes AnzPresets and
    ''' PresetKeys.
    ''' </summary>
    Public Sub New_Preset(ByVal Preset As String)
        ' The name is kept as a value too, since Mono's registry lowercases key names.
        WriteValue(PresetsKey & "\" & Preset, "PresetName", Preset)
        MyPreset = Preset
        Read_PresetKeys()
    End Sub

    Public Sub Remove_Preset(ByVal Preset As String)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(PresetsKey & "\" & Preset, False)
        Read_PresetKeys()
    End Sub

    Private Sub Read_PresetKeys()
        Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(PresetsKey)
            Dim Names() As String = Key.GetSubKeyNames()
            Array.Sort(Names)
            AnzPresets = Math.Min(Names.Length, MaxPresets)
            For k As Integer = 1 To AnzPresets
                PresetKeys(k) = ReadValue(PresetsKey & "\" & Names(k - 1), "PresetName", Names(k - 1))
            Next
        End Using
    End Sub

End Module
