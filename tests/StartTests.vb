Imports Talratra.XMLEditor

''' <summary>
''' Jobs 1, 15 and 18: start, options and About.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsSplashPictureThenMainWindowWithMenus()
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
        ResetSettings()
        Dim frm As New frmMain
        Dim settings = Global.Talratra.XMLEditor.My.MySettings.Default
        settings.XSDRepository = "/tmp/old"
        AnswerDialog("frmOptions", Sub(f)
                                       Dim options As frmOptions = f
                                       Assert.Equal("/tmp/old", options.txtXSDRepository.Text)
                                       options.txtXSDRepository.Text = "/tmp/new"
                                       options.btnCancel.PerformClick()
                                   End Sub, AddressOf frm.miOptions.PerformClick)
        Assert.Equal("/tmp/old", settings.XSDRepository)

        AnswerDialog("frmOptions", Sub(f)
                                       Dim options As frmOptions = f
                                       options.txtXSDRepository.Text = "/tmp/new"
                                       options.btnOK.PerformClick()
                                   End Sub, AddressOf frm.miOptions.PerformClick)
        Assert.Equal("/tmp/new", settings.XSDRepository)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub AboutShowsTheResourceTextsAndTheVersion()
        ResetSettings()
        Dim frm As New frmMain
        AnswerDialog("frmInfo", Sub(f)
                                    Dim info As frmInfo = f
                                    Assert.Equal("About TALRATRA XML-Editor", info.Text)
                                    Assert.Equal("TALRATRA XML-Editor", info.lblProductName.Text)
                                    Assert.Equal(GetType(frmInfo).Assembly.GetName.Version.ToString, info.lblVersion.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_Description, info.lblDescription.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_Copyright, info.lblCopyright.Text)
                                    Assert.Equal(Global.Talratra.XMLEditor.My.Resources.FrmInfo_TradeMarks, info.lblTradeMarks.Text)
                                    info.btnOK.PerformClick()
                                End Sub, AddressOf frm.miAbout.PerformClick)
        frm.Dispose()
    End Sub

End Class
