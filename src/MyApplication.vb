Namespace My
    ''' <summary>
    ''' The start: the main window is the FTPRG default instance, the one that the Settings
    ''' dialog reaches as FTPRG.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FTPRG.FTPRG
        End Sub
    End Class
End Namespace
