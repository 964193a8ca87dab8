Imports System.IO

''' <summary>
''' Open, XSD repository, browse, edit, pick, sort, copy and paste, details, save.
''' </summary>
Public Class EditTests

    ''' <summary>
    ''' The main window with Club.xml opened through File > Open; the repository holds Club.xsd
    ''' when WithRepository is set.
    ''' </summary>
    Private Function OpenClub(ByVal WithRepository As Boolean, Optional ByRef File As FileInfo = Nothing) As frmMain
        File = WriteClub()
        Dim frm As frmMain = StartMain(If(WithRepository, Path.Combine(File.DirectoryName, "xsd"), File.DirectoryName))
        AnswerFileDialog(File.FullName, AddressOf frm.miOpen.PerformClick)
        Return frm
    End Function

    Private Function Data(ByVal frm As frmMain) As DataSet
        Return CType(frm.uctOptions.gridMain.DataSource, DataView).Table.DataSet
    End Function

    Private Sub ShowTable(ByVal frm As frmMain, ByVal Name As String)
        For Each item As ListViewItem In frm.uctOptions.lvNavigation.Items
            item.Selected = (item.Text = Name)
        Next
    End Sub

    <Fact>
    Public Sub OpenListsTheTablesAlphabeticallyAndShowsTheFirst()
        Dim file As FileInfo = Nothing
        Dim frm As frmMain = OpenClub(False, file)
        Dim nav As ListView = frm.uctOptions.lvNavigation
        Assert.Equal({"Course", "Enrollment", "Player", "Student", "Team"}, From item As ListViewItem In nav.Items Select item.Text)
        Assert.Equal("Course", nav.SelectedItems(0).Text)
        Assert.Equal("Course", CType(frm.uctOptions.gridMain.DataSource, DataView).Table.TableName)
        Assert.Equal("TALRATRA XML-Editor - .\" & file.Directory.Name & "\Club.xml", frm.Text)
        Assert.True(frm.miLastProject01.Available)
        ' Without the repository the schema is inferred: no keys, no relations.
        Assert.Equal(0, Data(frm).Relations.Count)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub RepositorySchemaGivesKeysAndRelations()
        Dim frm As frmMain = OpenClub(True)
        Assert.Equal(3, Data(frm).Relations.Count)
        Assert.Equal("CourseID", Data(frm).Tables("Course").PrimaryKey(0).ColumnName)
        Assert.Equal(3, Data(frm).Tables("Enrollment").Rows.Count)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub BrowseShowsTheDetailPaneOnlyForOneChildRelation()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Team")
        Assert.Equal("Team", CType(frm.uctOptions.gridMain.DataSource, DataView).Table.TableName)
        Assert.Equal(3, frm.uctOptions.gridMain.Rows.Count)
        Assert.False(frm.uctOptions.contGrid.Panel2Collapsed)
        ' Player has no child relation: the detail pane collapses.
        ShowTable(frm, "Player")
        Assert.True(frm.uctOptions.contGrid.Panel2Collapsed)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub EditMainGridWritesValuesAddsAndDeletesRows()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Player")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Dim players As DataTable = Data(frm).Tables("Player")
        TypeInto(grid, grid.Rows(0).Cells("Name"), "Anna")
        grid.EndEdit()
        Assert.Equal("Anna", players.Rows(0)("Name"))

        ' Text in a number column: the error is shown and the value stays.
        Dim errors As List(Of String) = AnswerMessageBoxes(DialogResult.OK, Sub()
                                                                                TypeInto(grid, grid.Rows(0).Cells("ID"), "abc")
                                                                                grid.EndEdit()
                                                                            End Sub)
        Assert.Single(errors)
        grid.CancelEdit()
        Assert.Equal(1, players.Rows(0)("ID"))

        grid.ClearSelection()
        grid.Rows(1).Selected = True
        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Empty(players.Select("ID = 2"))

        ' Entering the new row adds a data row whose ID is the row count.
        Click(grid, 2, grid.NewRowIndex)
        Assert.Equal(3, CType(grid.CurrentRow.DataBoundItem, DataRowView)("ID"))
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' A mouse click on the middle of a cell or, with -1 as index, of a header.
    ''' </summary>
    Private Sub Click(ByVal Grid As DataGridView, ByVal Column As Integer, ByVal Row As Integer)
        Dim r As Rectangle = Grid.GetCellDisplayRectangle(Column, Row, False)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        CallPrivate(Grid, "OnMouseDown", m)
        CallPrivate(Grid, "OnMouseUp", m)
        CallPrivate(Grid, "OnMouseClick", m)
    End Sub

    ''' <summary>
    ''' Double-clicks the first row of the frmSelect that Act opens; returns how many it listed.
    ''' </summary>
    Private Function PickFirst(ByVal Act As Action) As Integer
        Dim listed As Integer
        AnswerDialog("frmSelect", Sub(f)
                                      Dim sel As frmSelect = f
                                      listed = sel.gridSelect.Rows.Count
                                      sel.gridSelect.CurrentCell = sel.gridSelect.Rows(0).Cells(0)
                                      CallPrivate(sel.gridSelect, "OnDoubleClick", EventArgs.Empty)
                                  End Sub, Act)
        Return listed
    End Function

    <Fact>
    Public Sub PickerPutsTheParentKeyIntoTheCellAndClosingLeavesIt()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Player")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Dim players As DataTable = Data(frm).Tables("Player")
        grid.CurrentCell = grid.Rows(2).Cells("TeamID")
        Assert.Equal(2, PickFirst(Sub() grid.BeginEdit(False)))
        grid.EndEdit()
        Assert.Equal(1, players.Rows(2)("TeamID"))

        AnswerDialog("frmSelect", Sub(f) f.Close(), Sub() grid.BeginEdit(False))
        grid.EndEdit()
        Assert.Equal(1, players.Rows(2)("TeamID"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub HeaderClicksSortAndCtrlClicksSwitchTheSelection()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Player")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Click(grid, 2, -1)
        Assert.Same(grid.Columns(2), grid.SortedColumn)
        Assert.Equal(SortOrder.Ascending, grid.SortOrder)
        Click(grid, 2, -1)
        Assert.Equal(SortOrder.Descending, grid.SortOrder)
        Assert.Equal("Cid", grid.Rows(0).Cells("Name").Value)

        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Click(grid, 2, -1)
        Assert.Equal(DataGridViewSelectionMode.ColumnHeaderSelect, grid.SelectionMode)
        Click(grid, -1, 0)
        Assert.Equal(DataGridViewSelectionMode.RowHeaderSelect, grid.SelectionMode)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub CopyRowsAndColumnsThenPasteLinesAsRows()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Player")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Dim players As DataTable = Data(frm).Tables("Player")
        grid.ClearSelection()
        grid.Rows(0).Selected = True
        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
        Assert.Equal("Ann" & vbTab & "1" & vbTab & "1", Clipboard.GetText.Trim)

        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Click(grid, 0, -1)
        grid.ClearSelection()
        grid.Columns(0).Selected = True
        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
        Assert.Contains("Name", Clipboard.GetText)
        Assert.Contains("Bob", Clipboard.GetText)

        ' A line with too few values and a value that does not convert are reported; the other
        ' lines, ended by CR LF, are still added.
        Click(grid, -1, 0)
        CallPrivate(grid, "OnKeyUp", New KeyEventArgs(Keys.None))
        ' Mono's grid selects the new row by its header only once a cell of it was entered.
        Click(grid, 1, grid.NewRowIndex)
        Click(grid, -1, grid.NewRowIndex)
        Clipboard.SetText("Dan" & vbTab & "4" & vbTab & "1" & vbCrLf & "Eve" & vbTab & "5" & vbCrLf &
                          "Eve" & vbTab & "x" & vbTab & "1" & vbCrLf & "Fay" & vbTab & "6" & vbTab & "2")
        Dim errors As List(Of String) = AnswerMessageBoxes(DialogResult.OK, Sub() CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.V)))
        Assert.Equal(2, errors.Count)
        Assert.Equal(Global.Talratra.XMLEditor.My.Resources.CopyPaste_Error, errors(0))
        Assert.Single(players.Select("ID = 4 AND Name = 'Dan'"))
        Assert.Single(players.Select("ID = 6 AND Name = 'Fay'"))
        Assert.Empty(players.Select("Name = 'Eve' OR ID = 5"))

        ' After the paste a header click sorts once, and Ctrl+click still selects columns.
        CallPrivate(grid, "OnKeyUp", New KeyEventArgs(Keys.None))
        Click(grid, 0, -1)
        Assert.Equal(SortOrder.Ascending, grid.SortOrder)
        CallPrivate(grid, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Click(grid, 0, -1)
        Assert.Equal(DataGridViewSelectionMode.ColumnHeaderSelect, grid.SelectionMode)
        ' Back to rows: Mono's grid fails in Dispose on a column selected after a rebinding.
        Click(grid, -1, 0)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub OneToNDetailShowsTheChildRowsAndPrefillsTheKey()
        Dim frm As frmMain = OpenClub(True)
        ShowTable(frm, "Team")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Dim detail As DataGridView = frm.uctOptions.gridDetail
        grid.CurrentCell = grid.Rows(1).Cells(0)
        Assert.Equal(2, detail.Rows.Count)
        Assert.Equal("Cid", detail.Rows(0).Cells("Name").Value)
        ' Team 1 has two players: Mono's grid fails on the new row of a grid with one data row.
        grid.CurrentCell = grid.Rows(0).Cells(0)
        Click(detail, 2, detail.NewRowIndex)
        Assert.Equal(1, CType(detail.CurrentRow.DataBoundItem, DataRowView)("TeamID"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub NToMDetailLooksUpLinksPicksEditsAndDeletes()
        Dim frm As frmMain = OpenClub(True)
        Dim grid As DataGridView = frm.uctOptions.gridMain
        Dim detail As DataGridView = frm.uctOptions.gridDetail
        Dim links As DataTable = Data(frm).Tables("Enrollment")
        ' Sorted by title, Math (course 10) is the second grid row but the first table row.
        Click(grid, 1, -1)
        grid.CurrentCell = grid.Rows(1).Cells(0)
        Assert.Equal(3, detail.RowCount)
        Assert.Equal("Emil", detail.Rows(1).Cells("Name").Value)

        ' The picker lists only the student not yet linked.
        detail.CurrentCell = detail.Rows(2).Cells(0)
        Assert.Equal(1, PickFirst(Sub() CallPrivate(detail, "OnDoubleClick", EventArgs.Empty)))
        Assert.Equal(4, detail.RowCount)
        Assert.Single(links.Select("CourseID = 10 AND StudentID = 'S300'"))

        TypeInto(detail, detail.Rows(0).Cells("Grade"), "X")
        detail.EndEdit()
        Assert.Equal("X", links.Select("CourseID = 10 AND StudentID = 'S100'")(0)("Grade"))

        detail.ClearSelection()
        detail.Rows(1).Selected = True
        CallPrivate(detail, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Empty(links.Select("CourseID = 10 AND StudentID = 'S200'"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SaveWritesTheCellBeingEdited()
        Dim file As FileInfo = Nothing
        Dim frm As frmMain = OpenClub(True, file)
        ShowTable(frm, "Player")
        Dim grid As DataGridView = frm.uctOptions.gridMain
        TypeInto(grid, grid.Rows(0).Cells("Name"), "Anna")
        frm.miSave.PerformClick()
        Assert.Contains("<Name>Anna</Name>", IO.File.ReadAllText(file.FullName))

        ' A file with its own schema, not in the repository, keeps it: reopened, the key is there.
        Dim own As New DataSet("Club")
        own.Tables.Add(MakeClub().Tables("Team").Copy())
        own.WriteXml(file.FullName, XmlWriteMode.WriteSchema)
        frm.miLastProject01.PerformClick()
        frm.miSave.PerformClick()
        frm.miLastProject01.PerformClick()
        Assert.Equal("TeamID", Data(frm).Tables("Team").PrimaryKey(0).ColumnName)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SaveAsWritesAndReopensTheNewFile()
        Dim file As FileInfo = Nothing
        Dim frm As frmMain = OpenClub(True, file)
        Dim target As String = Path.Combine(file.DirectoryName, "Copy.xml")
        AnswerFileDialog(target, AddressOf frm.miSaveAs.PerformClick)
        Assert.Contains("<Title>Math</Title>", IO.File.ReadAllText(target))
        Assert.Equal("TALRATRA XML-Editor - .\" & file.Directory.Name & "\Copy.xml", frm.Text)
        Assert.EndsWith("Copy.xml", frm.miLastProject01.Text)
        Assert.EndsWith("Club.xml", frm.miLastProject02.Text)
        Assert.Equal(5, frm.uctOptions.lvNavigation.Items.Count)
        frm.Dispose()
    End Sub

End Class
