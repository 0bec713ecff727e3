Imports System.IO

Namespace Payments
    Public Class PaymentsTests
        Inherits ProgramTest


        ' The tests' receipts and payments are dated on a day of their own, apart from other parts' data.
        Private Shared ReadOnly Day As New Date(2001, 1, 2)
        Private Shared ReadOnly DayText As String = Day.ToString("dd/MM/yyyy")

        ' A weaver's receipt of two 5x8 ft carpets (80 sq ft, penalty 50) on a slip rated 10 a sq ft, commission 1.
        Private Shared Sub Receipt(id As String, slip As String)
            Db.Exec("insert into recieved values (@p0,'OS1',@p1,'B1','T1',@p2,'CH1','2','50','ok','10','5x8',@p2,'F','0','0','0')", id, slip, DayText)
            Db.Exec("insert into isumasterrate (id,slipno,weavingrate,comission) values (@p0,@p1,'10','1')", id, slip)
        End Sub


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
            f.Button3.PerformClick()
            Assert.Equal(2, f.listDue.Items.Count)
            Assert.Equal({"80.00", "800.00", "50.00", "750.00", "80.00"}, {4, 6, 7, 8, 9}.Select(Function(c) f.listDue.Items(0).SubItems(c).Text).ToArray())
            Assert.Equal("300.00", f.listDone.Items(0).SubItems(1).Text)
            Assert.Equal({"750.00", "300.00", "80.00", "530.00"}, {f.lbdue.Text, f.lbDone.Text, f.Label18.Text, f.lbBal.Text})
            f.Button5.PerformClick()
            Assert.Contains("Name: W" & k, Report("Payment_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2RecordsAPaymentAndAnOpeningBalance()
            Dim k = Key()
            Dim f = Payments2("W" & k)
            f.cmbSlip.Text = "S" & k
            f.txtDdno.Text = "D" & k
            f.txtAmt.Text = "500"
            f.CheckBox1.Checked = True
            f.Button1.PerformClick()
            Dialogs.Answer("OK")
            f.btnSave.PerformClick()
            Assert.Equal("Data Save Successfully", Dialogs.Last())
            Assert.Equal("-500", Db.Scalar("select amount from payments where id=@p0 and slipno=@p1", "W" & k, "S" & k))
            Assert.Equal("Amount Return", Db.Scalar("select remarks from payments where id=@p0", "W" & k))
            f.CheckBox1.Checked = False
            f.RadioButton6.Checked = True
            f.txtAmt.Text = "1200"
            f.Button1.PerformClick()
            f.btnSave.PerformClick()
            Assert.Equal("1200", Db.Scalar("select amount from netbal where id=@p0 and ddno='Opn.Balance'", "W" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2RefusesAnEntryWithoutPartyAndASaveWithoutEntries()
            Dim f = Payments2("")
            f.txtAmt.Text = "500"
            f.Button1.PerformClick()
            Assert.Equal("Please Select contractor Id", Dialogs.Last())
            Assert.Equal(0, f.listPayEntry.Items.Count)
            f.btnSave.PerformClick()
            Assert.Equal("No Record For Save", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub Payments2ModesListTheirPartiesAndSlips()
            Dim k = Key()
            Db.Exec("insert into invoice values (@p0,'1','1','40','1000','BY1','O-1-02/01/2001','10','9','0','0','0','-',@p1)", "I" & k, "N" & k)
            Db.Exec("insert into purchasematerial values (@p0,'CH1',@p1,'Addr','Wool','W1','10','5','50','T','L1','0','O1','0',@p2,'-','1','0','0')", DayText, "M" & k, "V" & k)
            Dim f = Payments2("")
            f.RadioButton4.Checked = True
            Assert.Contains("N" & k, f.cmbId.Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.Contains("I" & k, f.cmbSlip.Items.Cast(Of Object).Select(Function(o) o.ToString))
            f.RadioButton3.Checked = True
            Assert.Contains("M" & k, f.cmbId.Items.Cast(Of Object).Select(Function(o) o.ToString))
            Assert.False(f.rbProcessW.Enabled)
            f.RadioButton1.Checked = True
            Assert.True(f.rbProcessW.Checked)
            f.Close()
        End Sub

        <Fact>
        Public Sub PaymentReport2ListsThePurchasesOfAPeriodAndPrintsIt()
            Dim k = Key()
            Db.Exec("insert into purchase values ('OS1',@p0,@p1,'B1',@p2,'Q1','D1','5x8','Red','10','F','0','10','T1','1','1')", DayText, "CH" & k, "P" & k)
            Dim p = Payments2("")
            p.Button29.PerformClick()
            Dim f = Application.OpenForms.OfType(Of TORVAVIK.Payment_Report2)().Last()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.RadioButton3.Checked = True
            f.Button3.PerformClick()
            Assert.Contains(f.listDue.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = "P" & k)
            f.Button2.PerformClick()
            Assert.Contains("P" & k, Report("Payment_report_"))
            f.Close()
            p.Close()
        End Sub

        <Fact>
        Public Sub PaymentSummery2PaysABillShowsTheLedgerAndEditsTheVoucher()
            Dim k = Key()
            TORVAVIK.components.sale_item = 0
            Dim f = Open(Of TORVAVIK.Payment_summery2)()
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
            f.Button8.PerformClick()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.cmbnam.Text = "P" & k
            f.Button2.PerformClick()
            Assert.Contains(f.ListView1.Items.Cast(Of ListViewItem), Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Contains("700")))
            f.Button1.PerformClick()
            Assert.Contains("P" & k, Report("Print_Party_Ledger"))
            f.Button6.PerformClick()
            f.Button10.PerformClick()
            f.txtmemono.Text = "M" & k
            f.Button11.PerformClick()
            Assert.Equal("700", f.txtamount.Text)
            f.txtamount.Text = "650"
            f.btnUpdate.PerformClick()
            Assert.Equal("650", Db.Scalar("select amount from payments where id=@p0 and ddno=@p1", "P" & k, "M" & k))
            f.Button10.PerformClick()
            f.cmbnam.Text = "P" & k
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
            f.btnSave.PerformClick()
            Assert.Equal("Please Select Weaver Name", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub BankacAddsEntriesWithARunningBalance()
            Dim f = Open(Of TORVAVIK.Bankac)()
            f.dt.Text = "14122026"
            f.par.Text = "Deposit"
            f.amt.Text = "1000"
            f.Button2.PerformClick()
            f.par.Text = "Rent"
            f.dc.Text = "Cr."
            f.TextBox1.Text = "C77"
            f.amt.Text = "300"
            f.Button2.PerformClick()
            Assert.Equal(2, f.det.Items.Count)
            Assert.Equal({"Rent Chq.No C77", "", "300.00", "700.00", "Dr."}, f.det.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text).ToArray())
            Assert.Equal("Balance (Rs.) : 700.00 Dr.", f.blr.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub BankacRefusesAnEntryWithoutAmount()
            Dim f = Open(Of TORVAVIK.Bankac)()
            f.par.Text = "Deposit"
            f.Button2.PerformClick()
            Assert.Equal("Please Fill the Value in Amount Field", Dialogs.Last())
            Assert.Equal(0, f.det.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub MapPrintShowsCutSlipsPrintsTheBillAndTakesItsPayment()
            Dim k = Key()
            Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr','Q1','D1','Red','5x8','1','10','1','B1','S1','F','ok',@p3)", DayText, "G" & k, "W" & k, "C" & k)
            Dim f = Open(Of TORVAVIK.map_print)()
            f.Datfrom.Value = Day.AddDays(-1)
            f.Datto.Value = Day.AddDays(1)
            f.RadioButton1.Checked = True
            f.cmbnam.Text = "W" & k
            f.Button30.PerformClick()
            Dim grid = f.ReportViewer1.Controls.OfType(Of DataGridView)().First()
            Assert.True(grid.Rows.Count > 0)
            f.cmbbilno.Text = "G" & k
            f.Button1.PerformClick()
            Assert.Contains("W" & k, Report("Fin_Bill_"))
            Assert.True(f.Panel1.Visible)
            f.txtAmt.Text = "400"
            f.txtDdno.Text = "V" & k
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
                Db.Exec("insert into wasrec values (@p0,@p1,@p2,'OS1','Addr',@p3,'D1','Red','5x8','1',@p4,'1','B1','S1','Feet','ok','C1')", DayText, "G" & k, "W" & k, "Q" & k, r)
            Next
            Dim f = Open(Of TORVAVIK.map_print)()
            f.RadioButton1.Checked = True
            f.cmbnam.Text = "W" & k
            f.cmbbilno.Text = "G" & k
            f.Button1.PerformClick()
            ' Bill lines from sheet row 9: line, rate, pieces, quality, rate, area, amount.
            Dim rows = Report("Fin_Bill_").Split(ControlChars.Lf)
            Assert.Equal({"1", "10", "2", " Q" & k, "10", "80", "800.00"}, rows(9).Split(ControlChars.Tab).Take(7).ToArray())
            Assert.Equal({"2", "12", "1", " Q" & k, "12", "40", "480.00"}, rows(10).Split(ControlChars.Tab).Take(7).ToArray())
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
            f.chkbal.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button30.PerformClick()
            Dim row = CType(f.BindingSource.DataSource, List(Of TORVAVIK.map_class)).Single()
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
    End Class
End Namespace
