Imports System.Reflection

Namespace Packing
    ''' <summary>
    ''' Form tests of the invoice screens Invice and Invice_new, the invoice editor, the profit form
    ''' Form10 and the order balance form Form7. Every id a test writes carries the suffix k from
    ''' Key(), and every lookup and assertion filters on that suffix.
    ''' </summary>
    Public Class InviceTests
        Inherits ProgramTest

        ' Invice as PakingList's Invoice button opens it, with list pl selected.
        Private Shared Function OpenOn(pl As String) As Invice
            ' First throws when no row has the text pl, so the packing list has to be saved before
            ' the form is opened for its list to hold that row.
            Dim f = Open(Of Invice)()
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = pl).Selected = True
            Return f
        End Function

        <Fact>
        Public Sub MakesAnInvoiceOfAPackingListAndRecordsIt()
            Dim k = Key()
            ' Saves packing list PL<k> of buyer B<k>; the third value, A<k>, is what the profit
            ' report later shows as Cno, and the invoice line asserted below shows its carpet as
            ' quality Q1 and size 5.0X8.0 at rate 10.
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            ' Gives buyer B<k> a rate row for quality Q1 and design D1 before the invoice is made.
            Db.Exec("insert into buyerrate values (@p0,'Q1','D1','12','F')", "B" & k)
            Dim f = OpenOn("PL" & k)
            ' Ticking CheckBox2 is what makes the freight box TextBox2 visible, and the freight
            ' typed there is stored in the invoice's freight column.
            f.CheckBox2.Checked = True
            Assert.True(f.TextBox2.Visible)
            f.TextBox2.Text = "50"
            f.TextBox7.Text = "20"
            f.TextBox8.Text = "18"
            f.CheckBox5.Checked = True
            f.RadioButton4.Checked = True
            ' Button4 makes the invoice: Panel1 is hidden, the invoice row is stored under IN
            ' followed by the packing list number, and an Invoice_ report is written.
            f.Button4.PerformClick()
            Assert.False(f.Panel1.Visible)
            Assert.Equal("50", Db.Scalar("select freight from invoice where invoiceno=@p0", "INPL" & k))
            ' Worked line: one 5.0X8.0 carpet is 5 × 8 = 40 sq ft, and 40 at rate 10.00 gives
            ' 400.00, with the fields separated by tabs.
            Assert.Contains("Q1 5.0X8.0" & vbTab & vbTab & "1" & vbTab & "40.00" & vbTab & "10.00" & vbTab & "400.00", Report("Invoice_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub MakesAnInvoiceWithTheNewInvoiceScreen()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of Invice_new)()
            ' The newer screen lists packing lists directly, and its third column (SubItems(2))
            ' shows the buyer code.
            Dim row = f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k)
            Assert.Equal("B" & k, row.SubItems(2).Text)
            row.Selected = True
            ' On this screen Button1 takes up the selected list before Button4 makes the invoice,
            ' which is again named IN plus the list number.
            f.Button1.PerformClick()
            f.Button4.PerformClick()
            Assert.False(f.Panel1.Visible)
            Assert.Contains("INPL" & k, Report("Invoice_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub WritesShippingInstructionsOfAnInvoice()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = OpenOn("PL" & k)
            ' Button17 switches to the shipping documents panel Panel15, RadioButton5 picks
            ' shipping instructions, and Button20 writes them as a shpinstr_ report.
            f.Button17.PerformClick()
            Assert.True(f.Panel15.Visible)
            f.RadioButton5.Checked = True
            f.Button20.PerformClick()
            Assert.Contains("Cons", Report("shpinstr_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub AsksForAListAndForNumericAmounts()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of Invice)()
            ' One OK is queued for each of the two message boxes the clicks below raise, and
            ' Dialogs.Last() reads the latest message.
            Dialogs.Answer("OK", "OK")
            ' No list is selected yet, so Button4 stops at the list message before any amount is
            ' read.
            f.Button4.PerformClick()
            Assert.Equal("Please select Invoice No in the List", Dialogs.Last())
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k).Selected = True
            f.CheckBox1.Checked = True
            ' A ticked discount with a non-numeric amount is refused, and the assertion below
            ' shows the amount box is emptied as well.
            f.TextBox1.Text = "ten"
            f.Button4.PerformClick()
            Assert.Equal("Discount Amount Should be in Numerics Only", Dialogs.Last())
            Assert.Equal("", f.TextBox1.Text)
            f.Close()
        End Sub

        ' A ticked discount whose amount is cleared is asked for on both screens, and no invoice is made.
        <Fact>
        Public Sub AsksForTheAmountOfATickedAdjustment()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = OpenOn("PL" & k)
            f.CheckBox1.Checked = True
            ' An empty amount is refused with the same message as a non-numeric one.
            f.TextBox1.Text = ""
            f.RadioButton4.Checked = True
            Dialogs.Answer("OK")
            f.Button4.PerformClick()
            Assert.Equal("Discount Amount Should be in Numerics Only", Dialogs.Last())
            f.Close()
            Dim g = Open(Of Invice_new)()
            g.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k).Selected = True
            ' Button1 takes up the list before the discount is ticked, as in the other new-screen
            ' tests.
            g.Button1.PerformClick()
            g.CheckBox1.Checked = True
            g.TextBox1.Text = ""
            Dialogs.Answer("OK")
            g.Button4.PerformClick()
            Assert.Equal("Discount Amount Should be in Numerics Only", Dialogs.Last())
            ' An empty report text shows that the refused click wrote no invoice report.
            Assert.Equal("", Report("Invoice_"))
            g.Close()
        End Sub

        <Fact>
        Public Sub RecordsTheAreaOfAPackingCumInvoice()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = OpenOn("PL" & k)
            ' CheckBox5 with RadioButton2 records a packing-cum-invoice, whose stored area is 40
            ' for the one 5.0X8.0 carpet (5 × 8).
            f.CheckBox5.Checked = True
            f.RadioButton2.Checked = True
            f.Button4.PerformClick()
            Assert.Equal(40D, CDec(Db.Scalar("select area from invoice where invoiceno=@p0", "INPL" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub BackFromShippingDocsShowsTheInvoiceOptions()
            Dim f = Open(Of Invice)()
            ' No list is needed here: Button17 opens the shipping documents and Button19 goes
            ' back, which shows Panel1 again.
            f.Button17.PerformClick()
            f.Button19.PerformClick()
            Assert.True(f.Panel1.Visible)
            f.Close()
        End Sub

        <Fact>
        Public Sub AsksForAListAgainWhenTheSelectionIsCleared()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = OpenOn("PL" & k)
            ' Clearing the only selected row leaves SelectedItems empty, so Button4 has to ask
            ' again even though OpenOn had selected the row.
            f.ListView2.SelectedItems(0).Selected = False
            Dialogs.Answer("OK")
            f.Button4.PerformClick()
            Assert.Equal("Please select Invoice No in the List", Dialogs.Last())
            f.Close()
            Dim g = Open(Of Invice_new)()
            Dim row = g.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k)
            row.Selected = True
            g.Button1.PerformClick()
            ' Deselecting after Button1 checks that the new screen reads the selection again at
            ' Button4.
            row.Selected = False
            Dialogs.Answer("OK")
            g.Button4.PerformClick()
            Assert.Equal("Please select Invoice No in the List", Dialogs.Last())
            g.Close()
        End Sub

        <Fact>
        Public Sub WritesTheMarksOnShippingInstructionsII()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of Invice_new)()
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k).Selected = True
            ' Invice_new has the same shipping documents; RadioButton6 chooses shipping
            ' instructions II, written as shpinstr2_ with the marks M1 of the saved packing list.
            f.Button17.PerformClick()
            f.RadioButton6.Checked = True
            f.Button20.PerformClick()
            Assert.Contains("M1", Report("shpinstr2_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub WritesTheMarksOnShippingInstructionsIIOfAnInvoice()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            ' The same shipping instructions II, reached through Invice with its list selected.
            Dim f = OpenOn("PL" & k)
            f.Button17.PerformClick()
            f.RadioButton6.Checked = True
            f.Button20.PerformClick()
            Assert.Contains("M1", Report("shpinstr2_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditsARecordedInvoice()
            Dim k = Key()
            ' One invoice line for IN<k> of buyer B<k>; the update below has to change its noofpcs
            ' to the 4 typed in txtBaleNo.
            Db.Exec("insert into invoice values (@p0,'3','1','12','120',@p1,'OS','20','18','0','0','0','-','Cons')", "IN" & k, "B" & k)
            Dim f = Open(Of editInvoice)()
            f.cmbInvoiceNo.Text = "IN" & k
            ' Button1 loads the invoice's lines into listviewInvoice, and a line has to be
            ' selected before it is edited.
            f.Button1.PerformClick()
            f.listviewInvoice.Items(0).Selected = True
            f.txtBaleNo.Text = "4"
            ' Yes answers the confirmation, and OK answers the message after the update.
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("4", Db.Scalar("select noofpcs from invoice where invoiceno=@p0", "IN" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowsTheProfitOfAPackingList()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            ' Form10 works out the profit of the packing list named in ComboBox1; Button2 fills
            ' the ReportViewer's first data source with Class1 rows, which are read here directly.
            Dim f = Open(Of Form10)()
            f.ComboBox1.Text = "PL" & k
            f.Button2.PerformClick()
            Dim rows = CType(f.ReportViewer1.LocalReport.DataSources(0).Value, IEnumerable).Cast(Of Class1)().ToList()
            ' Single also checks that the list has exactly one carpet row.
            Assert.Equal("A" & k, rows.Single().Cno)
            f.Close()
        End Sub

        ' A purchase of the carpet with no rate yet: the cost is the packing rate, 40 sq ft at 10.
        <Fact>
        Public Sub ShowsTheProfitOnThePackingRateWhenThePurchaseHasNoRate()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Db.Exec("update packinggeneral set currate='2' where packinglistno=@p0", "PL" & k)
            ' A purchase of carpet A<k> on challan CH<k> for quality Q1, design D1 and size
            ' 5.0X8.0, with its rate field left empty.
            Db.Exec("insert into purchase values ('OS1','01/01/2000',@p1,@p0,'S1','Q1','D1','5.0X8.0','Red','','F','0','10','T1','1','1')", "A" & k, "CH" & k)
            Dim f = Open(Of Form10)()
            f.ComboBox1.Text = "PL" & k
            f.Button2.PerformClick()
            Dim row = CType(f.ReportViewer1.LocalReport.DataSources(0).Value, IEnumerable).Cast(Of Class1)().Single()
            Assert.Equal(400D, row.Profit)
            f.Close()
        End Sub

        <Fact>
        Public Sub WritesTheBalanceReportOfABuyerOrder()
            Dim k = Key()
            ' Order OS<k> of buyer B<k>; only the listed columns are set.
            Db.Exec("insert into ordersheet (osno,dat,buyercode,dd) values (@p0,'01-12-2026',@p1,'31-12-2026')", "OS" & k, "B" & k)
            ' One detail line of quantity 2, spanning bales 1 to 2.
            Db.Exec("insert into sheetdetails (osno,siz,design,shape,color,quantity,tno,startbale,endbale,quality) values (@p0,'5.0X8.0','D1','Rect','Red','2',1,'1','2','Q1')", "OS" & k)
            Dim f = Open(Of Form7)()
            f.txtodrno.Text = "OS" & k
            ' Button2 writes Ordbal_reportII, whose checked line holds the quantity 2, then the
            ' order date and the order number, separated by tabs.
            f.Button2.PerformClick()
            Dim sheet = Report("Ordbal_reportII")
            Assert.Contains("2" & vbTab & "01-12-2026" & vbTab & "OS" & k, sheet)
            f.Close()
        End Sub

        ' Order with bales 3 to 5: an issue of two bales from 3, none packed, and bale 5 packed.
        <Fact>
        Public Sub PrintIVShowsThePackingListOnItsOwnBale()
            Dim k = Key()
            Db.Exec("insert into ordersheet (osno,dat,buyercode,dd) values (@p0,'01-12-2026',@p1,'31-12-2026')", "OS" & k, "B" & k)
            Db.Exec("insert into sheetdetails (osno,siz,design,shape,color,quantity,tno,startbale,endbale,quality) values (@p0,'5.0X8.0','D1','Rect','Red','3',1,'3','5','Q1')", "OS" & k)
            ' Two issue slips: I1 for bales 3 to 4, and I2 for bale 5.
            Db.Exec("insert into issueorder (id,osno,dat,quantity,tno,slipno,startbale,endbale) values ('I1',@p0,'02-12-2026',2,'1','S1','3','4'), ('I2',@p0,'02-12-2026',1,'1','S2','5','5')", "OS" & k)
            ' The carpet number 5-5 in packingdetail ties bale 5 to packing list PL<k>.
            Db.Exec("insert into packingdetail (carpetno,orderno,packinglistno) values ('5-5',@p0,@p1)", "OS" & k, "PL" & k)
            Dim f = Open(Of Form7)()
            f.txtodrno.Text = "OS" & k
            f.Button4.PerformClick()
            ' Single fails unless exactly one report line starts with bale 5.
            Dim bale5 = Report("Ordbal_reportII").Split(ControlChars.Lf).Single(Function(l) l.StartsWith("5" & vbTab))
            ' On that line the packing list number is followed by 0.
            Assert.Contains(vbTab & "PL" & k & vbTab & "0", bale5)
            f.Close()
        End Sub

        ' Two orders of one buyer, with bales 1 and 1 to 3, each issued from bale 1.
        <Fact>
        Public Sub PrintIVOfABuyerShowsEachIssueOnItsOwnOrder()
            Dim k = Key()
            ' Order OS1<k> has one bale and OS3<k> has three, because the loop value is used both
            ' as the quantity and as the end bale (@p1 twice).
            For Each o In {"1", "3"}
                Db.Exec("insert into ordersheet (osno,dat,buyercode,dd) values (@p0,'01-12-2026',@p1,'31-12-2026')", "OS" & o & k, "B" & k)
                Db.Exec("insert into sheetdetails (osno,siz,design,shape,color,quantity,tno,startbale,endbale,quality) values (@p0,'5.0X8.0','D1','Rect','Red',@p1,1,'1',@p1,'Q1')", "OS" & o & k, o)
                Db.Exec("insert into issueorder (id,osno,dat,quantity,tno,slipno,startbale,endbale) values ('I1',@p0,'02-12-2026',1,'1','S1','1','1')", "OS" & o & k)
            Next
            Dim f = Open(Of Form7)()
            ' Searching by buyer code rather than by order number puts both orders into one
            ' report.
            f.byercode.Text = "B" & k
            f.Button4.PerformClick()
            Dim loom = Report("Ordbal_reportII").Split(ControlChars.Lf).Where(Function(l) l.Contains("ON LOOM")).ToList()
            ' Exactly two ON LOOM lines appear, one for each issue, and both start with bale 1, so
            ' neither issue is shown on the other's order.
            Assert.Equal(2, loom.Count)
            Assert.All(loom, Sub(l) Assert.StartsWith("1" & vbTab, l))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesOnlyTheChosenLineOfAnInvoice()
            Dim k = Key()
            ' Two lines of IN<k> whose areas are 12 and 13.
            Db.Exec("insert into invoice values (@p0,'3','1','12','120',@p1,'OS','20','18','0','0','0','-','Cons'),(@p0,'3','1','13','120',@p1,'OS','21','19','0','0','0','-','Cons')", "IN" & k, "B" & k)
            Dim f = Open(Of editInvoice)()
            f.cmbInvoiceNo.Text = "IN" & k
            f.Button1.PerformClick()
            ' The line is chosen by the area in its third column, not by its position in the list.
            f.listviewInvoice.Items.Cast(Of ListViewItem)().First(Function(r) r.SubItems(2).Text = "12").Selected = True
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            ' group_concat of the areas left is 13 alone, so the other line was not touched.
            Assert.Equal("13", Db.Scalar("select group_concat(area) from invoice where invoiceno=@p0", "IN" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub UpdatingAgainWithNoLineChosenChangesNoLine()
            Dim k = Key()
            Db.Exec("insert into invoice values (@p0,'3','1','12','120',@p1,'OS','20','18','0','0','0','-','Cons')", "IN" & k, "B" & k)
            Dim f = Open(Of editInvoice)()
            f.cmbInvoiceNo.Text = "IN" & k
            f.Button1.PerformClick()
            f.listviewInvoice.Items(0).Selected = True
            f.txtBaleNo.Text = "4"
            ' Two answers are queued for each of the two update clicks: a Yes and an OK.
            Dialogs.Answer("Yes", "OK", "Yes", "OK")
            f.btnupdate.PerformClick()
            ' This second click comes after the first update with no new line chosen, and the
            ' stored noofpcs stays 4.
            f.btnupdate.PerformClick()
            Assert.Equal("4", Db.Scalar("select noofpcs from invoice where invoiceno=@p0", "IN" & k))
            f.Close()
        End Sub
    End Class
End Namespace
