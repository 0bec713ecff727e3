Public Class StartTests
    <Fact>
    Public Sub MainWindowConnectsAndShowsTheDefaultCompany()
        Db.SetCompany("Vik Carpets", "12 Loom Road")
        Dialogs.Answer()
        ' A new main window, as the program's start makes it: its Load connects and fills its labels.
        TORVAVIK.My.MyProject.Forms.prntrec = Nothing
        Dim main = TORVAVIK.My.MyProject.Forms.prntrec
        main.Show()
        Application.DoEvents()
        Assert.Equal("Vik Carpets", main.lblCompanyName.Text)
        Assert.Equal("12 Loom Road", main.lblCompanyAddress.Text)
        Assert.Equal(ConnectionState.Open, TORVAVIK.components.con.State)
    End Sub

    <Fact>
    Public Sub TheProgramsConfigKeepsItRunningWhenAFinalizerThrows()
        ' Mono reads the policy from the executable's config: a form finalized undisposed can throw in GDI+.
        Dim config = Xml.Linq.XDocument.Load(GetType(TORVAVIK.prntrec).Assembly.Location & ".config")
        Assert.Equal("1", config.Root.Element("runtime").Element("legacyUnhandledExceptionPolicy")?.Attribute("enabled")?.Value)
    End Sub
End Class
