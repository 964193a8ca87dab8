Public Class frmSelect

    ' selection set
    Private mSelectedRow As DataRow
    Private mView As DataView

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.TALRATRA_ICON

    End Sub


    ''' <summary>
    ''' Call Init before showing the form, because the double-click handler reads rows through this
    ''' view.
    ''' </summary>
    Public Sub Init(ByVal View As DataView)

        ' init
        mView = View

        ' define grid
        gridSelect.DataSource = View

        ' default result: cancel
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub gridSelect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridSelect.DoubleClick

        ' clicked onto grid
        If Not gridSelect.CurrentRow Is Nothing Then
            ' The grid is bound to the view and sorts through it, so the grid row index matches
            ' the view index.
            mSelectedRow = mView(gridSelect.CurrentRow.Index).Row
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' This stays Nothing unless a row was double-clicked.
    ''' </summary>
    Public ReadOnly Property SelectedRow() As DataRow
        Get
            SelectedRow = mSelectedRow
        End Get
    End Property

End Class
