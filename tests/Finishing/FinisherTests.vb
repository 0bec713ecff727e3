Namespace Finishing
    ''' <summary>
    ''' Drives the finisher master screens end to end. Each test takes a fresh Key, so its finisher
    ''' id does not clash with rows that other tests or runs left in the shared database.
    ''' </summary>
    Public Class FinisherTests
        Inherits ProgramTest

        <Fact>
        Public Sub CreatesListsAndEditsAFinisher()
            Dim k = Key()
            Dim f = Open(Of Finisher)()
            f.txtfid.Text = "F" & k
            f.txtname.Text = "Fin " & k
            f.txtbranch.Text = "Main"
            f.txtmobile.Text = "98"
            ' The save asks for confirmation and then reports success. The queue therefore answers
            ' Yes to the first box and OK to the second, and Last holds the success text.
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Data Save sucessfully", Dialogs.Last())
            f.Close()
            Assert.Equal("Main", Db.Scalar("select branch from finisher where fid=@p0", "F" & k))

            Dim l = Open(Of FinisherList)()
            Dim item = l.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "F" & k)
            Assert.Equal("98", item.SubItems(4).Text)
            item.Selected = True
            ' The edit button opens Finisher modally, so OnShown runs this body once that form
            ' shows. The edit and its save happen while the PerformClick on btnedit below is still
            ' blocked.
            Masters.Modal.OnShown(Of Finisher)(Sub(e)
                                                  Assert.Equal("Fin " & k, e.txtname.Text)
                                                  e.txtname.Text = "Renamed " & k
                                                  Dialogs.Answer("Yes", "OK")
                                                  e.btnsave.PerformClick()
                                              End Sub)
            l.btnedit.PerformClick()
            Assert.Equal("Renamed " & k, Db.Scalar("select nam from finisher where fid=@p0", "F" & k))
            ' SubItems(1) holds the name, so this shows that the list was reloaded after the modal
            ' edit closed.
            Assert.Equal("Renamed " & k, l.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "F" & k).SubItems(1).Text)
            l.Close()
        End Sub

        <Fact>
        Public Sub AFinisherWithoutNameIsNotSaved()
            Dim k = Key()
            Dim f = Open(Of Finisher)()
            f.txtfid.Text = "F" & k
            Dialogs.Answer()
            f.btnsave.PerformClick()
            Assert.Equal("There are blank some fields", Dialogs.Last())
            ' MySQL's count(*) comes back as a Long, hence 0L rather than 0.
            Assert.Equal(0L, Db.Scalar("select count(*) from finisher where fid=@p0", "F" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditListWithoutSelectionAsksForOne()
            Dim l = Open(Of FinisherList)()
            Dialogs.Answer()
            l.btnedit.PerformClick()
            Assert.Equal("There are no any data selected for update!", Dialogs.Last())
            l.Close()
        End Sub
    End Class
End Namespace
