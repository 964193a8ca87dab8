Imports Talratra.XMLEditor

''' <summary>
''' Start, options and About.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsSplashPictureThenMainWindowWithMenus()
        ' Defaults first, so no Language or window setting from another test changes the title and
        ' menus checked below.
        ResetSettings()
        Dim splash As New frmSplash
        splash.Show()
        Assert.NotNull(splash.PictureBox1.Image)
        Assert.Equal("1", splash.lblCount.Text)
        splash.Close()

        Dim frm As New frmMain
        Assert.Equal("TALRATRA XML-Editor", frm.Text)
        Assert.Equal({"&File", "&Extras", "&Info"}, From item As ToolStripItem In frm.mainMenu.Items Select item.Text)
        Assert.Equal("About TALRATRA XML-Editor", frm.miAbout.Text)
        Assert.Equal(DockStyle.Fill, frm.uctOptions.Dock)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub OptionsOkStoresTheFolderAndCancelLeavesIt()
        ' The program runs as its user starts it, My.Application on its own configuration, in a
        ' domain of its own; after File > Close its settings are read back from the saved file.
        Dim program As String = New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath
        ' The new domain resolves the program's assemblies from the program's own folder;
        ' ExecuteAssembly later runs its entry point and returns only when the program ends.
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(program)})
        ' A new folder name under the temp path, so the value read back after closing can only
        ' have come from the OK in Options.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N"))
        ' The domains share no variables: the folder goes in, and every result comes back, through
        ' SetData and GetData slots of the program's domain.
        domain.SetData("folder", folder)
        ' The Idle handler has to be attached before ExecuteAssembly, which blocks until the
        ' program has closed.
        domain.DoCallBack(AddressOf AnswerOptionsOnceStarted)
        domain.ExecuteAssembly(program)
        domain.DoCallBack(AddressOf ReloadSettings)
        ' The callback records exceptions as text in "error" instead of letting them escape inside
        ' the program's message loop.
        Assert.Null(domain.GetData("error"))
        Assert.Equal(domain.GetData("before"), domain.GetData("shown"))
        ' Cancel must neither show a value other than the setting nor store the typed
        ' "/tmp/cancelled".
        Assert.Equal(domain.GetData("before"), domain.GetData("afterCancel"))
        Assert.Equal(folder, domain.GetData("saved"))
        AppDomain.Unload(domain)
    End Sub

    Private Shared Sub AnswerOptionsOnceStarted()
        ' Attached to Idle so that the answers start only once the program's own message loop
        ' runs.
        AddHandler Application.Idle, AddressOf AnswerOptions
    End Sub

    ''' <summary>
    ''' In the program's domain, once the main window is shown: Options is cancelled after a change,
    ''' then given the folder and confirmed, and the program is closed with File > Close.
    ''' </summary>
    Private Shared Sub AnswerOptions(ByVal sender As Object, ByVal e As EventArgs)
        ' Idle is raised many times, also before the main window appears; until a visible frmMain
        ' exists the handler returns and waits for the next call.
        Dim frm As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault(Function(f) f.Visible)
        If frm Is Nothing Then Exit Sub
        ' Removed at once so the Options sequence runs a single time, although the modal dialogs
        ' below raise further Idle events.
        RemoveHandler Application.Idle, AddressOf AnswerOptions
        Dim data As AppDomain = AppDomain.CurrentDomain
        Dim settings = Global.Talratra.XMLEditor.My.MySettings.Default
        Try
            data.SetData("before", settings.XSDRepository)
            AnswerDialog("frmOptions", Sub(f)
                                           Dim options As frmOptions = f
                                           data.SetData("shown", options.txtXSDRepository.Text)
                                           options.txtXSDRepository.Text = "/tmp/cancelled"
                                           options.btnCancel.PerformClick()
                                       End Sub, AddressOf frm.miOptions.PerformClick)
            data.SetData("afterCancel", settings.XSDRepository)
            AnswerDialog("frmOptions", Sub(f)
                                           Dim options As frmOptions = f
                                           options.txtXSDRepository.Text = CStr(data.GetData("folder"))
                                           options.btnOK.PerformClick()
                                       End Sub, AddressOf frm.miOptions.PerformClick)
        Catch ex As Exception
            data.SetData("error", ex.ToString)
        End Try
        ' Close runs even after an error, so that ExecuteAssembly in the test returns instead of
        ' waiting on an open window.
        frm.miClose.PerformClick()
    End Sub

    Private Shared Sub ReloadSettings()
        ' Reload drops the values held in memory and reads the saved user settings, so "saved"
        ' shows what the program stored, not the in-memory value.
        Global.Talratra.XMLEditor.My.MySettings.Default.Reload()
        AppDomain.CurrentDomain.SetData("saved", Global.Talratra.XMLEditor.My.MySettings.Default.XSDRepository)
    End Sub

    <Fact>
    Public Sub AboutShowsTheResourceTextsAndTheVersion()
        ' Defaults first, so no Language left by another test changes the About texts.
        ResetSettings()
        Dim frm As New frmMain
        AnswerDialog("frmInfo", Sub(f)
                                    Dim info As frmInfo = f
                                    Assert.Equal("About TALRATRA XML-Editor", info.Text)
                                    Assert.Equal("TALRATRA XML-Editor", info.lblProductName.Text)
                                    ' The label must match the version of the assembly that
                                    ' declares frmInfo.
                                    Assert.Equal(GetType(frmInfo).Assembly.GetName.Version.ToString, info.lblVersion.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_Description, info.lblDescription.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_Copyright, info.lblCopyright.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_TradeMarks, info.lblTradeMarks.Text)
                                    ' OK is pressed inside the answer so that the modal About box
                                    ' closes and the click on miAbout returns.
                                    info.btnOK.PerformClick()
                                End Sub, AddressOf frm.miAbout.PerformClick)
        frm.Dispose()
    End Sub

End Class
