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
End Class
