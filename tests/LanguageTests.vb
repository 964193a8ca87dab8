Imports System.Globalization
Imports System.Threading

''' <summary>
''' The Language setting chooses German or English.
''' </summary>
Public Class LanguageTests

    <Fact>
    Public Sub LanguageDeGivesGermanEnGivesEnglishOthersKeepTheSystems()
        ' ResetSettings writes each user-scoped default and saves it, so no Language or recent
        ' file left by another test reaches the forms built below.
        ResetSettings()
        Dim settings = Global.Talratra.XMLEditor.My.MySettings.Default
        ' The UI culture on entry is kept so that the Finally block can put it back for the tests
        ' that follow.
        Dim system As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            settings("Language") = "de"
            Dim german As New frmMain
            Assert.Equal({"&Datei", "&Extras", "&Info"}, From item As ToolStripItem In german.mainMenu.Items Select item.Text)
            Assert.Equal("Über TALRATRA XML-Editor", german.miAbout.Text)
            ' The resource accessor itself returns German once the form is built, so the language
            ' reaches message texts as well as menus.
            Assert.Equal("Möchten Sie die Änderungen speichern?", Global.Talratra.XMLEditor.My.Resources.FrmMain_SaveChanges2)
            german.Dispose()

            ' Blanks around the value and upper case are accepted: " EN " still selects English.
            settings("Language") = " EN "
            Dim english As New frmMain
            Assert.Equal("&File", english.mnuFile.Text)
            english.Dispose()

            ' Setting InvariantCulture first makes it checkable with Assert.Same that an unknown
            ' value leaves the culture untouched.
            Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
            settings("Language") = "fr"
            Dim other As New frmMain
            Assert.Same(CultureInfo.InvariantCulture, Thread.CurrentThread.CurrentUICulture)
            other.Dispose()
        Finally
            settings("Language") = ""
            Thread.CurrentThread.CurrentUICulture = system
        End Try
    End Sub

End Class
