''' <summary>
''' Checks that startup shows the default form, titled with the default preset, with read and write
''' ranges spanning 000 to 999.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsDefaultPresetAndFullRegisterRanges()
        WithProgram(Sub(Main)
                        Assert.Same(Global.FTPRG.My.MyProject.Forms.FTPRG, Main)
                        Assert.EndsWith("-  Default Preset", Main.Text)
                        ' Compared as text, in the order read start, read end, write start, write
                        ' end.
                        Assert.Equal({"000", "999", "000", "999"}, {Main.cbReadStart.Text, Main.cbReadEnd.Text, Main.cbWriteStart.Text, Main.cbWriteEnd.Text})
                    End Sub)
    End Sub

End Class
