Imports System.IO

''' <summary>
''' Recent files, the save question on close, window and splitter kept.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' The program's shared settings object; Reload drops its in-memory values and rereads what the
    ''' program saved, which is how a second run is imitated below.
    ''' </summary>
    Private ReadOnly Settings As Global.Talratra.XMLEditor.My.MySettings = Global.Talratra.XMLEditor.My.MySettings.Default

    <Fact>
    Public Sub RecentFilesNewestFirstReopenedAndKeptAcrossRuns()
        ' Three new folders, each with its own Club.xml, so the recent entries differ only by
        ' folder name.
        Dim a As FileInfo = WriteClub(), b As FileInfo = WriteClub(), c As FileInfo = WriteClub()
        Dim frm As frmMain = StartMain()
        For Each f As FileInfo In {a, b, c}
            AnswerFileDialog(f.FullName, AddressOf frm.miOpen.PerformClick)
        Next
        ' The file opened last is listed first, shortened to "..." plus its folder and file name.
        Assert.Equal("..." & Path.DirectorySeparatorChar & c.Directory.Name & Path.DirectorySeparatorChar & "Club.xml", frm.miLastProject01.Text)
        Assert.EndsWith(a.Directory.Name & Path.DirectorySeparatorChar & "Club.xml", frm.miLastProject03.Text)
        ' Three opened files fill three entries; the fourth stays hidden.
        Assert.False(frm.miLastProject04.Available)

        ' A click reopens the file and moves it to the top.
        frm.miLastProject03.PerformClick()
        Assert.EndsWith("\" & a.Directory.Name & "\Club.xml", frm.Text)
        Assert.EndsWith(a.Directory.Name & Path.DirectorySeparatorChar & "Club.xml", frm.miLastProject01.Text)
        Assert.EndsWith(c.Directory.Name & Path.DirectorySeparatorChar & "Club.xml", frm.miLastProject02.Text)
        ' No closes without writing Club.xml; the recent list stored on closing is what the Reload
        ' below reads back.
        AnswerMessageBoxes(DialogResult.No, AddressOf frm.Close)

        ' The next run reopens the newest file; a file that is gone drops out.
        c.Delete()
        Settings.Reload()
        Dim second As New frmMain
        second.Show()
        ' a, at the top after the reopening, is opened again at start-up; c was deleted, so b
        ' moves up to the second entry and no third one is shown.
        Assert.EndsWith("\" & a.Directory.Name & "\Club.xml", second.Text)
        Assert.EndsWith(b.Directory.Name & Path.DirectorySeparatorChar & "Club.xml", second.miLastProject02.Text)
        Assert.False(second.miLastProject03.Available)
        second.Dispose()
    End Sub

    <Fact>
    Public Sub ReduceFilePathShortensOnlyLongPaths()
        Dim s As Char = Path.DirectorySeparatorChar
        ' With 15 as the limit, the 23-character path keeps only its last folder and file name
        ' behind "..."; the 8-character path below is within the limit and comes back unchanged.
        Assert.Equal("..." & s & "dddd" & s & "file.xml", ReduceFilePath(s & "a" & s & "bb" & s & "ccc" & s & "dddd" & s & "file.xml", 15))
        Assert.Equal(s & "a" & s & "f.xml", ReduceFilePath(s & "a" & s & "f.xml", 15))
    End Sub

    <Fact>
    Public Sub FileCloseAsksSavesTheFileAndKeepsTheSettings()
        Dim file As FileInfo = WriteClub()
        Dim frm As frmMain = StartMain(Path.Combine(file.DirectoryName, "xsd"))
        AnswerFileDialog(file.FullName, AddressOf frm.miOpen.PerformClick)
        Dim grid As DataGridView = frm.uctOptions.gridMain
        ' Typing leaves the cell in edit mode, so the save that Yes triggers must still pick up
        ' "Music".
        TypeInto(grid, grid.Rows(1).Cells("Title"), "Music")
        ' File > Close asks once, Yes saves, and the settings are stored as the program ends.
        Assert.Equal({Global.Talratra.XMLEditor.My.Resources.FrmMain_SaveChanges2}, AnswerMessageBoxes(DialogResult.Yes, AddressOf frm.miClose.PerformClick))
        Assert.Contains("<Title>Music</Title>", IO.File.ReadAllText(file.FullName))
        ' Reload rereads what was saved on closing; the file just closed heads the recent list.
        Settings.Reload()
        Assert.Equal(file.FullName, Settings.LastProject_01)
    End Sub

    <Fact>
    Public Sub WindowAndSplitterComeBackAndStayOnScreen()
        Dim frm As frmMain = StartMain()
        ' Distinctive bounds and splitter distance, so reading them back after Reload shows that
        ' Close stored them.
        frm.Bounds = New Rectangle(120, 80, 700, 500)
        frm.uctOptions.mainContainer.SplitterDistance = 222
        frm.Close()

        Settings.Reload()
        Dim second As New frmMain
        second.Show()
        Assert.Equal(New Rectangle(120, 80, 700, 500), second.Bounds)
        Assert.Equal(222, second.uctOptions.mainContainer.SplitterDistance)
        second.Dispose()

        ' A position off the screen is pulled back into view.
        Settings.FormMain_Left = 5000
        ' Changed only in memory, without Save: the next form reads them from the settings object.
        Settings.FormMain_Top = -300
        Dim third As New frmMain
        third.Show()
        ' Left 5000 lies beyond the working area, so the window is moved to keep 60 pixels of it
        ' visible at the right edge; Top -300 is above the area and becomes the area's top.
        Assert.Equal(Screen.GetWorkingArea(third).Right - 60, third.Left)
        Assert.Equal(Screen.GetWorkingArea(third).Top, third.Top)
        third.Dispose()
    End Sub

End Class
