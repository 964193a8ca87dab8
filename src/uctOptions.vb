' Loads a DataSet from an XML settings file, lists its tables, and edits the chosen table in a
' master grid with an optional detail grid. Loading reads a schema first, from the repository if a
' matching XSD exists there and otherwise from the file, then reads the data; SaveData writes it
' back with or without that schema. Selecting a table decides from its relations whether the
' detail is a bound 1-to-N child view or an N-to-M view built in virtual mode from the link table
' and its second parent, and gridMain_RowEnter then filters that detail for each master row.
' mRelationType and mOnFill are shared by the handlers, and gridDetail's handlers skip their work
' while mOnFill is set during refills. SetSplitterPosition has to run once layout is done, since
' splitter moves are only stored after it.
Imports System.IO

Public Class uctOptions
    ''' <summary>
    ''' Set by LoadData and used by SaveData when no other file is given.
    ''' </summary>
    Private mSettingsFile As FileInfo
    ''' <summary>
    ''' Holds every table shown in the navigation list; each LoadData of an existing file replaces
    ''' it with a new DataSet.
    ''' </summary>
    Private mTypeSettings As DataSet

    ''' <summary>
    ''' The table shown in gridMain, chosen by the navigation list selection.
    ''' </summary>
    Private mMainTable As DataTable
    ''' <summary>
    ''' The only child relation of mMainTable, or Nothing when the table has no child relation or
    ''' more than one.
    ''' </summary>
    Private mMainDetailRelation As DataRelation

    ''' <summary>
    ''' Used only for N-to-M: the detail table's second parent relation, whose parent table supplies
    ''' extra detail columns.
    ''' </summary>
    Private mDetailParentRelation As DataRelation
    Private mDetailParentTable As DataTable
    Private mDetailView As DataView 'nur das aktuell gültige Detailview
    ''' <summary>
    ''' True only when the loaded file carried a schema of its own; SaveData then writes the schema
    ''' with the data.
    ''' </summary>
    Private mSchemaInline As Boolean = False
    ''' <summary>
    ''' Set while the detail grid is rebuilt or resized, so gridDetail's CellValueNeeded,
    ''' DoubleClick and RowEnter handlers do nothing meanwhile.
    ''' </summary>
    Private mOnFill As Boolean = False

    ''' <summary>
    ''' Chosen when a table is selected and decides how InitDetailGrid, RowEnter and gridDetail's
    ''' handlers fill and edit the detail.
    ''' </summary>
    Private mRelationType As RelationType = RelationType.None
    Public Enum RelationType
        None
        NtoM
        ONEtoN
    End Enum
    ''' <summary>
    ''' Stays True until SetSplitterPosition runs, so splitter moves made during layout do not
    ''' overwrite the stored position.
    ''' </summary>
    Private IsLoading As Boolean = True

    ''' <summary>
    ''' loads the datatable from the xml file and display it in the grid
    ''' </summary>
    ''' <param name="SettingsFile"></param>
    Public Sub LoadData(ByVal SettingsFile As FileInfo)
        ' If the file does not exist, only mSettingsFile changes; the DataSet and the navigation
        ' list keep their previous content.
        mSettingsFile = SettingsFile
        If mSettingsFile.Exists Then
            mTypeSettings = New DataSet
            ' Only the schema is read first, to learn the DataSet's namespace.
            mTypeSettings.ReadXmlSchema(mSettingsFile.FullName)
            Dim uri As String = mTypeSettings.Namespace
            uri = uri.Replace("http://tempuri.org/", "")
            ' The namespace minus its fixed URI prefix is taken as a file name in the repository
            ' folder; a namespace of that prefix plus "a.xsd" gives Path.Combine(XSDRepository,
            ' "a.xsd").
            uri = Path.Combine(My.Settings.XSDRepository, uri)

            Dim schema As New FileInfo(uri)
            ' When the repository has that schema, a fresh DataSet built from it replaces the
            ' file's own tables, keys and relations.
            If schema.Exists Then
                'load schema instead
                mTypeSettings = New DataSet
                mTypeSettings.ReadXmlSchema(uri)
            End If

            Dim fs As FileStream = mSettingsFile.Open(FileMode.Open)
            Try
                ' The data is read into the schema loaded above; ReadSchema mode also applies any
                ' schema written inline in the file.
                mTypeSettings.ReadXml(fs, XmlReadMode.ReadSchema)
            Finally
                fs.Close()
            End Try
            ' A schema of the file's own, and not the repository's, is written back by SaveData.
            Dim inline As New DataSet
            ' The file is read again into an empty DataSet; in ReadSchema mode tables appear only
            ' from an inline schema, so a count above zero marks one. With a repository schema
            ' this step is skipped and mSchemaInline stays False.
            If Not schema.Exists Then inline.ReadXml(mSettingsFile.FullName, XmlReadMode.ReadSchema)
            mSchemaInline = inline.Tables.Count > 0

            'find out the datatables for navigation
            lvNavigation.Items.Clear()
            Dim tbl As DataTable
            For Each tbl In mTypeSettings.Tables
                ' Items hold table names only; the selection handler looks the table up again by
                ' that name.
                lvNavigation.Items.Add(tbl.TableName)
            Next
            If lvNavigation.Items.Count > 0 Then
                ' Selecting the first item raises SelectedIndexChanged, which fills both grids.
                lvNavigation.Items(0).Selected = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' the datatable is updated from the grid
    ''' </summary>
    Public Sub SaveData(Optional ByVal SettingsFile As FileInfo = Nothing)
        ' Commits a pending cell edit so its value is in the DataTable before writing.
        gridMain.EndEdit()
        Dim fInfo As FileInfo
        fInfo = mSettingsFile
        If SettingsFile IsNot Nothing Then
            ' A given file overrides the target for this save only; mSettingsFile is left
            ' unchanged.
            fInfo = SettingsFile
        End If
        If fInfo IsNot Nothing Then

            ' FileMode.Create replaces any existing content of the file.
            Dim fs As FileStream = fInfo.Open(FileMode.Create)
            Try
                mTypeSettings.WriteXml(fs, If(mSchemaInline, XmlWriteMode.WriteSchema, XmlWriteMode.IgnoreSchema))
            Finally
                fs.Close()
            End Try
        End If
    End Sub

    Private Sub lvNavigation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvNavigation.SelectedIndexChanged
        If lvNavigation.SelectedItems.Count > 0 Then
            Dim tName As String = lvNavigation.SelectedItems(0).Text
            If mTypeSettings.Tables.Contains(tName) Then
                mMainTable = mTypeSettings.Tables(tName)
                ' A detail grid is shown only when the table has exactly one child relation.
                If mMainTable.ChildRelations.Count = 1 Then '1 to N
                    mMainDetailRelation = mMainTable.ChildRelations(0)
                    mRelationType = RelationType.ONEtoN
                    Dim dt As DataTable = mMainDetailRelation.ChildTable
                    ' A detail table with exactly two parent relations is treated as a link table:
                    ' the relation other than the master one leads to the second parent.
                    If dt.ParentRelations.Count = 2 Then 'this datatable is also the detail in an m-n relation
                        Dim relation As DataRelation
                        For Each relation In dt.ParentRelations
                            If relation.RelationName <> mMainDetailRelation.RelationName Then
                                'there is another relation to the detail, so it may be an N to M
                                mDetailParentRelation = relation
                                mDetailParentTable = relation.ParentTable
                                mRelationType = RelationType.NtoM
                                Exit For
                            End If
                        Next
                    End If
                    mOnFill = True
                    ' The old view belongs to the previous table, so it is dropped before the
                    ' detail grid is rebuilt.
                    mDetailView = Nothing
                    InitDetailGrid()
                    mOnFill = False
                    contGrid.Panel2Collapsed = False
                Else
                    mRelationType = RelationType.None
                    ' With no single child relation the detail grid is unbound, emptied and its
                    ' panel hidden.
                    gridDetail.DataSource = Nothing
                    gridDetail.Columns.Clear()
                    mMainDetailRelation = Nothing
                    mDetailView = Nothing
                    contGrid.Panel2Collapsed = True
                End If
                gridMain.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
                ' A new DataView is bound on each selection; gridMain_RowEnter then filters the
                ' detail for the current master row.
                gridMain.DataSource = New DataView(mMainTable)
                Dim col As DataGridViewColumn
                For Each col In gridMain.Columns
                    ' Programmatic sorting lets Ctrl+header click select a column. Plain header
                    ' clicks sort through gridMain_MouseClick.
                    col.SortMode = DataGridViewColumnSortMode.Programmatic
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prepares gridDetail for mRelationType and does nothing for None. For 1-to-N it clears
    ''' columns so the bound view in gridMain_RowEnter creates them; for N-to-M it switches to
    ''' virtual mode and builds columns from the link table and the second parent, whose values come
    ''' from gridDetail_CellValueNeeded.
    ''' </summary>
    Private Sub InitDetailGrid()
        Select Case mRelationType
            Case RelationType.ONEtoN
                gridDetail.VirtualMode = False
                gridDetail.Columns.Clear()
                gridDetail.AllowUserToAddRows = True
            Case RelationType.NtoM
                gridDetail.Columns.Clear()
                gridDetail.DataSource = Nothing
                gridDetail.AllowUserToAddRows = False
                gridDetail.VirtualMode = True

                'now for the N-N relation

                'fill detail table columns
                Dim col As DataColumn
                ' Each link-table column has no key column, so CellValueNeeded reads it directly
                ' from the link row.
                For Each col In mMainDetailRelation.ChildTable.Columns
                    If col.DataType Is GetType(Boolean) Then
                        gridDetail.Columns.Add(New clsDataGridViewCheckColumn(col, mMainDetailRelation.ChildTable, Nothing))
                    Else
                        gridDetail.Columns.Add(New clsDataGridViewTextColumn(col, mMainDetailRelation.ChildTable, Nothing))
                    End If
                Next

                'fill parent datatable columnns that are childtables in the detail
                For Each col In mDetailParentRelation.ParentTable.Columns
                    ' The parent's key column is skipped because the link table already shows that
                    ' value; the other columns carry the link's foreign key column so
                    ' CellValueNeeded can find the parent row.
                    If col.ColumnName <> mDetailParentRelation.ParentColumns(0).ColumnName Then
                        If col.DataType Is GetType(Boolean) Then
                            gridDetail.Columns.Add(New clsDataGridViewCheckColumn(col, mDetailParentTable, mDetailParentRelation.ChildColumns(0)))
                        Else
                            gridDetail.Columns.Add(New clsDataGridViewTextColumn(col, mDetailParentTable, mDetailParentRelation.ChildColumns(0)))
                        End If
                    End If
                Next

        End Select
    End Sub
    Private Sub gridMain_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gridMain.CellBeginEdit
        ' Mono's grid begins editing on Ctrl+C and Ctrl+V too; those keys belong to gridMain_KeyDown.
        If ModifierKeys = Keys.Control Then
            e.Cancel = True
            Exit Sub
        End If
        ' When the master table is itself a child, editing a column that is a relation's key under
        ' the same name in both tables opens frmSelect over the parent table, and the chosen row's
        ' key value is written into the cell.
        Dim cName As String = gridMain.Columns(e.ColumnIndex).Name
        Dim relation As DataRelation
        If mMainTable.ParentRelations.Count > 0 Then

            'relations are Youth to Association and K2 to Reiter
            'so the user can select an association from the parent datatable
            'and there is created a new child in the child datatable

            For Each relation In mMainTable.ParentRelations
                Dim childCol As DataColumn = relation.ChildColumns(0)
                If childCol.ColumnName = cName AndAlso childCol.ColumnName = relation.ParentColumns(0).ColumnName Then
                    Dim fSelect As New frmSelect
                    fSelect.Init(New DataView(relation.ParentTable))
                    Dim ret As DialogResult = fSelect.ShowDialog()
                    If ret = Windows.Forms.DialogResult.OK Then
                        gridMain.Rows(e.RowIndex).Cells(childCol.ColumnName).Value = fSelect.SelectedRow.Item(relation.ParentColumns(0).ColumnName)
                    End If
                End If
            Next
            Try
                ' Pushes the edited row into the DataTable through the binding; an exception here
                ' leaves the grid as it is.
                BindingContext(gridMain.DataSource).EndCurrentEdit()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' A mouse click carries no modifier state, so KeyDown and KeyUp record whether Ctrl is held.
    ''' </summary>
    Private ControlKeyPressed As Boolean = False
    ''' <summary>
    ''' Ctrl+click on a column header switches to column selection and selects that column, and
    ''' Ctrl+click on a row header returns to row selection. A plain header click sorts: the first
    ''' click on a column sorts ascending and later clicks alternate, so three clicks give
    ''' ascending, descending, ascending.
    ''' </summary>
    Private Sub gridMain_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridMain.MouseClick
        ' Mono raises CellClick for no header, so the clicked cell or header is found here.
        Dim hit As DataGridView.HitTestInfo = gridMain.HitTest(e.X, e.Y)
        If ControlKeyPressed Then
            If hit.RowIndex = -1 Then 'Column > select Columns
                gridMain.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
                If gridMain.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect And hit.ColumnIndex > -1 Then
                    gridMain.Columns(hit.ColumnIndex).Selected = True
                End If
            ElseIf hit.ColumnIndex = -1 Then 'set back 
                gridMain.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            End If
        Else
            gridMain.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            If hit.ColumnIndex > -1 And hit.RowIndex = -1 Then
                Dim col As DataGridViewColumn = gridMain.Columns(hit.ColumnIndex)
                If gridMain.SortedColumn Is col Then
                    If gridMain.SortOrder = SortOrder.Ascending Then
                        gridMain.Sort(col, System.ComponentModel.ListSortDirection.Descending)
                    Else
                        gridMain.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
                    End If
                Else
                    gridMain.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the grid's data error in a message box titled with FORM_TITEL.
    ''' </summary>
    Private Sub gridMain_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gridMain.DataError
        MsgBox(e.Exception.Message, , modConstants.FORM_TITEL)
        e.Cancel = True
    End Sub
    Private Sub gridMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridMain.KeyDown
        ' Keeps the Ctrl state for gridMain_MouseClick.
        ControlKeyPressed = e.Control
        ' The copy format is set here, then the selection is copied, as Mono's grid has no Ctrl+C of
        ' its own. Row copies omit headers, and column copies include them.
        If e.Control And e.KeyCode = Keys.C Then
            If gridMain.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect Then
                gridMain.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            Else
                gridMain.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            End If
            Dim content As DataObject = gridMain.GetClipboardContent
            If content IsNot Nothing Then Clipboard.SetDataObject(content)
        ElseIf e.Control And e.KeyCode = Keys.V Then
            ' Pasting works only with exactly one selected row, and only when that row is the new
            ' row; otherwise nothing happens.
            If gridMain.SelectedRows.Count <> 1 Then Exit Sub
            Dim row As DataGridViewRow = gridMain.SelectedRows(0)
            If row.IsNewRow Then 'paste after last row
                Dim cliptext As String = Clipboard.GetText
                ' Clipboard lines may end in CR+LF or CR alone; blank lines are skipped.
                For Each textrow As String In cliptext.Replace(vbCrLf, vbCr).Split(vbCr)
                    If textrow.Trim <> "" Then
                        Dim values() As String = textrow.Split(vbTab)
                        ' Each line must have one tab-separated value per grid column. With three
                        ' columns "1<Tab>A<Tab>B" adds a row, while "1<Tab>A" shows the error
                        ' message and is skipped.
                        If values.GetLength(0) = gridMain.Columns.Count Then
                            Try
                                ' The values go to the columns by position and are converted by
                                ' the DataTable; a conversion or key error is shown and the next
                                ' line is tried.
                                mMainTable.Rows.Add(values)
                            Catch ex As Exception
                                MsgBox(ex.Message, , modConstants.FORM_TITEL)
                            End Try
                        Else
                            MsgBox(My.Resources.CopyPaste_Error)
                        End If
                    End If
                Next
                ' Binding to the table itself replaces the DataView set on selection, so the added
                ' rows appear.
                gridMain.DataSource = mMainTable
                ' Rebinding makes new columns with automatic sorting, so they are set back as above.
                For Each col As DataGridViewColumn In gridMain.Columns
                    col.SortMode = DataGridViewColumnSortMode.Programmatic
                Next
            End If
        End If
    End Sub
    Private Sub gridMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridMain.KeyUp
        ' Releasing Ctrl clears the flag used by gridMain_MouseClick.
        ControlKeyPressed = e.Control
    End Sub
    Private Sub gridMain_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridMain.RowEnter
        Dim row As DataGridViewRow = gridMain.Rows(e.RowIndex)
        If row.IsNewRow Then
            If mMainTable.Columns.Contains("ID") Then
                ' The new ID is the grid row count including the new row. For example, with 5 rows
                ' plus the new row it becomes "6". Mono's grid adds the data row for the new row only
                ' after RowEnter, so the ID goes in as the column's default value.
                Dim new_id As String = gridMain.Rows.Count 'for new row set new ID
                mMainTable.Columns("ID").DefaultValue = new_id
            End If
        End If
        ' For tables with a detail, mDetailView is rebuilt to hold the child rows whose link
        ' column equals the master row's key.
        If mRelationType <> RelationType.None Then
            Dim val As String
            If Not row.IsNewRow Then
                val = row.Cells(mMainDetailRelation.ParentColumns(0).ColumnName).Value
            Else
                val = -23434
            End If
            Dim dt As DataTable = mMainDetailRelation.ChildTable
            Dim col As DataColumn = mMainDetailRelation.ChildColumns(0)
            mDetailView = New DataView(dt)
            If col.DataType Is GetType(String) Then
                ' Text keys are quoted with inner quotes doubled, so a key O'Neil gives the filter
                ' Col= 'O''Neil'.
                mDetailView.RowFilter = col.ColumnName & "= '" & Replace(val, "'", "''") & "'"
            Else
                ' Non-text keys go into the filter unquoted.
                mDetailView.RowFilter = col.ColumnName & "=" & val
            End If
            If mRelationType = RelationType.NtoM Then
                mOnFill = True
                gridDetail.RowCount = 1
                ' Setting the count to 1 first makes the virtual grid drop its old rows; the final
                ' count has one extra empty row for adding links by double-click, so two links
                ' give three rows and no links give one.
                gridDetail.RowCount = Math.Max(mDetailView.Count + 1, 1)
                mOnFill = False
            Else
                ' For 1-to-N the filtered view is bound directly and the grid creates its columns
                ' from it.
                gridDetail.DataSource = mDetailView
            End If
        End If
    End Sub
    ''' <summary>
    ''' In N-to-M the grid is not bound, so an edited value is written to the link row at the same
    ''' index in mDetailView, for columns whose data column is not read-only; a failing write is
    ''' shown in a message box.
    ''' </summary>
    Private Sub gridDetail_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDetail.CellValueChanged
        If mRelationType = RelationType.NtoM Then
            Dim col As IDataGridViewColumn = gridDetail.Columns(e.ColumnIndex)
            Dim row As DataGridViewRow = gridDetail.Rows(e.RowIndex)
            If col.Column.ReadOnly = False Then
                Try
                    mDetailView.Item(e.RowIndex).Row.Item(col.Column.ColumnName) = row.Cells(col.Column.ColumnName).EditedFormattedValue
                Catch ex As Exception
                    MsgBox(ex.Message, , modConstants.FORM_TITEL)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Supplies cell values in virtual mode, except while mOnFill is set. Rows past the view's
    ''' count, such as the extra last row, stay empty. A column with a key column reads the link
    ''' row's foreign key, finds the parent row by its primary key with Rows.Find, and shows that
    ''' row's value, or nothing if no parent row matches.
    ''' </summary>
    Private Sub gridDetail_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gridDetail.CellValueNeeded
        If mRelationType = RelationType.NtoM And mOnFill = False Then
            If mDetailView.Count > 0 And e.RowIndex < mDetailView.Count Then
                Dim col As IDataGridViewColumn = gridDetail.Columns(e.ColumnIndex)
                If col.KeyColumn Is Nothing Then
                    e.Value = mDetailView.Item(e.RowIndex).Row.Item(col.Column.ColumnName)
                Else
                    Dim row As DataRow = col.Table.Rows.Find(mDetailView.Item(e.RowIndex).Row.Item(col.KeyColumn.ColumnName))
                    If row IsNot Nothing Then
                        e.Value = row.Item(col.Column.ColumnName)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reports the detail grid's data error in a message box titled with FORM_TITEL.
    ''' </summary>
    Private Sub gridDetail_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gridDetail.DataError
        MsgBox(e.Exception.Message, , modConstants.FORM_TITEL)
    End Sub
    ''' <summary>
    ''' In N-to-M, a double-click on the last row lets the user pick a second-parent row not yet
    ''' linked to the current master row and adds a link row for it.
    ''' </summary>
    Private Sub gridDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDetail.DoubleClick
        Dim row As DataGridViewRow = gridDetail.CurrentRow
        If row.Index = gridDetail.Rows.Count - 1 And mOnFill = False Then
            If mRelationType = RelationType.NtoM Then
                Dim fSelect As New frmSelect
                Dim targetView As New DataView(mDetailParentTable)
                Dim fieldname As String = mDetailParentRelation.ChildColumns(0).ColumnName
                Dim targetField As String = mDetailParentRelation.ParentColumns(0).ColumnName
                Dim drow As DataRow
                ' Every linked key is excluded with an AND chain, so numeric keys 2 and 5 give the
                ' filter "ID <> 2 AND ID <> 5".
                For Each drow In mDetailView.ToTable.Rows
                    Dim value As String = drow.Item(fieldname)
                    If mDetailParentTable.Columns(targetField).DataType Is GetType(String) Then
                        ' Text keys are quoted as in gridMain_RowEnter.
                        value = "'" & Replace(value, "'", "''") & "'"
                    End If
                    If targetView.RowFilter = "" Then
                        targetView.RowFilter = targetField & " <> " & value
                    Else
                        targetView.RowFilter = targetView.RowFilter & " AND " & targetField & " <> " & value
                    End If
                Next
                fSelect.Init(targetView)
                Dim ret As DialogResult = fSelect.ShowDialog()
                If ret = Windows.Forms.DialogResult.OK Then
                    Dim row1 As DataRow = mDetailView.Table.NewRow()
                    ' The new link row takes the master key from the current master row and the
                    ' chosen parent's key; once added to the table, the filtered view includes it.
                    row1.Item(mMainDetailRelation.ChildColumns(0).ColumnName) = gridMain.CurrentRow.Cells(mMainDetailRelation.ParentColumns(0).ColumnName).Value
                    row1.Item(fieldname) = fSelect.SelectedRow.Item(targetField)
                    mDetailView.Table.Rows.Add(row1)
                    gridDetail.Refresh()
                    Dim currentCell As Point = gridDetail.CurrentCellAddress
                    ' The virtual rows are rebuilt as in gridMain_RowEnter, then the cell at the
                    ' previous address is selected again.
                    mOnFill = True
                    gridDetail.RowCount = 1
                    gridDetail.RowCount = Math.Max(mDetailView.Count + 1, 1)
                    mOnFill = False
                    gridDetail.Rows.Item(currentCell.Y).Cells.Item(currentCell.X).Selected = True
                End If
            End If
        End If
    End Sub
    Private Sub gridDetail_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDetail.RowEnter
        ' When the new row is entered, its foreign key is prefilled from the current master row,
        ' as the column's default value for the data row that the grid adds after RowEnter.
        If e.RowIndex = gridDetail.Rows.Count - 1 And mOnFill = False Then
            ' Only 1-to-N needs this; N-to-M links are added by double-click.
            If mRelationType = RelationType.ONEtoN Then
                Dim id As String = gridMain.CurrentRow.Cells(mMainDetailRelation.ParentColumns(0).ColumnName).Value
                ' The default stays on the column afterwards, so it applies to any later row added
                ' to the child table until another new row is entered.
                mMainDetailRelation.ChildColumns(0).DefaultValue = id
            End If
        End If
    End Sub
    Private Sub gridDetail_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gridDetail.UserDeletedRow
    End Sub
    ''' <summary>
    ''' In N-to-M the grid rows are not bound, so the link DataRow is found by the child table's
    ''' primary key, read from the grid cells by column name, and deleted. With no primary key,
    ''' nothing is deleted.
    ''' </summary>
    Private Sub gridDetail_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles gridDetail.UserDeletingRow
        If mRelationType = RelationType.NtoM Then
            Dim pk As ArrayList = New ArrayList
            Dim col As DataColumn
            For Each col In mMainDetailRelation.ChildTable.PrimaryKey
                pk.Add(e.Row.Cells(col.ColumnName).Value)
            Next
            If pk.Count > 0 Then
                Dim drow As DataRow = mMainDetailRelation.ChildTable.Rows.Find(pk.ToArray)
                If drow IsNot Nothing Then
                    drow.Delete()
                End If
            End If
        End If
    End Sub
    Private Sub gridDetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridDetail.KeyDown
        ' Mono's grid removes the selected rows on Delete without raising UserDeletingRow.
        If e.KeyCode = Keys.Delete Then
            ' Each selected row is passed to the same deletion logic as UserDeletingRow.
            For Each row As DataGridViewRow In gridDetail.SelectedRows
                gridDetail_UserDeletingRow(sender, New DataGridViewRowCancelEventArgs(row))
            Next
        End If
    End Sub

    Private Sub mainContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles mainContainer.SplitterMoved
        ' The position is stored only after SetSplitterPosition has applied the saved one.
        If Not IsLoading Then
            My.Settings.FormMain_Splitter = mainContainer.SplitterDistance
        End If
    End Sub

    Public Sub SetSplitterPosition()
        ' Applies the stored splitter position and only then allows later moves to be saved.
        mainContainer.SplitterDistance = My.Settings.FormMain_Splitter
        IsLoading = False
    End Sub

End Class
