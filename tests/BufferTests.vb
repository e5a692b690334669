''' <summary>
''' Register files and the two buffers: load, save, copy and compare, each from its button.
''' </summary>
Public Class BufferTests

    ' Each test has a folder of its own; the file dialogs keep the last folder, so none is deleted.
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "ftprg-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' Writes the lines into this test's own folder and returns the full path. Loading such a file
    ''' also makes this folder the one that Save proposes, which the test at 350 relies on.
    ''' </summary>
    Private Function WriteFile(ByVal Name As String, ByVal ParamArray Lines() As String) As String
        Dim FilePath As String = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllLines(FilePath, Lines)
        Return FilePath
    End Function

    ''' <summary>
    ''' The answer is armed before the click because PerformClick stays inside the modal open dialog
    ''' until it closes. The timer's tick then types the path into the dialog's combo box and clicks
    ''' Open.
    ''' </summary>
    Private Shared Sub LoadFile(ByVal Main As Global.FTPRG.FTPRG, ByVal FilePath As String)
        AnswerDialogs(DialogResult.OK, FilePath)
        Main.btReadFile.PerformClick()
    End Sub

    ''' <summary>
    ''' Each row gives its register and the name of its value cell's back colour. Color.Name yields
    ''' names such as "Salmon", or "HighlightText" for a system colour, which keeps the expected
    ''' arrays readable.
    ''' </summary>
    Private Shared Function Colours(ByVal Grid As DataGridView) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value.ToString & "=" & r.Cells(1).Style.BackColor.Name).ToArray()
    End Function

    Private Shared Function Labels(ByVal ParamArray Boxes() As Label) As String()
        Return Boxes.Select(Function(b) b.Text).ToArray()
    End Function

    <Fact>
    Public Sub LoadFillsTheDataBufferAndHeadersAndSkipsOtherLines()
        ' The single Software line of older products, with version and date, is no header line.
        WithProgram(Sub(Main)
                        ' The file mixes header lines, a stray note and the one-line Software
                        ' header of older products. Regel_Software's lookahead turns that header
                        ' away because it holds a space followed by v and a digit. "Register 010:
                        ' 1" shows that a one-character value is kept as written.
                        LoadFile(Main, WriteFile("regs.txt", "Software: Test", "Version : v2.01", "SW-Datum: 01.02.2026", "some note", "Software:  FT636  v1.05  12.03.2005", "Register 001: 00FF", "Register 002: 12345678", "Register 010: 1"))
                        Assert.Equal({"001=00FF", "002=12345678", "010=1"}, Rows(Main.DataGridViewDataBuffer))
                        Assert.Equal({"Software: Test", "Version : v2.01", "SW-Datum: 01.02.2026"}, Labels(Main.lbSoftwareData, Main.lbVersionData, Main.lbSWDatumData))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveProposesTheRangeNameInTheWorkFolderAndLoadReadsItBack()
        WithProgram(Sub(Main)
                        ' The loaded range is 003 to 012, so Save proposes "FTPRG_R003_R012.txt"
                        ' in the folder the file came from. AnswerDialogs without a FileName
                        ' clicks Save on that proposal unchanged.
                        LoadFile(Main, WriteFile("regs.txt", "Software: Test", "Version : v2.01", "SW-Datum: 01.02.2026", "Register 003: 00FF", "Register 012: 12345678"))
                        Dim Saved As String = IO.Path.Combine(Folder, "FTPRG_R003_R012.txt")
                        AnswerDialogs(DialogResult.OK)
                        Main.btSaveFile.PerformClick()
                        Assert.Equal({"Software: Test", "Version : v2.01", "SW-Datum: 01.02.2026", "Register 003: 00FF", "Register 012: 12345678"}, IO.File.ReadAllLines(Saved))
                        ' Loading a different file first means the reload at 355 must really read
                        ' the saved file back, not find its rows still in the grid.
                        LoadFile(Main, WriteFile("other.txt", "Register 100: 0"))
                        LoadFile(Main, Saved)
                        Assert.Equal({"003=00FF", "012=12345678"}, Rows(Main.DataGridViewDataBuffer))
                        Assert.Equal("Version : v2.01", Main.lbVersionData.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SaveWithAnEmptyDataBufferWritesNothing()
        WithProgram(Sub(Main)
                        ' With an empty data buffer no dialog opens at all. The 100 ms timer gets
                        ' about three ticks within the 300 ms pump and finds nothing to answer, so
                        ' the list stays empty and the button is usable again.
                        Dim Answered As List(Of String) = AnswerDialogs(DialogResult.OK)
                        Main.btSaveFile.PerformClick()
                        Pump(300)
                        Assert.Empty(Answered)
                        Assert.True(Main.btSaveFile.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CopyCarriesRowsAndHeadersBothWays()
        WithProgram(Sub(Main)
                        ' Copying Data to FT carries the rows and all three header labels. The
                        ' later copy back, FT to Data, replaces the rows and labels that b.txt had
                        ' loaded.
                        LoadFile(Main, WriteFile("a.txt", "Software: A", "Version : v1", "SW-Datum: 1", "Register 001: 11111111", "Register 002: 22222222"))
                        Main.btCopyData_FT.PerformClick()
                        Assert.Equal({"001=11111111", "002=22222222"}, Rows(Main.DataGridViewFTBuffer))
                        Assert.Equal({"Software: A", "Version : v1", "SW-Datum: 1"}, Labels(Main.lbSoftwareFT, Main.lbVersionFT, Main.lbSWDatumFT))
                        LoadFile(Main, WriteFile("b.txt", "Software: B", "Register 005: 55555555"))
                        Main.btCopyFT_Data.PerformClick()
                        Assert.Equal({"001=11111111", "002=22222222"}, Rows(Main.DataGridViewDataBuffer))
                        Assert.Equal("Software: A", Main.lbSoftwareData.Text)
                        ' Save works on the copied rows.
                        AnswerDialogs(DialogResult.OK)
                        Main.btSaveFile.PerformClick()
                        ' The file name comes from the copied rows, register 001 to 002, not from
                        ' b.txt's register 005.
                        Assert.Contains("Register 002: 22222222", IO.File.ReadAllLines(IO.Path.Combine(Folder, "FTPRG_R001_R002.txt")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub CompareMarksDifferencesAndClearCompareRestoresTheColours()
        WithProgram(Sub(Main)
                        ' ft.txt lists 004 first, yet the rows come out as 001, 002, 004. In the
                        ' compare, a row that is equal in both buffers stays HighlightText, a
                        ' register held by only one buffer turns Salmon, and 004, with 4 against
                        ' 40, turns LightSalmon.
                        LoadFile(Main, WriteFile("ft.txt", "Register 004: 4", "Register 001: 1", "Register 002: 2"))
                        Main.btCopyData_FT.PerformClick()
                        LoadFile(Main, WriteFile("data.txt", "Register 001: 1", "Register 003: 3", "Register 004: 40"))
                        Main.btCompareBuffer.PerformClick()
                        Assert.Equal({"001=HighlightText", "002=Salmon", "004=LightSalmon"}, Colours(Main.DataGridViewFTBuffer))
                        Assert.Equal({"001=HighlightText", "003=Salmon", "004=LightSalmon"}, Colours(Main.DataGridViewDataBuffer))
                        Assert.Equal(Color.LightCoral, Main.DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor)
                        Assert.Equal(Color.LightCoral, Main.DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor)
                        Main.btClearCompare.PerformClick()
                        Assert.Equal({"001=HighlightText", "002=HighlightText", "004=HighlightText"}, Colours(Main.DataGridViewFTBuffer))
                        Assert.Equal({"001=HighlightText", "003=HighlightText", "004=HighlightText"}, Colours(Main.DataGridViewDataBuffer))
                        Assert.Equal(SystemColors.Control, Main.DataGridViewFTBuffer.ColumnHeadersDefaultCellStyle.BackColor)
                        ' After the FT buffer is copied onto Data the two buffers match, so the
                        ' compare paints the headers LightGreen instead of LightCoral.
                        Main.btCopyFT_Data.PerformClick()
                        Main.btCompareBuffer.PerformClick()
                        Assert.Equal(Color.LightGreen, Main.DataGridViewDataBuffer.ColumnHeadersDefaultCellStyle.BackColor)
                    End Sub)
    End Sub

End Class
