''' <summary>
''' Two grid column types, one showing text and one showing check boxes, each remember the
''' DataColumn they display, the DataTable given with it and an optional key column, and hand these
''' back through IDataGridViewColumn. Both constructors set the header text and name from the
''' DataColumn and give the column a 30-pixel minimum width. Their read-only state depends only on
''' whether a key column was passed.
''' </summary>
Public Class clsDataGridViewTextColumn
    Inherits DataGridViewTextBoxColumn
    Implements IDataGridViewColumn

    Private mColumn As DataColumn
    Private mKeyColumn As DataColumn
    Private mTable As DataTable
    Public Sub New(ByVal Column As DataColumn, ByVal Table As DataTable, Optional ByVal KeyColumn As DataColumn = Nothing)
        mColumn = Column
        mKeyColumn = KeyColumn
        mTable = Table
        ' Column must not be Nothing, because its name is read here before anything else uses it.
        HeaderText = mColumn.ColumnName
        Me.Name = mColumn.ColumnName
        ' When a key column is given, the grid column is always read-only, whatever the
        ' DataColumn's own flag says; otherwise, editing follows that flag.
        If Not mKeyColumn Is Nothing Then
            Me.ReadOnly = True
        Else
            Me.ReadOnly = mColumn.ReadOnly
        End If
        MinimumWidth = 30
    End Sub

#Region "IDataGridViewColumn"
    Public ReadOnly Property Table() As System.Data.DataTable Implements IDataGridViewColumn.Table
        Get
            Return mTable
        End Get
    End Property

    Public ReadOnly Property Column() As System.Data.DataColumn Implements IDataGridViewColumn.Column
        Get
            Return mColumn
        End Get
    End Property

    Public ReadOnly Property KeyColumn() As System.Data.DataColumn Implements IDataGridViewColumn.KeyColumn
        Get
            Return mKeyColumn
        End Get
    End Property
#End Region


End Class

''' <summary>
''' Keeps the same fields, constructor rules and interface members as the text column, on a check
''' box base.
''' </summary>
Public Class clsDataGridViewCheckColumn
    Inherits DataGridViewCheckBoxColumn
    Implements IDataGridViewColumn

    Private mColumn As DataColumn
    Private mKeyColumn As DataColumn
    Private mTable As DataTable

    Public Sub New(ByVal Column As DataColumn, ByVal Table As DataTable, Optional ByVal KeyColumn As DataColumn = Nothing)
        mColumn = Column
        mKeyColumn = KeyColumn
        mTable = Table
        HeaderText = mColumn.ColumnName
        Me.Name = mColumn.ColumnName
        ' Same rule as the text column: a key column forces read-only.
        If Not mKeyColumn Is Nothing Then
            Me.ReadOnly = True
        Else
            Me.ReadOnly = mColumn.ReadOnly
        End If
        MinimumWidth = 30
    End Sub

#Region "IDataGridViewColumn"
    Public ReadOnly Property Table() As System.Data.DataTable Implements IDataGridViewColumn.Table
        Get
            Return mTable
        End Get
    End Property

    Public ReadOnly Property Column() As System.Data.DataColumn Implements IDataGridViewColumn.Column
        Get
            Return mColumn
        End Get
    End Property

    Public ReadOnly Property KeyColumn() As System.Data.DataColumn Implements IDataGridViewColumn.KeyColumn
        Get
            Return mKeyColumn
        End Get
    End Property
#End Region

End Class
