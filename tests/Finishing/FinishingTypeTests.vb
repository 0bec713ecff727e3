Namespace Finishing
    ''' <summary>
    ''' Covers creating, renaming and deleting finishing types and saving rates. Dispose drops the
    ''' types that FinData made, with their tables, after each test.
    ''' </summary>
    Public Class FinishingTypeTests
        Inherits ProgramTest
        Implements IDisposable

        ''' <summary>
        ''' xUnit calls this after each test, even one whose assertion failed, so its types are
        ''' still dropped.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            FinData.DropMade()
        End Sub

        <Fact>
        Public Sub CreatesRenamesAndDeletesAType()
            Dim k = Key()
            ' NewType returns "finishing" plus the type's tablename column, which is the table
            ' that holds the type's carpets. A new type's table starts empty.
            Dim tbl = FinData.NewType("T" & k)
            Assert.Equal(0L, Db.Scalar("select count(*) from " & tbl))
            ' A rate filed under the old name, which shows whether a rename carries over to
            ' finishingrate.
            Db.Exec("insert into finishingrate values(@p0,'Q','D','F','5')", "T" & k)

            Dim ed = Open(Of Editfinishingtype)()
            ed.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            ed.txtname.Text = "R" & k
            Dialogs.Answer("Yes", "OK")
            ed.btnupdate.PerformClick()
            Assert.Equal("Data updated", Dialogs.Last())
            ' The rename keeps the same table: looking up tablename under the new name gives the
            ' same table string as before.
            Assert.Equal("finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "R" & k).ToString(), tbl)
            ' Exactly one rate row now carries the new name, so the update renamed fintype in
            ' finishingrate as well.
            Assert.Equal(1L, Db.Scalar("select count(*) from finishingrate where fintype=@p0", "R" & k))

            ed.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "R" & k).Selected = True
            Dialogs.Answer("Yes", "OK")
            ed.btndelete.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from finishingtype where finishingname=@p0", "R" & k))
            ed.Close()
        End Sub

        <Fact>
        Public Sub SavesARateOnceOnly()
            Dim k = Key()
            Dim f = Open(Of Finishing_Rate)()
            f.cmbFinType.Text = "T" & k
            f.cmbqlty.Text = "Q" & k
            f.cmbDesgn.Text = "D"
            f.cmbrtin.Text = "F"
            ' cmbrt carries the value that is stored in the rate column and read back below.
            f.cmbrt.Text = "12"
            Dialogs.Answer()
            f.btnSav.PerformClick()
            Assert.Equal("12", Db.Scalar("select rate from finishingrate where fintype=@p0", "T" & k))
            ' A second save with the same fields is refused with a message, and the count stays at
            ' one.
            f.btnSav.PerformClick()
            Assert.Equal("This Rate Is Allready Exist ", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from finishingrate where fintype=@p0", "T" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ATypeWithoutNameIsNotCreated()
            ' Other data may already sit in the shared table, so the count before is compared with
            ' the count after rather than with zero.
            Dim before = Db.Scalar("select count(*) from finishingtype")
            Dim f = Open(Of Finishingtype)()
            Dialogs.Answer()
            f.btncreate.PerformClick()
            Assert.Equal("Please write finishing name", Dialogs.Last())
            Assert.Equal(before, Db.Scalar("select count(*) from finishingtype"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ARateWithABlankFieldIsNotSaved()
            Dim k = Key()
            Dim f = Open(Of Finishing_Rate)()
            f.cmbFinType.Text = "T" & k
            ' cmbDesgn is left blank, so the save must write no row.
            f.cmbqlty.Text = "Q"
            f.cmbrtin.Text = "F"
            f.cmbrt.Text = "12"
            Dialogs.Answer()
            f.btnSav.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from finishingrate where fintype=@p0", "T" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub UpdateChangesTheRateDoubleClickedThoughASaveReloadedTheList()
            Dim k = Key()
            Db.Exec("insert into finishingrate values(@p0,'Q','D','F','5')", "T" & k & "B")
            Dim f = Open(Of Finishing_Rate)()
            f.Listrat.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k & "B").Selected = True
            ' Double-clicking a Listrat row loads it for editing. No control can raise a
            ' double-click here, so the private handler is called directly.
            Handler(f, "Listrat_DoubleClick")
            ' A rate saved now sorts just before the chosen one in the reloaded list.
            f.cmbFinType.Text = "T" & k & "A"
            f.cmbqlty.Text = "Q"
            f.cmbDesgn.Text = "D"
            f.cmbrtin.Text = "F"
            f.cmbrt.Text = "7"
            Dialogs.Answer()
            f.btnSav.PerformClick()
            f.txtSize.Text = "9"
            ' txtSize carries the new rate for the update. The update must still change the B row
            ' picked before the save reloaded the list, and not the A row that now sits at its old
            ' place.
            f.btnUpdate.PerformClick()
            Assert.Equal("9", Db.Scalar("select rate from finishingrate where fintype=@p0", "T" & k & "B"))
            ' The A row keeps its own rate of 7, so the update touched only one row.
            Assert.Equal("7", Db.Scalar("select rate from finishingrate where fintype=@p0", "T" & k & "A"))
            f.Close()
        End Sub
    End Class
End Namespace
