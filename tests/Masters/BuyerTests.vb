Namespace Masters
    Public Class BuyerTests
        Inherits ProgramTest

        ''' <summary>
        ''' Buyer_update and Buyer_bool are shared across forms and tests. Clearing them makes the
        ''' form open for a new buyer instead of loading one.
        ''' </summary>
        Private Shared Function NewBuyer() As Buyer
            TORVAVIK.components.Buyer_update = False
            TORVAVIK.components.Buyer_bool = False
            Return Open(Of Buyer)()
        End Function

        ''' <summary>
        ''' Fills one rate line and adds it to ListView1. The buyer itself is not saved here.
        ''' </summary>
        Private Shared Sub AddRate(f As Buyer, quality As String, design As String, rate As String, len As String)
            f.txtquality.Text = quality
            f.txtdesign.Text = design
            f.txtrate.Text = rate
            f.txtlen.Text = len
            f.btnAddToList.PerformClick()
        End Sub

        ''' <summary>
        ''' Saves buyer "B"&amp;k with two rates, Q1 at 10 per F and Q2 at 20 per M, and returns the
        ''' last message shown. The replies confirm the save and acknowledge the result.
        ''' </summary>
        Private Shared Function Saved(k As String) As String
            Dim f = NewBuyer()
            f.txtbcode.Text = "B" & k
            f.txtname.Text = "Name " & k
            f.txtstreet.Text = "Street"
            AddRate(f, "Q1", "D1", "10", "F")
            AddRate(f, "Q2", "D2", "20", "M")
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            f.Close()
            Return Dialogs.Last()
        End Function

        <Fact>
        Public Sub CreatesABuyerWithItsRates()
            Dim k = Key()
            Assert.Equal("Record saved sucessfully", Saved(k))
            Assert.Equal("Name " & k, Db.Scalar("select bname from buyer where bcode=@p0", "B" & k))
            Dim rates = Db.Rows("select quality,design,rate,length from buyerrate where bcode=@p0 order by quality", "B" & k)
            Assert.Equal(2, rates.Rows.Count)
            ' The stored rate comes back with two decimals, so 10 reads "10.00".
            Assert.Equal({"Q1", "D1", "10.00", "F"}, rates.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
            Assert.Equal({"Q2", "D2", "20.00", "M"}, rates.Rows(1).ItemArray.Select(Function(v) v.ToString()).ToArray())
        End Sub

        <Fact>
        Public Sub TwoBuyersSavedInOneWindowBothKeepTheirRates()
            Dim k = Key()
            Dim f = NewBuyer()
            ' The window stays open between the two saves. The second buyer must get its own
            ' single rate row, though the list was filled in the same form.
            For Each b In {"B" & k, "C" & k}
                f.txtbcode.Text = b
                f.txtname.Text = "Name " & k
                f.txtstreet.Text = "Street"
                AddRate(f, "Q1", "D1", "10", "F")
                Dialogs.Answer("Yes", "OK")
                f.btnsave.PerformClick()
                Assert.Equal("Record saved sucessfully", Dialogs.Last())
            Next
            f.Close()
            Assert.Equal(1L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "C" & k))
        End Sub

        <Fact>
        Public Sub EditsAndDeletesABuyerFromTheList()
            Dim k = Key()
            Saved(k)
            ' As BuyerList's Edit does: the list's row sets Buyer_Id and the form opens in update mode.
            TORVAVIK.components.Buyer_Id = "B" & k
            TORVAVIK.components.Buyer_update = True
            Dim f = Open(Of Buyer)()
            Assert.Equal("Update", f.btnsave.Text)
            f.txtname.Text = "Renamed"
            ' Item 1 is Q2, the second rate added by Saved. Selecting it lets the new rate 25
            ' replace its 20 on save.
            f.ListView1.Items(1).Selected = True
            f.txtrate.Text = "25"
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal("Renamed", Db.Scalar("select bname from buyer where bcode=@p0", "B" & k))
            Assert.Equal("25", Db.Scalar("select rate from buyerrate where bcode=@p0 and quality='Q2'", "B" & k))
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from buyer where bcode=@p0", "B" & k))
            Assert.Equal(0L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "B" & k))
            ' After the delete, the form still adds rate lines with four columns: quality, design,
            ' rate, length.
            AddRate(f, "Q3", "D3", "30", "F")
            Assert.Equal(4, f.ListView1.Items(0).SubItems.Count)
            f.btnclose.PerformClick()
            ' Closing clears the update flag, so the next Buyer form opens for a new buyer.
            Assert.False(TORVAVIK.components.Buyer_update)
            f.Close()
        End Sub

        <Fact>
        Public Sub ChangingTheCodeMovesTheRatesToTheNewCode()
            Dim k = Key()
            Saved(k)
            TORVAVIK.components.Buyer_Id = "B" & k
            TORVAVIK.components.Buyer_update = True
            Dim f = Open(Of Buyer)()
            ' Only the code is changed. Saving moves both rate rows to the new code, and the list
            ' keeps them.
            f.txtbcode.Text = "C" & k
            Dialogs.Answer("Yes", "OK")
            f.btnsave.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "B" & k))
            Assert.Equal(2L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "C" & k))
            Assert.Equal(2, f.ListView1.Items.Count)
            f.btnclose.PerformClick()
            f.Close()
        End Sub

        <Fact>
        Public Sub ABuyerWithoutNameIsNotSaved()
            Dim k = Key()
            Dim f = NewBuyer()
            f.txtbcode.Text = "B" & k
            f.txtstreet.Text = "Street"
            Dialogs.Answer()
            f.btnsave.PerformClick()
            ' Name is left empty. The save is refused with this message and no buyer row is
            ' written.
            Assert.Equal("There are blank some fields,Please fill tehse fields!", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from buyer where bcode=@p0", "B" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsABuyersOrderSheetsAndOneSheetsLines()
            Dim k = Key()
            ' Seeds one order sheet for the buyer and one line of 5 pieces.
            Db.Exec("insert into ordersheet values (@p0,'01-12-2026',@p1,'5','2','F','PO1','1','5','20-12-2026','','','0')", "OS" & k, "B" & k)
            Db.Exec("insert into sheetdetails values (@p0,'5X8','D1','Rect','Red','5','','0',1,'1','5','0','0','0','Q1','10')", "OS" & k)
            ' BuyerDetails reads the buyer code and this flag when it opens.
            TORVAVIK.components.Buyer_Cod = "B" & k
            TORVAVIK.components.Buyer_Boolean = True
            Dim f = Open(Of BuyerDetails)()
            Assert.Equal(1, f.ListView1.Items.Count)
            Assert.Equal("OS" & k, f.ListView1.Items(0).SubItems(1).Text)
            f.ListView1.Items(0).Selected = True
            ' -1 makes the assertion fail if the history dialog never shows and the callback never
            ' runs.
            Dim lines = -1
            Dim total = ""
            ' The history dialog is modal. Its list and total are captured while it is shown, from
            ' the callback Modal.OnShown registers.
            Modal.OnShown(Of BuyerHistory)(Sub(h)
                                               lines = h.list.Items.Count
                                               total = h.lbltotpcs.Text
                                           End Sub)
            Handler(f, "ListView1_DoubleClick")
            Assert.Equal(1, lines)
            Assert.Equal("Total no.of Pcs. : 5", total)
            f.btnPclose.PerformClick()
            f.Close()
        End Sub
        <Fact>
        Public Sub AttachesAnImage()
            ' A 4x4 PNG is written to the temp folder. Modal.PickFile then hands it to the file
            ' dialog that btnattechimages opens.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "b" & Key() & ".png")
            Using b As New Drawing.Bitmap(4, 4)
                b.Save(file, Drawing.Imaging.ImageFormat.Png)
            End Using
            Dim f = NewBuyer()
            Modal.PickFile(file)
            f.btnattechimages.PerformClick()
            Assert.Equal(file, f.txtimgloc.Text)
            Assert.NotNull(f.PictureBox1.Image)
            f.Close()
        End Sub

        Private Shared Function Rows(f As Buyer) As String()
            ' Joins each row's cells with spaces, for example "Q2 D2 20.00 M", so whole rows can
            ' be compared.
            Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) String.Join(" ", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
        End Function

        <Fact>
        Public Sub TheRateListSkipsARateThatIsNoNumberAndRemovesEverySelectedRow()
            Dim f = NewBuyer()
            ' "1..5" is not a number, so this line is skipped and Q2 becomes the first row.
            AddRate(f, "Q1", "D1", "1..5", "F")
            AddRate(f, "Q2", "D2", "20", "M")
            AddRate(f, "Q3", "D3", "30", "F")
            AddRate(f, "Q4", "D4", "40", "M")
            Assert.Equal({"Q2 D2 20.00 M", "Q3 D3 30.00 F", "Q4 D4 40.00 M"}, Rows(f))
            ' Rows 0 and 1 (Q2, Q3) are both selected. One remove must drop both and leave only
            ' Q4.
            f.ListView1.Items(0).Selected = True
            f.ListView1.Items(1).Selected = True
            Dialogs.Answer()
            f.btnremove.PerformClick()
            Assert.Equal({"Q4 D4 40.00 M"}, Rows(f))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeleteRemovesTheLoadedBuyerEvenWhenItsCodeWasEdited()
            Dim k = Key()
            Dim other = Key()
            Saved(k)
            Saved(other)
            TORVAVIK.components.Buyer_Id = "B" & k
            TORVAVIK.components.Buyer_update = True
            Dim f = Open(Of Buyer)()
            ' The code box now shows the other buyer's code. Delete must still remove the loaded
            ' buyer "B"&k with its rates and leave the other buyer and its two rates alone.
            f.txtbcode.Text = "B" & other
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from buyer where bcode=@p0", "B" & k))
            Assert.Equal(0L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "B" & k))
            Assert.Equal(1L, Db.Scalar("select count(*) from buyer where bcode=@p0", "B" & other))
            Assert.Equal(2L, Db.Scalar("select count(*) from buyerrate where bcode=@p0", "B" & other))
            f.btnclose.PerformClick()
            f.Close()
        End Sub

        <Fact>
        Public Sub ARateRowAddedAfterARemoveLeavesTheOtherRowsAlone()
            Dim k = Key()
            Saved(k)
            TORVAVIK.components.Buyer_Id = "B" & k
            TORVAVIK.components.Buyer_update = True
            Dim f = Open(Of Buyer)()
            ' Removing Q1 and then adding Q3 must leave Q2 in place. The check sorts, so row order
            ' does not matter.
            f.ListView1.Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "Q1").Selected = True
            f.btnremove.PerformClick()
            AddRate(f, "Q3", "D3", "30", "F")
            Assert.Equal({"Q2", "Q3"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text).OrderBy(Function(q) q).ToArray())
            f.btnclose.PerformClick()
            f.Close()
        End Sub
    End Class
End Namespace
