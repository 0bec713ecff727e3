Imports System.IO

Namespace Payments
    ''' <summary>
    ''' Form tests of the payment screens Payments2, Payment_Report2, Payment_summery2,
    ''' Payment_summery0, Bankac and map_print. Each test writes rows into tables such as recieved,
    ''' purchase, purchasematerial, finiss, wasrec, finrec and payments, drives the form's buttons,
    ''' and then checks the form's lists, the printed report text or the stored rows.
    ''' </summary>
    Public Class PaymentsTests
        Inherits ProgramTest


        ' The tests' receipts and payments are dated on a day of their own, apart from other parts' data.
        Private Shared ReadOnly Day As New Date(2001, 1, 2)
        ''' <summary>
        ''' The text form of Day, written into every date column these tests fill and compared with
        ''' the dates the forms list.
        ''' </summary>
        Private Shared ReadOnly DayText As String = Day.ToString("dd/MM/yyyy")

        ' A weaver's receipt of two 5x8 ft carpets (80 sq ft, penalty 50) on a slip rated 10 a sq ft, commission 1.
        Private Shared Sub Receipt(id As String, slip As String)
            ' DayText fills both date columns of the receipt, so the receipt falls inside the
            ' one-day-either-side period that Payments2 is given.
            Db.Exec("insert into recieved values (@p0,'OS1',@p1,'B1','T1',@p2,'CH1','2','50','ok','10','5x8',@p2,'F','0','0','0')", id, slip, DayText)
            ' The slip's weaving rate of 10 and commission of 1 are stored in isumasterrate, keyed
            ' by the same id and slip.
            Db.Exec("insert into isumasterrate (id,slipno,weavingrate,comission) values (@p0,@p1,'10','1')", id, slip)
        End Sub


        ''' <summary>
        ''' Opens Payments2 on a period from the day before Day to the day after, so rows dated Day
        ''' fall inside it, and sets the party id; callers then choose a mode and click.
        ''' </summary>
        Private Shared Function Payments2(id As String) As TORVAVIK.Payments2
            Dim f = Open(Of TORVAVIK.Payments2)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.cmbId.Text = id
            Return f
        End Function

        <Fact>
        Public Sub Payments2ShowsTheWeavingDuesAndPaymentsOfAPartyAndPrintsThem()
            Dim k = Key()
            Receipt("W" & k, "S" & k)
            Db.Exec("insert into payments values (@p1,'D1','By Cash','300',@p0,@p2,'','Weaving ',@p1)", "W" & k, DayText, "S" & k)
            Dim f = Payments2("W" & k)
            ' Button3 lists the party's dues into listDue and its payments into listDone for the
            ' period.
            f.Button3.PerformClick()
            Assert.Equal(2, f.listDue.Items.Count)
            ' Worked row: 2 × 5x8 ft = 80 sq ft (column 4); 80 at 10 = 800 (column 6); penalty 50
            ' (column 7); 800 − 50 = 750 (column 8); commission 1 on 80 sq ft = 80 (column 9).
            Assert.Equal({"80.00", "800.00", "50.00", "750.00", "80.00"}, {4, 6, 7, 8, 9}.Select(Function(c) f.listDue.Items(0).SubItems(c).Text).ToArray())
            Assert.Equal("300.00", f.listDone.Items(0).SubItems(1).Text)
            ' Totals: dues 750, paid 300, Label18 80, and a balance of 530 = 750 − 300 + 80.
            Assert.Equal({"750.00", "300.00", "80.00", "530.00"}, {f.lbdue.Text, f.lbDone.Text, f.Label18.Text, f.lbBal.Text})
            ' Button5 prints the statement as a Payment_ report that names the party.
            f.Button5.PerformClick()
            Assert.Contains("Name: W" & k, Report("Payment_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2RecordsAPaymentAndAnOpeningBalance()
            Dim k = Key()
            Dim f = Payments2("W" & k)
            ' No receipt exists for W<k>, so the payment is keyed only by the slip and memo number
            ' typed here.
            f.cmbSlip.Text = "S" & k
            f.txtDdno.Text = "D" & k
            f.txtAmt.Text = "500"
            ' CheckBox1 turns the entry into a return, which is stored negated (−500) with the
            ' remark Amount Return.
            f.CheckBox1.Checked = True
            ' Button1 lists the entry, and btnSave writes the list; a save with nothing listed is
            ' refused, as the next test shows.
            f.Button1.PerformClick()
            ' The OK is queued before the save whose success message it answers.
            Dialogs.Answer("OK")
            f.btnSave.PerformClick()
            Assert.Equal("Data Save Successfully", Dialogs.Last())
            Assert.Equal("-500", Db.Scalar("select amount from payments where id=@p0 and slipno=@p1", "W" & k, "S" & k))
            Assert.Equal("Amount Return", Db.Scalar("select remarks from payments where id=@p0", "W" & k))
            f.CheckBox1.Checked = False
            ' RadioButton6 switches to opening balance, so the same two clicks store 1200 in
            ' netbal under the memo Opn.Balance instead of in payments.
            f.RadioButton6.Checked = True
            f.txtAmt.Text = "1200"
            f.Button1.PerformClick()
            f.btnSave.PerformClick()
            Assert.Equal("1200", Db.Scalar("select amount from netbal where id=@p0 and ddno='Opn.Balance'", "W" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2RefusesAnEntryWithoutPartyAndASaveWithoutEntries()
            ' An empty party id.
            Dim f = Payments2("")
            f.txtAmt.Text = "500"
            ' Without a party the entry is refused with a message and nothing is listed.
            f.Button1.PerformClick()
            Assert.Equal("Please Select contractor Id", Dialogs.Last())
            Assert.Equal(0, f.listPayEntry.Items.Count)
            ' With the list still empty, the save stops at its own message.
            f.btnSave.PerformClick()
            Assert.Equal("No Record For Save", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2ModesListTheirPartiesAndSlips()
            Dim k = Key()
            ' Invoice I<k>, whose last value N<k> is the name RadioButton4 lists as a party, with
            ' the invoice number listed as its slip.
            Db.Exec("insert into invoice values (@p0,'1','1','40','1000','BY1','O-1-02/01/2001','10','9','0','0','0','-',@p1)", "I" & k, "N" & k)
            ' A purchasematerial row of supplier M<k> on invoice V<k>, dated Day.
            Db.Exec("insert into purchasematerial values (@p0,'CH1',@p1,'Addr','Wool','W1','10','5','50','T','L1','0','O1','0',@p2,'-','1','0','0')", DayText, "M" & k, "V" & k)
            Dim f = Payments2("")
            f.RadioButton4.Checked = True
            Assert.Contains("N" & k, f.cmbId.Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.Contains("I" & k, f.cmbSlip.Items.Cast(Of Object).Select(Function(o) o.ToString))
            ' RadioButton3 lists the purchase suppliers, and in this mode rbProcessW is disabled.
            f.RadioButton3.Checked = True
            Assert.Contains("M" & k, f.cmbId.Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.False(f.rbProcessW.Enabled)
            ' Back in RadioButton1 mode, rbProcessW is checked.
            f.RadioButton1.Checked = True
            Assert.True(f.rbProcessW.Checked)
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2ListsPurchasesByInvoiceAndByNameWithinThePeriod()
            Dim k = Key()
            ' Supplier M<k> bought on invoice V<k> on the test day and on invoice W<k> a month later.
            Db.Exec("insert into purchasematerial values (@p0,'CH1',@p1,'Addr','Wool','W1','10','5','50','T','L1','0','O1','0',@p2,'-','1','0','0')", DayText, "M" & k, "V" & k)
            Db.Exec("insert into purchasematerial values (@p0,'CH1',@p1,'Addr','Wool','W1','10','5','50','T','L1','0','O1','0',@p2,'-','1','0','0')", Day.AddMonths(1).ToString("dd/MM/yyyy"), "M" & k, "W" & k)
            Dim f = Payments2("")
            ' RadioButton3 with a slip number lists the purchases by invoice.
            f.RadioButton3.Checked = True
            f.cmbSlip.Text = "V" & k
            f.Button3.PerformClick()
            ' One purchase row, then the totals row.
            Assert.Equal({DayText, "Tot.Pcs"}, f.listDue.Items.Cast(Of ListViewItem).Select(Function(i) If(i.Text = "", i.SubItems(1).Text, i.Text)).ToArray())
            ' Clearing the slip and setting the name lists the same supplier by name; the purchase
            ' a month later lies outside the period both times, so only one dated row appears, and
            ' the totals row, whose first column is blank, is read by its Tot.Pcs second column.
            f.cmbSlip.Text = ""
            f.cmbId.Text = "M" & k
            f.Button3.PerformClick()
            Assert.Equal({DayText, "Tot.Pcs"}, f.listDue.Items.Cast(Of ListViewItem).Select(Function(i) If(i.Text = "", i.SubItems(1).Text, i.Text)).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentReport2ListsThePurchasesOfAPeriodAndPrintsIt()
            Dim k = Key()
            ' Suppliers P<k> and B<k> each bought a 5x8 ft carpet at rate 10 on challan CH<k>.
            For Each s In {"P" & k, "B" & k}
                ' Both suppliers share challan CH<k> and Day, and only the supplier column
                ' differs.
                Db.Exec("insert into purchase values ('OS1',@p0,@p1,'B1',@p2,'Q1','D1','5x8','Red','10','F','0','10','T1','1','1')", DayText, "CH" & k, s)
            Next
            Dim p = Payments2("")
            ' Button29 opens Payment_Report2 as a separate form; the test takes the last open form
            ' of that type and closes both forms at the end.
            p.Button29.PerformClick()
            Dim f = Application.OpenForms.OfType(Of TORVAVIK.Payment_Report2)().Last()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            ' RadioButton3 lists the purchases of the period grouped by supplier, with each
            ' supplier's name in the second column of both its dated rows and its Total. row.
            f.RadioButton3.Checked = True
            f.Button3.PerformClick()
            Assert.Contains(f.listDue.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "P" & k)
            ' Each supplier has one purchase row and, in the summary, a total of one item.
            Dim rows = f.listDue.Items.Cast(Of ListViewItem)()
            For Each s In {"P" & k, "B" & k}
                Assert.Equal(1, rows.Count(Function(i) i.Text = DayText AndAlso i.SubItems(1).Text = s))
                ' The count reads "1  Items", with two spaces, as the form writes it.
                Assert.Equal("1  Items", rows.Single(Function(i) i.Text = "Total." AndAlso i.SubItems(1).Text = s).SubItems(2).Text)
            Next
            ' Button2 prints the list as a Payment_report_ report.
            f.Button2.PerformClick()
            Assert.Contains("P" & k, Report("Payment_report_"))
            f.Close()
            p.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2PaysABillShowsTheLedgerAndEditsTheVoucher()
            Dim k = Key()
            ' sale_item is shared state that is set before the form is created; with 0 the payment
            ' below is stored with processof Sale Item, as the assertion shows.
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            ' Button6 opens the payment panel, where DateTimePicker2, cmbnm2 and cmbbil2 take the
            ' date, the party and the bill.
            f.Button6.PerformClick()
            f.DateTimePicker2.Value = Day
            f.cmbnm2.Text = "P" & k
            f.cmbbil2.Text = "B" & k
            f.txtAmt.Text = "700"
            f.txtDdno.Text = "M" & k
            Dialogs.Answer("OK")
            f.btnSave.PerformClick()
            Assert.Equal("Data Save Successfully", Dialogs.Last())
            Assert.Equal("700", Db.Scalar("select amount from payments where id=@p0 and slipno=@p1 and processof='Sale Item'", "P" & k, "B" & k))
            ' Button8 leaves the panel; Button2 then lists party P<k> in the period, and one of
            ' its rows carries the 700.
            f.Button8.PerformClick()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.cmbnam.Text = "P" & k
            f.Button2.PerformClick()
            Assert.Contains(f.ListView1.Items.Cast(Of ListViewItem), Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Contains("700")))
            ' Button1 prints the party ledger as Print_Party_Ledger.
            f.Button1.PerformClick()
            Assert.Contains("P" & k, Report("Print_Party_Ledger"))
            f.Button6.PerformClick()
            ' Button10 with memo M<k> and then Button11 load the voucher for editing, bringing
            ' back the stored 700.
            f.Button10.PerformClick()
            f.txtmemono.Text = "M" & k
            f.Button11.PerformClick()
            Assert.Equal("700", f.txtamount.Text)
            f.txtamount.Text = "650"
            ' btnUpdate rewrites the amount to 650 for the same party and memo number.
            f.btnUpdate.PerformClick()
            Assert.Equal("650", Db.Scalar("select amount from payments where id=@p0 and ddno=@p1", "P" & k, "M" & k))
            f.Button10.PerformClick()
            f.cmbnam.Text = "P" & k
            ' Button12 deletes by party name, after which no payment of P<k> is left.
            f.Button12.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from payments where id=@p0", "P" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2RefusesAPaymentWithoutName()
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            f.Button6.PerformClick()
            f.txtAmt.Text = "700"
            ' No name has been chosen, so the save is refused before anything is listed or stored.
            f.btnSave.PerformClick()
            Assert.Equal("Please Select Weaver Name", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2CountsEveryLineOfABillWithABlankVat()
            Dim k = Key()
            ' Bill C<k> of supplier M<k>: 10 at 5 with the VAT left blank, then 2 at 5 with 10% VAT.
            Db.Exec("insert into purchasematerial values (@p0,@p1,@p2,'Addr','Wool','W1','10','5','50','T','L1','','O1','0','I1','-','1','0','0')", DayText, "C" & k, "M" & k)
            ' The second line: 2 at 5 = 10, with VAT 10.
            Db.Exec("insert into purchasematerial values (@p0,@p1,@p2,'Addr','Wool','W1','2','5','10','T','L1','10','O1','0','I1','-','2','0','0')", DayText, "C" & k, "M" & k)
            ' With sale_item 22 the form lists purchasematerial bills, as the ledger rows below
            ' show.
            TORVAVIK.components.sale_item = 22
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            ' The supplier's ledger: the bill's amount and VAT.
            f.cmbnam.Text = "M" & k
            f.Button2.PerformClick()
            Dim bill = f.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(2).Text = "C" & k)
            ' Amount 60 = 50 + 10, with the blank-VAT line counted, and VAT 1 = 10% of 10; column
            ' 2 of the ledger row holds the bill number.
            Assert.Equal({"60", "1"}, {bill.SubItems(3).Text, bill.SubItems(4).Text})
            ' All suppliers: the supplier's purchases and VAT.
            f.cmbnam.Text = ""
            ' A blank name lists all suppliers, and the supplier's row, found by the name in
            ' column 1, has to show the same 60 and 1.
            f.Button2.PerformClick()
            Dim party = f.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "M" & k)
            Assert.Equal({"60", "1"}, {party.SubItems(3).Text, party.SubItems(4).Text})
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2SummarisesAMaterialBillOnTwoDaysOnceWithItsPayment()
            Dim k = Key()
            ' Bill C<k> of supplier M<k>: 10 at 5 on one day and 10 at 5 on the next, and a payment of 30.
            For Each d In {Day, Day.AddDays(1)}
                ' Each day's line is 10 at 5 = 50, on one bill.
                Db.Exec("insert into purchasematerial values (@p0,@p1,@p2,'Addr','Wool','W1','10','5','50','T','L1','0','O1','0','I1','-','1','0','0')", d.ToString("dd/MM/yyyy"), "C" & k, "M" & k)
            Next
            ' A payment of 30 against bill C<k>, with processof Purchase Item.
            Db.Exec("insert into payments values (@p0,@p1,'By Cash','30',@p2,@p3,'','Purchase Item',@p0)", DayText, "V" & k, "M" & k, "C" & k)
            TORVAVIK.components.sale_item = 22
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            ' The bill alone, summary wise: one row with both lines and the supplier's payment.
            f.CheckBox4.Checked = True
            f.cmbbilno.Text = "C" & k
            f.Button2.PerformClick()
            Dim bill = f.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "M" & k)
            ' Column 3 holds 100 = 50 + 50 and column 6 the payment of 30, and Single checks that
            ' the two days made one row.
            Assert.Equal({100D, 30D}, {CDec(bill.SubItems(3).Text), CDec(bill.SubItems(6).Text)})
            f.Close()
        End Sub

        ' The old party ledger as the data-entry hub opens it for carpet sales and purchases, on the days around from and to.
        Private Shared Function Summery0(from As Date, [to] As Date) As TORVAVIK.Payment_summery0
            ' sale_item is set before the form is created, as for Payment_summery2.
            TORVAVIK.components.sale_item = 20
            Dim f = Open(Of TORVAVIK.Payment_summery0)()
            f.Datfrom.Value = from.AddDays(-1)
            f.Datto.Value = [to].AddDays(1)
            Return f
        End Function

        <Fact>
        Public Sub PaymentSummery0ProposesTheMemoNumberAfterTheLargest()
            Dim k = Key()
            ' A memo number above every one stored, then a smaller one and an opening balance stored after it.
            Dim top = CLng(If(Db.Scalar("select max(cast(ddno as unsigned)) from payments where ddno regexp '^[0-9]{1,9}$'"), 0UL)) + 10
            ' The memos are stored in the order top, 5, Opn.Balance, so the proposal cannot come
            ' from the last row stored.
            For Each d In {top.ToString(), "5", "Opn.Balance"}
                Db.Exec("insert into payments values (@p0,@p1,'By Cash','100',@p2,'B1','','Purchase Carpet',@p0)", DayText, d, "P" & k)
            Next
            Dim f = Summery0(Day, Day)
            ' The proposal is top + 1 (101 in the example): the smaller 5 stored later and the
            ' non-numeric opening balance do not lower it.
            Assert.Equal((top + 1).ToString(), f.txtDdno.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery0ListsAPurchaseChallanOnceWithItsPayments()
            Dim k = Key()
            ' Challan numbers are below 999, so the challan's two days lie in a year of their own.
            Dim rnd As New Random()
            Dim d1 As New Date(1901 + rnd.Next(98), 3, 10)
            ' Next(1, 999) gives a challan number from 1 to 998.
            Dim ch = rnd.Next(1, 999).ToString()
            For Each d In {d1, d1.AddDays(1)}
                Db.Exec("insert into purchase values ('OS1',@p0,@p1,'B1',@p2,'Q1','D1','5x8','Red','10','F','0','10','T1','1','1')", d.ToString("dd/MM/yyyy"), ch, "P" & k)
            Next
            ' A payment of 300 against challan ch, dated the first of the two days.
            Db.Exec("insert into payments values (@p0,@p1,'By Cash','300',@p2,@p3,'','Purchase Carpet',@p0)", d1.ToString("dd/MM/yyyy"), "V" & k, "P" & k, ch)
            Dim f = Summery0(d1, d1.AddDays(1))
            ' CheckBox5 lists the ledger by challan.
            f.CheckBox5.Checked = True
            f.Button2.PerformClick()
            ' Two 5x8 ft carpets at 10 a sq ft: 800, paid 300, balance 500.
            Dim row = f.ListView1.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text = "P" & k).Single()
            ' Single checks that the purchases of the two days made one row for the challan.
            Assert.Equal({ch, "800", "300", "0", "500"}, {2, 3, 4, 5, 6}.Select(Function(c) row.SubItems(c).Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery0OpensThePaymentOfTheLedgerAndOfThePaymentListOnDoubleClick()
            Dim k = Key()
            ' A gate pass issued to party S<k> and a payment of 300 against it.
            Db.Exec("insert into finiss values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','0','T1','1000','ok','','')", DayText, "G" & k, "S" & k)
            ' A payment of 300 against gate pass G<k>, with the remark adv.
            Db.Exec("insert into payments values (@p0,@p1,'By Cash','300',@p2,@p3,'adv','Purchase Carpet',@p0)", DayText, "V" & k, "S" & k, "G" & k)
            Dim f = Summery0(Day, Day)
            f.cmbnam.Text = "S" & k
            ' The green payment row of the ledger, then the row of the plain payment list, open the voucher.
            For Each ledger In {True, False}
                ' CheckBox5 set shows the ledger and cleared shows the plain payment list, and in
                ' both the last row is the payment.
                f.CheckBox5.Checked = ledger
                f.Button2.PerformClick()
                f.ListView1.Items(f.ListView1.Items.Count - 1).Selected = True
                ' Calls the form's ListView1_MouseDoubleClick with a left double click while the
                ' last row is selected.
                Handler(f, "ListView1_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                ' The voucher fields are filled from that row: memo, party and amount.
                Assert.Equal({"V" & k, "S" & k, "300"}, {f.txtmemono.Text, f.cmbnam.Text, f.txtamount.Text})
                ' The selection is cleared so that the next pass selects only its own last row.
                f.ListView1.SelectedItems.Clear()
            Next
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery0ListsOnlySavedPaymentsAndKeepsTheOpeningBalanceListInStep()
            Dim k = Key()
            Dim f = Summery0(Day, Day)
            ' Button6 opens the payment panel.
            f.Button6.PerformClick()
            f.cmbnam.Text = "P" & k
            f.cmbnm2.Text = "P" & k
            f.cmbbil2.Text = "B" & k
            f.txtDdno.Text = "M" & k
            ' An amount that cannot be read is refused with a message and not listed.
            f.txtAmt.Text = "1.2.3"
            Dialogs.Answer("OK")
            ' The refused save lists nothing and stores nothing.
            f.btnSave.PerformClick()
            Assert.NotEqual("", Dialogs.Last())
            Assert.Equal(0, f.listPayEntry.Items.Count)
            Assert.Equal(0L, Db.Scalar("select count(*) from payments where id=@p0", "P" & k))
            ' Two opening balances listed, the last removed (a second click removes nothing), the other saved, then a new one listed.
            f.RadioButton6.Checked = True
            For Each a In {"1200", "800"}
                f.txtAmt.Text = a
                f.Button7.PerformClick()
            Next
            ' Item 1 is the 800.
            f.listPayEntry.Items(1).Selected = True
            f.btnremove.PerformClick()
            f.btnremove.PerformClick()
            Assert.Equal({"1200"}, f.listPayEntry.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text).ToArray())
            ' The save writes the one listed balance, 1200, to netbal.
            f.btnSave.PerformClick()
            Assert.Equal("1200", Db.Scalar("select amount from netbal where id=@p0 and ddno='Opn.Balance'", "P" & k))
            f.txtAmt.Text = "500"
            ' After the save only the new 500 is listed, so the saved entry was cleared from the
            ' list.
            f.Button7.PerformClick()
            Assert.Equal({"500"}, f.listPayEntry.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub BankacAddsEntriesWithARunningBalance()
            Dim f = Open(Of TORVAVIK.Bankac)()
            f.dt.Text = "14122026"
            f.par.Text = "Deposit"
            f.amt.Text = "1000"
            ' Button2 adds the first entry, 1000 with dc left as it is.
            f.Button2.PerformClick()
            f.par.Text = "Rent"
            ' A Cr. entry with cheque number C77, which the form joins to the particulars as "Rent
            ' Chq.No C77".
            f.dc.Text = "Cr."
            f.TextBox1.Text = "C77"
            f.amt.Text = "300"
            f.Button2.PerformClick()
            Assert.Equal(2, f.det.Items.Count)
            ' Columns after the first: particulars, an empty column, 300.00, and the running
            ' balance 1000 − 300 = 700.00 marked Dr.
            Assert.Equal({"Rent Chq.No C77", "", "300.00", "700.00", "Dr."}, f.det.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray())
            ' blr shows the same final balance.
            Assert.Equal("Balance (Rs.) : 700.00 Dr.", f.blr.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub BankacRefusesAnEntryWithoutAmount()
            Dim f = Open(Of TORVAVIK.Bankac)()
            f.par.Text = "Deposit"
            ' No amount is typed, so nothing is added.
            f.Button2.PerformClick()
            Assert.Equal("Please Fill the Value in Amount Field", Dialogs.Last())
            Assert.Equal(0, f.det.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintShowsCutSlipsPrintsTheBillAndTakesItsPayment()
            Dim k = Key()
            ' A wasrec row: cut slip C<k> of weaver W<k> on gate pass G<k>, dated Day.
            Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','1','B1','S1','F','ok',@p3)", DayText, "G" & k, "W" & k, "C" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            ' RadioButton1 with a name and Button30 lists the cut slips into the ReportViewer, and
            ' the test reads the rows of its DataGridView child.
            f.RadioButton1.Checked = True
            f.cmbnam.Text = "W" & k
            f.Button30.PerformClick()
            Dim grid = f.ReportViewer1.Controls.OfType(Of DataGridView)().First()
            Assert.True(grid.Rows.Count > 0)
            f.cmbbilno.Text = "G" & k
            ' Button1 prints the bill of gate pass G<k> as Fin_Bill_ and opens Panel1 for its
            ' payment.
            f.Button1.PerformClick()
            Assert.Contains("W" & k, Report("Fin_Bill_"))
            Assert.True(f.Panel1.Visible)
            f.txtAmt.Text = "400"
            f.txtDdno.Text = "V" & k
            ' Button7 lists the payment, and btnSave stores it with the gate pass as slip and
            ' processof Weaving Carpet.
            f.Button7.PerformClick()
            Dialogs.Answer("OK")
            f.btnSave.PerformClick()
            Assert.Equal("400", Db.Scalar("select amount from payments where id=@p0 and slipno=@p1 and processof='Weaving Carpet'", "W" & k, "G" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintBillsEachRateOfAGatePassOnItsOwnLine()
            Dim k = Key()
            ' Gate pass G<k>: quality Q<k>, two 5x8 ft carpets at rate 10 and one at rate 12.
            For Each r In {"10", "10", "12"}
                ' Three wasrec rows on one gate pass, differing only in the rate.
                Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1',@p4,'1','B1','S1','Feet','ok','C1')", DayText, "G" & k, "W" & k, "Q" & k, r)
            Next
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton1.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            f.Button1.PerformClick()
            ' Bill lines from sheet row 9: line, rate, pieces, quality, rate, area, amount.
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' Rate 10: 2 pieces, 2 × 40 = 80 sq ft, 800.00; the quality is written with a leading
            ' space.
            Assert.Equal({"1", "10", "2", " Q" & k, "10", "80", "800.00"}, rows(9).Split(ControlChars.Tab).Take(7).ToArray())
            ' Rate 12: 1 piece, 40 sq ft, 40 × 12 = 480.00.
            Assert.Equal({"2", "12", "1", " Q" & k, "12", "40", "480.00"}, rows(10).Split(ControlChars.Tab).Take(7).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintBillsPiecesCountedByThePieceAtTheRateEach()
            Dim k = Key()
            ' Gate pass G<k>: three carpets of quality Q<k> paid by the piece at 100.
            For i = 1 To 3
                ' The unit is Pcs, so the carpets are counted by the piece.
                Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1','100','1','B1','S1','Pcs','ok','C1')", DayText, "G" & k, "W" & k, "Q" & k)
            Next
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton1.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            f.Button1.PerformClick()
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' Columns 2 to 4 hold 3 pieces, the quality and the rate 100, and column 6 holds the
            ' amount 3 × 100 = 300.00, with no area in it.
            Assert.Equal({"3", " Q" & k, "100"}, rows(9).Split(ControlChars.Tab).Skip(2).Take(3).ToArray())
            Assert.Equal("300.00", rows(9).Split(ControlChars.Tab)(6))
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintShowsTheWeavingBalance()
            Dim k = Key()
            ' Carpet C<k> of order O<k> was bought and has no receipt yet.
            Db.Exec("insert into purchase values (@p0,@p1,'CH1',@p2,'S1','Q1','D1','5x8','Red','10','F','0','10','T1','1','1')", "O" & k, DayText, "C" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            ' chkbal lists the weaving balance of the order in cmbosno instead of the slips.
            f.chkbal.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button30.PerformClick()
            ' The BindingSource holds the rows shown, and Single checks that there is exactly one.
            Dim row = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Single()
            ' Area 40.00 = 5 × 8, and Remark 400.00 = 40 at 10.
            Assert.Equal({"O" & k, "C" & k, "40.00", "400.00"}, {row.Osno, row.Type, row.Area.ToString(), row.Remark.ToString()})
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintRefusesABillWithoutName()
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Button1.PerformClick()
            Assert.Equal(" Please Select Name ", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintShowsABalancePieceAtItsFlatRate()
            Dim k = Key()
            ' Round carpet C<k> (200) of order O<k> was bought by the piece (unit P) at 10 and has no receipt yet.
            Db.Exec("insert into purchase values (@p0,@p1,'CH1',@p2,'S1','Q1','D1','200','Red','10','P','0','10','T1','1','1')", "O" & k, DayText, "C" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.chkbal.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button30.PerformClick()
            Dim row = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Single()
            ' len reads Piece, and Remark is the rate 10 itself, not multiplied by any area.
            Assert.Equal({"Piece", "10"}, {row.len, row.Remark.ToString()})
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintBillsARateOfTwoDaysOnceAndTotalsTheArea()
            Dim k = Key()
            ' Gate pass G<k>: a 5x8 ft carpet cut at rate 10 on each of two days, and one looped.
            For Each d In {DayText, Day.AddDays(1).ToString("dd/MM/yyyy")}
                Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1','10','1','B1','S1','Feet','ok','C1')", d, "G" & k, "W" & k, "Q" & k)
            Next
            ' finrec holds looped piece L<k> on the same gate pass.
            Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1','10','1','B1','S1','Feet','ok',@p4)", DayText, "G" & k, "W" & k, "Q" & k, "L" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton1.Checked = True
            ' rbtall with CheckBox2 bills the cut and looped pieces together, and with this choice
            ' the first bill line is rows(10).
            f.rbtall.Checked = True
            f.CheckBox2.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            f.Button1.PerformClick()
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' The cut pieces of two days merge into one rate-10 line: 2 pieces, 80 sq ft, 800.00.
            Assert.Equal({"1", "10", "2", " Q" & k, "10", "80", "800.00"}, rows(10).Split(ControlChars.Tab).Take(7).ToArray())
            ' G.Total: 3 pieces (2 cut and 1 looped) and an area of 120.00 = 80 + 40.
            Assert.Equal({"G.Total", "3", "120.00"}, rows(62).Split(ControlChars.Tab).Skip(3).Take(3).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintLoopAndKnotBillCountsAGatePassOfTwoDaysOnce()
            Dim k = Key()
            ' Gate pass G<k>: two 5x8 ft carpets looped at rate 10 on two days; the first, L<k>, is also knotted at 3.
            For Each d In {DayText, Day.AddDays(1).ToString("dd/MM/yyyy")}
                Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1','10','1','B1','S1','Feet','ok',@p4)", d, "G" & k, "W" & k, "Q" & k, If(d = DayText, "L", "M") & k)
            Next
            ' knotrec gives piece L<k> a knot rate of 3.
            Db.Exec("insert into knotrec values (@p0,'3')", "L" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            ' RadioButton2 makes the loop bill, and CheckBox3 adds the knots.
            f.RadioButton2.Checked = True
            f.CheckBox3.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            ' The gate pass spans two days but is counted once: 3 pieces, an area of 80 + 10 = 90,
            ' and 800 + 10 × 3 = 830.
            f.Button1.PerformClick()
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' Loop: 2 pieces, 80 sq ft at 10; knot: 1 piece, twice its 5 ft at 3.
            Assert.Equal({"G.Total", "3", "90.00", "830.00"}, rows(62).Split(ControlChars.Tab).Skip(3).Take(4).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintAllSlipsOfABillAndADesignListTheLoopPieces()
            Dim k = Key()
            ' Gate pass G<k> of design D<k>: carpet C<k> cut and carpet L<k> looped.
            Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr','Q1',@p3,'Red','5x8','1','10','1','B1','S1','Feet','ok',@p4)", DayText, "G" & k, "W" & k, "D" & k, "C" & k)
            Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr','Q1',@p3,'Red','5x8','1','10','1','B1','S1','Feet','ok',@p4)", DayText, "G" & k, "W" & k, "D" & k, "L" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            ' rbtall with a bill and a design lists both kinds of slip of that design.
            f.rbtall.Checked = True
            f.cmbbilno.Text = "G" & k
            ' A bill and a design: the design's pieces, cut from wasrec and looped from finrec.
            f.cmbdgn.Text = "D" & k
            f.Button30.PerformClick()
            ' Payment rows share the list and are told apart by their Quality.
            Dim rows = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Where(Function(r) r.Quality <> "Payment")
            Assert.Equal({"C" & k, "L" & k}, rows.Select(Function(r) r.Type).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintListsNoPaymentWithoutANumberAndSavesNoneOfTheListWhenOneIsRefused()
            Dim k = Key()
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Panel1.Visible = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            f.txtDdno.Text = "V" & k
            ' "400/-" is not a plain number, so Button7 refuses it.
            f.txtAmt.Text = "400/-"
            f.Button7.PerformClick()
            Assert.Equal("Please Fill the Value in Amount Field", Dialogs.Last())
            Assert.Equal(0, f.listPayEntry.Items.Count)
            f.txtAmt.Text = "400"
            f.Button7.PerformClick()
            ' The second payment's remark is longer than the column's 255 characters, which the
            ' server refuses in strict mode, set here for this save alone.
            f.txtRemarks.Text = New String("r"c, 300)
            f.Button7.PerformClick()
            Call New MySql.Data.MySqlClient.MySqlCommand("set session sql_mode='STRICT_TRANS_TABLES'", TORVAVIK.components.con).ExecuteNonQuery()
            f.btnSave.PerformClick()
            Call New MySql.Data.MySqlClient.MySqlCommand("set session sql_mode=@@global.sql_mode", TORVAVIK.components.con).ExecuteNonQuery()
            Assert.NotEqual("", Dialogs.Last())
            ' No payment of W<k> is stored although the first entry was valid, so one refused
            ' entry stops the whole list.
            Assert.Equal(0L, Db.Scalar("select count(*) from payments where id=@p0", "W" & k))
            ' Both entries are still listed after the refused save.
            Assert.Equal(2, f.listPayEntry.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2TotalsASaleSlipOfTwoDaysOnce()
            Dim k = Key()
            ' Sale slip G<k> of party S<k>: an item of 1000 on each of two days, and a payment of 300.
            For Each d In {Day, Day.AddDays(1)}
                ' A finiss item of 1000 on each of the two days.
                Db.Exec("insert into finiss values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','0','T1','1000','ok','','')", d.ToString("dd/MM/yyyy"), "G" & k, "S" & k)
            Next
            Db.Exec("insert into payments values (@p0,@p1,'By Cash','300',@p2,@p3,'','Sale Item',@p0)", DayText, "V" & k, "S" & k, "G" & k)
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            f.Datfrom.Value = Day.AddDays(-1)
            ' The period runs to two days after Day, so both days fall inside it.
            f.Datto.Value = Day.AddDays(2)
            f.cmbnam.Text = "S" & k
            ' cmbnm2_SelectedIndexChanged is called directly after cmbnam is set; lblamt is 2000 −
            ' 300 = 1700, with each day counted once.
            Handler(f, "cmbnm2_SelectedIndexChanged")
            Assert.Equal(1700D, CDec(f.lblamt.Text))
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2SavesNoOpeningBalanceOfTheListWhenOneIsRefused()
            Dim k = Key()
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            f.cmbnm2.Text = "P" & k
            f.cmbbil2.Text = "B" & k
            f.txtAmt.Text = "1200"
            ' The second balance's memo number is longer than the column's 255 characters.
            For Each d In {"Opn.Balance", New String("r"c, 300)}
                f.txtDdno.Text = d
                ' showdata lists the entry, as Button7 does for the other forms.
                f.showdata()
            Next
            Call New MySql.Data.MySqlClient.MySqlCommand("set session sql_mode='STRICT_TRANS_TABLES'", TORVAVIK.components.con).ExecuteNonQuery()
            ' savenet writes the listed opening balances to netbal, and the refused second one
            ' leaves none stored.
            f.savenet()
            Call New MySql.Data.MySqlClient.MySqlCommand("set session sql_mode=@@global.sql_mode", TORVAVIK.components.con).ExecuteNonQuery()
            Assert.NotEqual("", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from netbal where id=@p0", "P" & k))
            Assert.Equal(2, f.listPayEntry.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintAllSlipsRateABoundPieceByItsBinding()
            Dim k = Key()
            ' Gate pass G<k>: 5x8 ft carpet L<k> looped at rate 10 and bound.
            Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','1','B1','S1','Feet','ok',@p3)", DayText, "G" & k, "W" & k, "L" & k)
            ' bindrec records a binding for piece L<k>.
            Db.Exec("insert into bindrec values (@p0,'3')", "L" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.rbtall.Checked = True
            ' rbtall with CheckBox4 lists the slips with their bind rates.
            f.CheckBox4.Checked = True
            f.cmbbilno.Text = "G" & k
            f.Button30.PerformClick()
            ' Twice the 8 ft side, on the piece's 40 sq ft.
            Dim row = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Single(Function(r) r.Type = "L" & k)
            Assert.Equal({16D, 640D}, {row.Rate, row.Remark})
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintListsTheBillsOfANameWithABlankBillNumberAndStillShowsItsSlips()
            Dim k = Key()
            ' Weaver W<k>: gate pass G<k>, then a cut slip whose gate pass number was left blank (NULL).
            Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','1','B1','S1','F','ok',@p3)", DayText, "G" & k, "W" & k, "C" & k)
            ' A cut slip N<k> whose gpno is NULL.
            Db.Exec("insert into wasrec values (@p0,NULL,@p1,'OS1','Addr','Q1','D1','Red','5x8','1','10','1','B1','S1','F','ok',@p2)", DayText, "W" & k, "N" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.RadioButton1.Checked = True
            ' Setting SelectedItem fills cmbbilno with the name's bills, and G<k> has to be among
            ' them despite the NULL.
            f.cmbnam.SelectedItem = "W" & k
            Assert.Contains("G" & k, f.cmbbilno.Items.Cast(Of Object).Select(Function(o) o.ToString))
            f.cmbbilno.Text = "G" & k
            f.Button30.PerformClick()
            Dim rows = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Where(Function(r) r.Quality <> "Payment")
            ' Only C<k> is listed for G<k>; the NULL slip is not.
            Assert.Equal({"C" & k}, rows.Select(Function(r) r.Type).ToArray())
            f.Close()
            ' A blank bill number sorts first and ends every name's bill list, so it goes again.
            Db.Exec("delete from wasrec where gpno is null and id=@p0", "W" & k)
        End Sub

        <Fact>
        Public Sub MapPrintKnotBillChargesEachPieceAtItsOwnRate()
            Dim k = Key()
            ' Gate pass G<k>: 5x8 ft carpets L<k> and M<k> looped at rate 10, knotted at 3 and at 4.
            For Each c In {"L", "M"}
                Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1','10','1','B1','S1','Feet','ok',@p4)", DayText, "G" & k, "W" & k, "Q" & k, c & k)
            Next
            Db.Exec("insert into knotrec values (@p0,'3')", "L" & k)
            ' Piece M<k> has a knot rate of 4.
            Db.Exec("insert into knotrec values (@p0,'4')", "M" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton2.Checked = True
            f.CheckBox3.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            ' Totals: 4 pieces (2 looped and 2 knotted) and an area of 80 + 10 + 10 = 100.
            f.Button1.PerformClick()
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' Loop: 2 pieces, 80 sq ft at 10 (800); knot: twice the 5 ft side of each, at 3 and at 4 (70).
            Assert.Equal({"G.Total", "4", "100.00", "870.00"}, rows(62).Split(ControlChars.Tab).Skip(3).Take(4).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintLoopBillOfAGatePassOfTwoRatesBillsEachPieceOnce()
            Dim k = Key()
            ' Gate pass G<k>: 5x8 ft carpets L<k> looped at rate 10 and M<k> at rate 12, of one quality.
            For Each r In {"10", "12"}
                Db.Exec("insert into finrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1',@p4,'1','B1','S1','Feet','ok',@p5)", DayText, "G" & k, "W" & k, "Q" & k, r, If(r = "10", "L", "M") & k)
            Next
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton2.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            ' Each piece is billed once: 2 pieces, an area of 80, and 400 + 480 = 880.
            f.Button1.PerformClick()
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            ' 40 sq ft at 10 and 40 sq ft at 12.
            Assert.Equal({"G.Total", "2", "80.00", "880.00"}, rows(62).Split(ControlChars.Tab).Skip(3).Take(4).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2TakesANameInThePaymentPanelBeforeAnyInTheLedger()
            Dim k = Key()
            ' Party S<k> has a sale slip, so the payment panel lists the name.
            Db.Exec("insert into finiss values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','0','T1','1000','ok','','')", DayText, "G" & k, "S" & k)
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
            ' Button6 opens the payment panel, and choosing S<k> in cmbnm2 keeps the name there
            ' while lblamt reads 0.
            f.Button6.PerformClick()
            f.cmbnm2.SelectedItem = "S" & k
            Assert.Equal("S" & k, f.cmbnm2.Text)
            Assert.Equal("0", f.lblamt.Text)
            f.Close()
        End Sub
    End Class
End Namespace
