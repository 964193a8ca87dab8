<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mainMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.miOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.miSave = New System.Windows.Forms.ToolStripMenuItem
        Me.miSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.miSeperator1 = New System.Windows.Forms.ToolStripSeparator
        Me.miLastProject01 = New System.Windows.Forms.ToolStripMenuItem
        Me.miLastProject02 = New System.Windows.Forms.ToolStripMenuItem
        Me.miLastProject03 = New System.Windows.Forms.ToolStripMenuItem
        Me.miLastProject04 = New System.Windows.Forms.ToolStripMenuItem
        Me.miLastProject05 = New System.Windows.Forms.ToolStripMenuItem
        Me.miSeperator2 = New System.Windows.Forms.ToolStripSeparator
        Me.miClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExtra = New System.Windows.Forms.ToolStripMenuItem
        Me.miOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.miUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.miSeperator3 = New System.Windows.Forms.ToolStripSeparator
        Me.miAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.uctOptions = New Talratra.XMLEditor.uctOptions
        Me.mainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu
        '
        Me.mainMenu.AccessibleDescription = Nothing
        Me.mainMenu.AccessibleName = Nothing
        resources.ApplyResources(Me.mainMenu, "mainMenu")
        Me.mainMenu.BackgroundImage = Nothing
        Me.mainMenu.Font = Nothing
        Me.mainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuExtra, Me.mnuInfo})
        Me.mainMenu.Name = "mainMenu"
        '
        'mnuFile
        '
        Me.mnuFile.AccessibleDescription = Nothing
        Me.mnuFile.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        Me.mnuFile.BackgroundImage = Nothing
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miOpen, Me.miSave, Me.miSaveAs, Me.miSeperator1, Me.miLastProject01, Me.miLastProject02, Me.miLastProject03, Me.miLastProject04, Me.miLastProject05, Me.miSeperator2, Me.miClose})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.ShortcutKeyDisplayString = Nothing
        '
        'miOpen
        '
        Me.miOpen.AccessibleDescription = Nothing
        Me.miOpen.AccessibleName = Nothing
        resources.ApplyResources(Me.miOpen, "miOpen")
        Me.miOpen.BackgroundImage = Nothing
        Me.miOpen.Name = "miOpen"
        Me.miOpen.ShortcutKeyDisplayString = Nothing
        '
        'miSave
        '
        Me.miSave.AccessibleDescription = Nothing
        Me.miSave.AccessibleName = Nothing
        resources.ApplyResources(Me.miSave, "miSave")
        Me.miSave.BackgroundImage = Nothing
        Me.miSave.Name = "miSave"
        Me.miSave.ShortcutKeyDisplayString = Nothing
        '
        'miSaveAs
        '
        Me.miSaveAs.AccessibleDescription = Nothing
        Me.miSaveAs.AccessibleName = Nothing
        resources.ApplyResources(Me.miSaveAs, "miSaveAs")
        Me.miSaveAs.BackgroundImage = Nothing
        Me.miSaveAs.Name = "miSaveAs"
        Me.miSaveAs.ShortcutKeyDisplayString = Nothing
        '
        'miSeperator1
        '
        Me.miSeperator1.AccessibleDescription = Nothing
        Me.miSeperator1.AccessibleName = Nothing
        resources.ApplyResources(Me.miSeperator1, "miSeperator1")
        Me.miSeperator1.Name = "miSeperator1"
        '
        'miLastProject01
        '
        Me.miLastProject01.AccessibleDescription = Nothing
        Me.miLastProject01.AccessibleName = Nothing
        resources.ApplyResources(Me.miLastProject01, "miLastProject01")
        Me.miLastProject01.BackgroundImage = Nothing
        Me.miLastProject01.Name = "miLastProject01"
        Me.miLastProject01.ShortcutKeyDisplayString = Nothing
        '
        'miLastProject02
        '
        Me.miLastProject02.AccessibleDescription = Nothing
        Me.miLastProject02.AccessibleName = Nothing
        resources.ApplyResources(Me.miLastProject02, "miLastProject02")
        Me.miLastProject02.BackgroundImage = Nothing
        Me.miLastProject02.Name = "miLastProject02"
        Me.miLastProject02.ShortcutKeyDisplayString = Nothing
        '
        'miLastProject03
        '
        Me.miLastProject03.AccessibleDescription = Nothing
        Me.miLastProject03.AccessibleName = Nothing
        resources.ApplyResources(Me.miLastProject03, "miLastProject03")
        Me.miLastProject03.BackgroundImage = Nothing
        Me.miLastProject03.Name = "miLastProject03"
        Me.miLastProject03.ShortcutKeyDisplayString = Nothing
        '
        'miLastProject04
        '
        Me.miLastProject04.AccessibleDescription = Nothing
        Me.miLastProject04.AccessibleName = Nothing
        resources.ApplyResources(Me.miLastProject04, "miLastProject04")
        Me.miLastProject04.BackgroundImage = Nothing
        Me.miLastProject04.Name = "miLastProject04"
        Me.miLastProject04.ShortcutKeyDisplayString = Nothing
        '
        'miLastProject05
        '
        Me.miLastProject05.AccessibleDescription = Nothing
        Me.miLastProject05.AccessibleName = Nothing
        resources.ApplyResources(Me.miLastProject05, "miLastProject05")
        Me.miLastProject05.BackgroundImage = Nothing
        Me.miLastProject05.Name = "miLastProject05"
        Me.miLastProject05.ShortcutKeyDisplayString = Nothing
        '
        'miSeperator2
        '
        Me.miSeperator2.AccessibleDescription = Nothing
        Me.miSeperator2.AccessibleName = Nothing
        resources.ApplyResources(Me.miSeperator2, "miSeperator2")
        Me.miSeperator2.Name = "miSeperator2"
        '
        'miClose
        '
        Me.miClose.AccessibleDescription = Nothing
        Me.miClose.AccessibleName = Nothing
        resources.ApplyResources(Me.miClose, "miClose")
        Me.miClose.BackgroundImage = Nothing
        Me.miClose.Name = "miClose"
        Me.miClose.ShortcutKeyDisplayString = Nothing
        '
        'mnuExtra
        '
        Me.mnuExtra.AccessibleDescription = Nothing
        Me.mnuExtra.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuExtra, "mnuExtra")
        Me.mnuExtra.BackgroundImage = Nothing
        Me.mnuExtra.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miOptions})
        Me.mnuExtra.Name = "mnuExtra"
        Me.mnuExtra.ShortcutKeyDisplayString = Nothing
        '
        'miOptions
        '
        Me.miOptions.AccessibleDescription = Nothing
        Me.miOptions.AccessibleName = Nothing
        resources.ApplyResources(Me.miOptions, "miOptions")
        Me.miOptions.BackgroundImage = Nothing
        Me.miOptions.Name = "miOptions"
        Me.miOptions.ShortcutKeyDisplayString = Nothing
        '
        'mnuInfo
        '
        Me.mnuInfo.AccessibleDescription = Nothing
        Me.mnuInfo.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuInfo, "mnuInfo")
        Me.mnuInfo.BackgroundImage = Nothing
        Me.mnuInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miUpdate, Me.miSeperator3, Me.miAbout})
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.ShortcutKeyDisplayString = Nothing
        '
        'miUpdate
        '
        Me.miUpdate.AccessibleDescription = Nothing
        Me.miUpdate.AccessibleName = Nothing
        resources.ApplyResources(Me.miUpdate, "miUpdate")
        Me.miUpdate.BackgroundImage = Nothing
        Me.miUpdate.Name = "miUpdate"
        Me.miUpdate.ShortcutKeyDisplayString = Nothing
        '
        'miSeperator3
        '
        Me.miSeperator3.AccessibleDescription = Nothing
        Me.miSeperator3.AccessibleName = Nothing
        resources.ApplyResources(Me.miSeperator3, "miSeperator3")
        Me.miSeperator3.Name = "miSeperator3"
        '
        'miAbout
        '
        Me.miAbout.AccessibleDescription = Nothing
        Me.miAbout.AccessibleName = Nothing
        resources.ApplyResources(Me.miAbout, "miAbout")
        Me.miAbout.BackgroundImage = Nothing
        Me.miAbout.Name = "miAbout"
        Me.miAbout.ShortcutKeyDisplayString = Nothing
        '
        'uctOptions
        '
        Me.uctOptions.AccessibleDescription = Nothing
        Me.uctOptions.AccessibleName = Nothing
        resources.ApplyResources(Me.uctOptions, "uctOptions")
        Me.uctOptions.BackgroundImage = Nothing
        Me.uctOptions.Font = Nothing
        Me.uctOptions.Name = "uctOptions"
        '
        'frmMain
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.uctOptions)
        Me.Controls.Add(Me.mainMenu)
        Me.Font = Nothing
        Me.Icon = Nothing
        Me.MainMenuStrip = Me.mainMenu
        Me.Name = "frmMain"
        Me.mainMenu.ResumeLayout(False)
        Me.mainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSeperator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uctOptions As Talratra.XMLEditor.uctOptions
    Friend WithEvents miSeperator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miLastProject01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLastProject02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLastProject03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLastProject04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLastProject05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExtra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSeperator3 As System.Windows.Forms.ToolStripSeparator
End Class
