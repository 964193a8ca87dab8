' Main window that loads and saves an options file through the uctOptions control, keeps a
' most-recent-first list of up to five opened files, and persists that list and the window
' geometry in My.Settings. The constructor reads the stored recent files into mLastProjects, Load
' reopens the newest one, and every open or save-as moves the file to the front of the list
' through SetLastProject, which rebuilds the menu. FormClosing writes the list back to the
' settings. IsLoading stays True until the first VisibleChanged has restored the stored geometry,
' so the resize and move events raised during startup do not overwrite it.
Option Explicit On

Imports System.IO

Public Class frmMain

#Region "Member Variables"

    ''' <summary>
    ''' Currently loaded file, or Nothing before the first open; SetTitel and both save prompts
    ''' depend on it.
    ''' </summary>
    Private mActiveFile As System.IO.FileInfo

    ''' <summary>
    ''' Memberliste der letzten 5 Projekte
    ''' </summary>
    ''' <remarks></remarks>
    Private mLastProjects As New ArrayList(5)
    ''' <summary>
    ''' Blocks SaveWindowPos until RestoreWindowPos has applied the stored geometry.
    ''' </summary>
    Private IsLoading As Boolean = True

#End Region

#Region "Constructors"

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.   
        If (Trim(UCase(My.Settings.Language)) = "DE") _
         Or (Trim(UCase(My.Settings.Language)) = "EN") Then
            Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(Trim(My.Settings.Language))
        End If
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetTitel()
        Icon = My.Resources.TALRATRA_ICON
        miSeperator3.Available = UPDATEAVAILABLE
        miUpdate.Available = UPDATEAVAILABLE
        miAbout.Text = My.Resources.FrmMain_About.Replace("{COMPANYNAME}", THECOMPANYNAME)

        'Settings aus altem Projekt übernehmen
        If Not My.Settings.SettingsUpdated Then
            ' Upgrade copies settings from an earlier install once; the flag then stops it from
            ' running again.
            My.Settings.Upgrade()
            My.Settings.SettingsUpdated = True
        End If

        ' Added oldest first because each call pushes to the front, so LastProject_01 ends at
        ' index 0. Entries whose file no longer exists are dropped here.
        SetLastProject(My.Settings.LastProject_05)
        SetLastProject(My.Settings.LastProject_04)
        SetLastProject(My.Settings.LastProject_03)
        SetLastProject(My.Settings.LastProject_02)
        SetLastProject(My.Settings.LastProject_01)

    End Sub

#End Region

#Region "Event Handling"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets pending messages, such as the first paint, be handled before the possibly slow load
        ' of the last project.
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        ' Does nothing when the list is empty.
        OpenLastFile(0)

    End Sub

    Private Sub miOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOpen.Click

        Dim fd As New OpenFileDialog
        fd.Filter = My.Resources.FileDlg_FileFilter
        fd.Multiselect = False
        fd.CheckFileExists = True
        fd.CheckPathExists = True
        fd.RestoreDirectory = True
        If fd.ShowDialog = DialogResult.OK Then
            OpenFile(fd.FileName)
        End If

    End Sub

    Private Sub OpenFile(ByVal FileName As String)

        ' Assigned before the existence check, so a missing file still replaces mActiveFile but
        ' loads nothing and leaves the title unchanged.
        mActiveFile = New FileInfo(FileName)

        If mActiveFile.Exists Then
            uctOptions.LoadData(mActiveFile)
            SetLastProject(mActiveFile.FullName)
            SetTitel()

        End If

    End Sub

    Private Sub SetTitel()

        If mActiveFile IsNot Nothing Then
            ' Shows only the parent folder and file name, e.g. C:\Data\Proj\a.xml gives FORM_TITEL
            ' & " - .\Proj\a.xml".
            Me.Text = FORM_TITEL & " - .\" & mActiveFile.Directory.Name & "\" & mActiveFile.Name
        Else
            Me.Text = FORM_TITEL
        End If

    End Sub

    Private Sub miSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSaveAs.Click

        Dim fd As New SaveFileDialog
        fd.Filter = My.Resources.FileDlg_FileFilter
        fd.CheckPathExists = True
        fd.RestoreDirectory = True
        If fd.ShowDialog = DialogResult.OK Then
            mActiveFile = New FileInfo(fd.FileName)
            ' Saves to the new path and then reloads from it, so the control works against the
            ' file just written.
            uctOptions.SaveData(mActiveFile)
            uctOptions.LoadData(mActiveFile)
            SetLastProject(mActiveFile.FullName)
            SetTitel()
        End If

    End Sub

    Private Sub miSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSave.Click

        ' Passes Nothing instead of a file; the control decides where to write.
        uctOptions.SaveData(Nothing)

    End Sub

    Private Sub miClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miClose.Click
        If mActiveFile IsNot Nothing Then
            If MsgBox(My.Resources.FrmMain_SaveChanges2, MsgBoxStyle.YesNo, FORM_TITEL) = MsgBoxResult.Yes Then
                uctOptions.SaveData(Nothing)
            End If
        End If
        ' On .NET this raises FormClosing with ApplicationExitCall, so the save prompt there is
        ' skipped and the user is asked only once.
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Speichert die letzten 5 Projekte.
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <remarks></remarks>
    Private Sub SetLastProject(ByVal FileName As String)
        ' Removing first prevents duplicates and lets a reopened file move to the front. A missing
        ' file is removed but not added back.
        RemoveLastProject(FileName)
        If FileName <> "" Then
            Dim mLastProject As FileInfo = New FileInfo(FileName)

            If mLastProject.Exists Then
                ' Shifts the entries down one place. Example: [A,B,C,D,E] and C opened gives
                ' [A,B,D,E,"",""] after removal and padding, then [C,A,B,D,E,""]; anything beyond
                ' index 4 is never shown or saved.
                mLastProjects(4) = mLastProjects(3)
                mLastProjects(3) = mLastProjects(2)
                mLastProjects(2) = mLastProjects(1)
                mLastProjects(1) = mLastProjects(0)
                mLastProjects(0) = FileName

            End If
        End If

        SetLastProjectsMenu()
    End Sub

    ''' <summary>
    ''' Entfernt einen vorhanden Eintrag aus der Liste mit den letzten Projekten
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <remarks></remarks>
    Private Sub RemoveLastProject(ByVal FileName As String)
        Dim i As Integer
        Dim mCompleteList As New ArrayList

        For i = 0 To mLastProjects.Count - 1
            ' Compares untyped list items with a string, so every entry equal to FileName is
            ' collected, including all empty strings when FileName is empty.
            If mLastProjects(i) = FileName Then
                mCompleteList.Add(mLastProjects(i))
            End If
        Next

        Dim mString As String
        For Each mString In mCompleteList
            ' Removal happens in a second loop because removing items while indexing the same list
            ' would skip elements.
            mLastProjects.Remove(mString)
        Next

        ' With Count 4 the loop adds two empty strings, so Count ends at 6 and indexes 0 to 4 stay
        ' valid.
        If mLastProjects.Count < 5 Then
            For i = 0 To 5 - mLastProjects.Count
                mLastProjects.Add("")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Setzt das Menü mit den letzten 5 geöffneten XML-Optionen.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLastProjectsMenu()
        ' Hides all entries first so that slots which have become empty disappear.
        miLastProject01.Available = False
        miLastProject02.Available = False
        miLastProject03.Available = False
        miLastProject04.Available = False
        miLastProject05.Available = False
        miSeperator1.Available = False

        If mLastProjects(0) <> "" Then
            miLastProject01.Available = True
            ' The separator belongs with the first entry; it shows only when at least one recent
            ' file exists.
            miSeperator1.Available = True
            miLastProject01.Text = ReduceFilePath(CStr(mLastProjects(0)), My.Settings.LastProject_FilePathLength)
        End If

        If mLastProjects(1) <> "" Then
            miLastProject02.Available = True
            miLastProject02.Text = ReduceFilePath(CStr(mLastProjects(1)), My.Settings.LastProject_FilePathLength)
        End If

        If mLastProjects(2) <> "" Then
            miLastProject03.Available = True
            miLastProject03.Text = ReduceFilePath(CStr(mLastProjects(2)), My.Settings.LastProject_FilePathLength)
        End If

        If mLastProjects(3) <> "" Then
            miLastProject04.Available = True
            miLastProject04.Text = ReduceFilePath(CStr(mLastProjects(3)), My.Settings.LastProject_FilePathLength)
        End If

        If mLastProjects(4) <> "" Then
            miLastProject05.Available = True
            miLastProject05.Text = ReduceFilePath(CStr(mLastProjects(4)), My.Settings.LastProject_FilePathLength)
        End If

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' FormClosing, as Mono's Application.Exit raises no FormClosed.

        My.Settings.LastProject_01 = CStr(mLastProjects(0))
        My.Settings.LastProject_02 = CStr(mLastProjects(1))
        My.Settings.LastProject_03 = CStr(mLastProjects(2))
        My.Settings.LastProject_04 = CStr(mLastProjects(3))
        My.Settings.LastProject_05 = CStr(mLastProjects(4))
        My.Settings.Save()

        ' Only a close started by the user prompts here; miClose_Click has already asked before
        ' calling Application.Exit.
        If e.CloseReason = CloseReason.UserClosing Then
            If mActiveFile IsNot Nothing Then
                If MsgBox(My.Resources.FrmMain_SaveChanges2, MsgBoxStyle.YesNo, FORM_TITEL) = MsgBoxResult.Yes Then
                    uctOptions.SaveData(Nothing)
                End If
            End If
        End If

    End Sub

    Private Sub miLastProject01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLastProject01.Click

        OpenLastFile(0)

    End Sub

    Private Sub miLastProject02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLastProject02.Click

        OpenLastFile(1)

    End Sub

    Private Sub miLastProject03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLastProject03.Click

        OpenLastFile(2)

    End Sub

    Private Sub miLastProject04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLastProject04.Click

        OpenLastFile(3)

    End Sub

    Private Sub miLastProject05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLastProject05.Click

        OpenLastFile(4)

    End Sub

    Private Sub OpenLastFile(ByVal Number As Integer)

        ' An empty slot does nothing; OpenFile also checks that the file still exists.
        If mLastProjects(Number) <> "" Then
            OpenFile(CStr(mLastProjects(Number)))
        End If

    End Sub

    Private Sub miOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOptions.Click
        Dim frm As New frmOptions
        frm.ShowDialog()

    End Sub

    Private Sub miUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUpdate.Click
        Dim StartInfo As New ProcessStartInfo(UPDATEURL)
        ' Needed so the URL opens in the default handler instead of being started as an
        ' executable.
        StartInfo.UseShellExecute = True
        Try
            Process.Start(StartInfo)
        Catch ex As Exception
            ' Shows the full exception text and keeps the application running.
            MsgBox(ex.ToString(), , FORM_TITEL)
        End Try
    End Sub

    Private Sub miAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAbout.Click
        Dim frm As New frmInfo
        frm.ShowDialog()
    End Sub

    Private Sub frmMain_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged

        If Not IsLoading Then
            SaveWindowPos()
        End If

    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        If Not IsLoading Then
            SaveWindowPos()
        End If

    End Sub

    Private Sub SaveWindowPos()

        ' Stored in upper case, for example "MAXIMIZED" or "NORMAL", to match the comparison in
        ' RestoreWindowPos. A minimized window keeps what was stored before.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        My.Settings.FormMain_State = UCase(Me.WindowState.ToString)
        My.Settings.FormMain_Height = Me.Height
        My.Settings.FormMain_Left = Me.Left
        My.Settings.FormMain_Top = Me.Top
        My.Settings.FormMain_Width = Me.Width

    End Sub

    Private Sub RestoreWindowPos()

        ' Any stored state other than MAXIMIZED, including an empty one, restores the stored size
        ' and position.
        If My.Settings.FormMain_State = "MAXIMIZED" Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
            Me.Height = My.Settings.FormMain_Height
            Me.Left = My.Settings.FormMain_Left
            Me.Top = My.Settings.FormMain_Top
            Me.Width = My.Settings.FormMain_Width
            EnsureFormVisible(Me)
        End If

    End Sub

    Private Sub frmMain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        ' Runs on each visibility change, not only the first, and clears IsLoading only after the
        ' restore so these assignments are not saved back.
        RestoreWindowPos()
        uctOptions.SetSplitterPosition()
        IsLoading = False

    End Sub

#End Region

End Class
