<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uctOptions
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainContainer = New System.Windows.Forms.SplitContainer()
        Me.lvNavigation = New System.Windows.Forms.ListView()
        Me.contGrid = New System.Windows.Forms.SplitContainer()
        Me.gridMain = New System.Windows.Forms.DataGridView()
        Me.gridDetail = New System.Windows.Forms.DataGridView()
        Me.mainContainer.Panel1.SuspendLayout()
        Me.mainContainer.Panel2.SuspendLayout()
        Me.mainContainer.SuspendLayout()
        Me.contGrid.Panel1.SuspendLayout()
        Me.contGrid.Panel2.SuspendLayout()
        Me.contGrid.SuspendLayout()
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainContainer
        '
        Me.mainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainContainer.Location = New System.Drawing.Point(0, 0)
        Me.mainContainer.Name = "mainContainer"
        '
        'mainContainer.Panel1
        '
        Me.mainContainer.Panel1.Controls.Add(Me.lvNavigation)
        '
        'mainContainer.Panel2
        '
        Me.mainContainer.Panel2.Controls.Add(Me.contGrid)
        Me.mainContainer.Size = New System.Drawing.Size(754, 482)
        Me.mainContainer.SplitterDistance = 164
        Me.mainContainer.TabIndex = 0
        '
        'lvNavigation
        '
        Me.lvNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvNavigation.HideSelection = False
        Me.lvNavigation.Location = New System.Drawing.Point(0, 0)
        Me.lvNavigation.Name = "lvNavigation"
        Me.lvNavigation.Size = New System.Drawing.Size(164, 482)
        Me.lvNavigation.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvNavigation.TabIndex = 0
        Me.lvNavigation.UseCompatibleStateImageBehavior = False
        Me.lvNavigation.View = System.Windows.Forms.View.List
        '
        'contGrid
        '
        Me.contGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.contGrid.Location = New System.Drawing.Point(0, 0)
        Me.contGrid.Name = "contGrid"
        Me.contGrid.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'contGrid.Panel1
        '
        Me.contGrid.Panel1.Controls.Add(Me.gridMain)
        '
        'contGrid.Panel2
        '
        Me.contGrid.Panel2.Controls.Add(Me.gridDetail)
        Me.contGrid.Size = New System.Drawing.Size(586, 482)
        Me.contGrid.SplitterDistance = 295
        Me.contGrid.TabIndex = 0
        '
        'gridMain
        '
        Me.gridMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMain.Location = New System.Drawing.Point(0, 0)
        Me.gridMain.Name = "gridMain"
        Me.gridMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridMain.Size = New System.Drawing.Size(586, 295)
        Me.gridMain.TabIndex = 0
        '
        'gridDetail
        '
        Me.gridDetail.AllowUserToAddRows = False
        Me.gridDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridDetail.Location = New System.Drawing.Point(0, 0)
        Me.gridDetail.MultiSelect = False
        Me.gridDetail.Name = "gridDetail"
        Me.gridDetail.Size = New System.Drawing.Size(586, 183)
        Me.gridDetail.TabIndex = 0
        Me.gridDetail.VirtualMode = True
        '
        'uctOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mainContainer)
        Me.Name = "uctOptions"
        Me.Size = New System.Drawing.Size(754, 482)
        Me.mainContainer.Panel1.ResumeLayout(False)
        Me.mainContainer.Panel2.ResumeLayout(False)
        Me.mainContainer.ResumeLayout(False)
        Me.contGrid.Panel1.ResumeLayout(False)
        Me.contGrid.Panel2.ResumeLayout(False)
        Me.contGrid.ResumeLayout(False)
        CType(Me.gridMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents contGrid As System.Windows.Forms.SplitContainer
    Friend WithEvents lvNavigation As System.Windows.Forms.ListView
    Friend WithEvents gridMain As System.Windows.Forms.DataGridView
    Friend WithEvents gridDetail As System.Windows.Forms.DataGridView

End Class
