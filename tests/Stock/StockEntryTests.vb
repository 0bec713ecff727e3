Namespace Stock
    ''' <summary>
    ''' Each test enters stock through a form and checks both the message shown and the rows written
    ''' to the database.
    ''' </summary>
    Public Class StockEntryTests
        Inherits ProgramTest

        <Fact>
        Public Sub CreatesACollection()
            Dim k = Key()
            Dim f = Open(Of createCollection)()
            f.txtCollectionNo.Text = "K" & k
            f.cmbQuality.Text = "Q" & k
            f.cmbDesign.Text = "D1"
            f.cmbColor.Text = "Red"
            f.cmbSize.Text = "5x8"
            f.btnSave.PerformClick()
            ' The collection row stores the quality typed on the form.
            Assert.Equal("Collection Successfully Created", Dialogs.Last())
            Assert.Equal("Q" & k, Db.Scalar("select quality from collection where collectionno=@p0", "K" & k))
            ' The same collection again is refused.
            f.btnSave.PerformClick()
            Assert.Equal("Please Select Other Collection", Dialogs.Last())
            ' count(*) comes back as a Long, hence the 1L. The refused save added no second row.
            Assert.Equal(1L, Db.Scalar("select count(*) from collection where collectionno=@p0", "K" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub EntersOpeningStockOnceACarpet()
            Dim k = Key()
            Dim f = Open(Of DirectStockEntry)()
            f.cbOrdNo.Text = "O" & k
            f.txtBaleNo.Text = "E" & k
            f.cbQuality.Text = "Q" & k
            f.cbDesign.Text = "D1"
            f.cbColor.Text = "Red"
            f.cbSize.Text = "5x8"
            f.btnAddList.PerformClick()
            Assert.Equal("Data Saved Successfully", Dialogs.Last())
            Assert.Equal("Q" & k, Db.Scalar("select quality from finishedstock where baleno=@p0 and instock=1", "E" & k))
            f.txtBaleNo.Text = "E" & k
            f.btnAddList.PerformClick()
            ' The same carpet number is refused, and finishedstock still holds one row for it.
            Assert.StartsWith("Carpet No. E" & k & " is already exist", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from finishedstock where baleno=@p0", "E" & k))
            ' A second carpet of the same quality leaves the quality once in its list.
            f.txtBaleNo.Text = "F" & k
            f.btnAddList.PerformClick()
            Assert.Equal("Data Saved Successfully", Dialogs.Last())
            ' Adding a quality already in the combo does not add it a second time.
            Assert.Equal(1, f.cbQuality.Items.Cast(Of Object).Count(Function(o) o.ToString = "Q" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub SizeListLoadsAgainAfterASizeItCannotRead()
            Dim k = Key()
            Dim f = Open(Of DirectStockEntry)()
            ' One size with a numeric length, and one whose listing will fail.
            Db.Exec("insert into siz values(@p0)", "20x" & k)
            ' Its length is no number, so listing it fails.
            Db.Exec("insert into siz values(@p0)", "Q" & k & "x8")
            ' The first reload meets the unreadable size. The second, after that size is deleted,
            ' must list the sizes again.
            f.rbFeet.PerformClick()
            Db.Exec("delete from siz where siz=@p0", "Q" & k & "x8")
            f.rbFeet.PerformClick()
            ' Cleanup runs before the assertion, so the shared siz table is left as it was.
            Db.Exec("delete from siz where siz=@p0", "20x" & k)
            Assert.Contains("20x" & k, f.cbSize.Items.Cast(Of Object).Select(Function(o) o.ToString))
            f.Close()
        End Sub
    End Class
End Namespace
