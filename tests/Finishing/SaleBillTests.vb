Imports System.IO

Namespace Finishing
    Public Class SaleBillTests
        Inherits ProgramTest

        ''' <summary>
        ''' Fills one line: quantity 2 at rate 100 with gst 5, discount 10 and rent 11. Callers
        ''' decide whether to add it to the list.
        ''' </summary>
        Private Shared Function Filled(k As String, bill As String) As finishing_Details01
            Dim f = Open(Of finishing_Details01)()
            f.RadioButton5.Checked = True
            f.txtchallan.Text = bill
            f.txtid.Text = "P" & k
            f.cmbqlt2.Text = "ITEM" & k
            f.txtqnty.Text = "2"
            f.cmbrat.Text = "100"
            f.cmbgst.Text = "5"
            f.txtdisc.Text = "10"
            f.txtrent.Text = "11"
            Return f
        End Function

        <Fact>
        Public Sub SavesShowsAndPrintsABill()
            Dim k = Key()
            ' Random.Next excludes its upper bound, so the bill number is a six-digit value from
            ' 100000 to 999998, drawn so each run is likely to use a number not saved before.
            Dim bill = CStr(New Random().Next(100000, 999999))
            Dim f = Filled(k, bill)
            ' Worked numbers: gross 2 × 100 = 200, a 10 percent discount gives 20.00, and the
            ' amount is 200 − 20 = 180.00.
            Assert.Equal("20.00", f.txtdisamt.Text)
            Assert.Equal("180.00", f.txtamt.Text)
            f.btnadd.PerformClick()
            Assert.Equal(1, f.listview1.Items.Count)
            Dialogs.Answer()
            ' Button3 saves the whole bill; afterwards the list is empty, as the check at the end
            ' of this block shows.
            f.Button3.PerformClick()
            Assert.Equal("Data Save sucessfully", Dialogs.Last())
            ' Columns by position: 2 is the party id, 4 is gst, 5 is the item, 13 is the amount
            ' and 15 is the discount.
            Dim row = Db.Rows("select * from finiss where gpno=@p0", bill).Rows(0)
            Assert.Equal("P" & k, row(2))
            Assert.Equal("5", row(4))
            Assert.Equal("ITEM" & k, row(5))
            Assert.Equal("180.00", row(13))
            Assert.Equal("20.00", row(15))
            ' Rent is stored apart from the line, in bildtl under the bill number.
            Assert.Equal("11", Db.Scalar("select rent from bildtl where bilno=@p0", bill))
            Assert.Equal(0, f.listview1.Items.Count)

            ' Typing the saved number into cmbinvc and pressing btnentry reloads the bill's lines
            ' into the list, with the amount in column 12.
            f.cmbinvc.Text = bill
            f.btnentry.PerformClick()
            Assert.Equal("ITEM" & k, f.listview1.Items(0).Text)
            Assert.Equal("180.00", f.listview1.Items(0).SubItems(12).Text)
            f.btnbil.PerformClick()
            Dim dir = Path.Combine(Application.StartupPath, "Common Files", "XL_Report")
            ' Single fails unless exactly one Sale_bill_<bill>_ file exists; its Total row shows
            ' 200.00, the gross 2 × 100 before the discount.
            Dim report = File.ReadAllText(Directory.GetFiles(dir, "Sale_bill_" & bill & "_*").Single())
            Assert.Contains("ITEM" & k, report)
            Assert.Contains("Total" & vbTab & "200.00", report)
            f.Close()
        End Sub

        <Fact>
        Public Sub ABillWithoutPartyOrWithAUsedNumberIsNotSaved()
            Dim k = Key()
            Dim bill = CStr(New Random().Next(100000, 999999))
            Dim f = Filled(k, bill)
            f.btnadd.PerformClick()
            ' Blanking the party after the line was added makes the save stop at the blank-field
            ' check.
            f.txtid.Text = ""
            Dialogs.Answer()
            f.Button3.PerformClick()
            Assert.Equal("There are blank some fields", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from finiss where gpno=@p0", bill))

            ' A row under another party takes this bill number, so the next save must hit the
            ' duplicate check and write nothing for P.
            Db.Exec("insert into finiss(gpno, id) values(@p0, 'OTHER')", bill)
            f.txtid.Text = "P" & k
            f.Button3.PerformClick()
            Assert.Equal("This Bill No already saved", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from finiss where gpno=@p0 and id=@p1", bill, "P" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ABaleWithoutRemarksStillFillsTheLine()
            Dim k = Key()
            ' The rate of a purchase comes from remarks, which this finished stock row leaves empty.
            Db.Exec("insert into finishedstock(osno, baleno, quality, design, siz, color, shape, instock, len, tno) values(@p0,@p1,@p2,'D','5x8','RED','Rect',1,'F','T1')", "OS" & k, "B" & k, "Q" & k)
            Dim f = Open(Of finishing_Details01)()
            f.cmbcno.Text = "B" & k
            ' Calls lodcno directly to load the bale's quality, design, size and colour from
            ' finishedstock even though remarks is empty.
            f.lodcno()
            Assert.Equal({"Q" & k, "D", "5x8", "RED"}, {f.cmbqlty.Text, f.cmbdsgn.Text, f.cmbsize.Text, f.cmbclr.Text})
            f.Close()
        End Sub

        <Fact>
        Public Sub ALineWithoutItemIsNotAdded()
            ' Bill "1" is never saved, because the line without an item is rejected before any
            ' save.
            Dim f = Filled(Key(), "1")
            f.cmbqlt2.Text = ""
            Dialogs.Answer()
            f.btnadd.PerformClick()
            Assert.Equal("Please fill Item and Quantity", Dialogs.Last())
            Assert.Equal(0, f.listview1.Items.Count)
            f.Close()
        End Sub
    End Class
End Namespace
