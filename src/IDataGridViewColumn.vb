''' <summary>
''' Grid column that is bound to a data table, a data column and a key column.
''' </summary>
Public Interface IDataGridViewColumn
    ReadOnly Property Table() As System.Data.DataTable
    ReadOnly Property Column() As System.Data.DataColumn
    ''' <summary>
    ''' Column whose values identify each row of Table.
    ''' </summary>
    ReadOnly Property KeyColumn() As System.Data.DataColumn
End Interface
