<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gridSelect = New System.Windows.Forms.DataGridView
        CType(Me.gridSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridSelect
        '
        Me.gridSelect.AllowUserToAddRows = False
        Me.gridSelect.AllowUserToDeleteRows = False
        Me.gridSelect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridSelect.Location = New System.Drawing.Point(0, 0)
        Me.gridSelect.MultiSelect = False
        Me.gridSelect.Name = "gridSelect"
        Me.gridSelect.ReadOnly = True
        Me.gridSelect.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridSelect.Size = New System.Drawing.Size(620, 430)
        Me.gridSelect.TabIndex = 0
        '
        'frmSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 430)
        Me.Controls.Add(Me.gridSelect)
        Me.Name = "frmSelect"
        Me.Text = "frmSelect"
        CType(Me.gridSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridSelect As System.Windows.Forms.DataGridView

End Class
