''' <summary>
''' Edits the XSDRepository user setting through a folder picker. The constructor loads the stored
''' value into the text box, browsing changes only the text box, and only OK copies the text back to
''' My.Settings and saves it; Cancel closes without saving.
''' </summary>
Public Class frmOptions

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.TALRATRA_ICON

        ' init dialog
        Me.txtXSDRepository.Text = My.Settings.XSDRepository

    End Sub

    Private Sub btnXSDRepository_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnXSDRepository.Click
        ' don't choose if user cancelled
        Dim fld As New FolderBrowserDialog
        fld.Description = "XSD-Repository auswählen..."
        fld.ShowNewFolderButton = True
        ' The picker starts at the text box path only when the saved setting names an existing
        ' folder.
        If IO.Directory.Exists(My.Settings.XSDRepository) Then
            fld.SelectedPath = Me.txtXSDRepository.Text

        End If
        ' A cancelled picker leaves the text box unchanged.
        If fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtXSDRepository.Text = fld.SelectedPath
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        My.Settings.XSDRepository = Me.txtXSDRepository.Text
        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
