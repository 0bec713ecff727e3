Imports System.Reflection

Namespace Packing
    Public Class InviceTests
        Inherits ProgramTest

        ' Invice as PakingList's Invoice button opens it, with list pl selected.
        Private Shared Function OpenOn(pl As String) As Invice
            Dim f = Open(Of Invice)()
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = pl).Selected = True
            Return f
        End Function

        <Fact>
        Public Sub MakesAnInvoiceOfAPackingListAndRecordsIt()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Db.Exec("insert into buyerrate values (@p0,'Q1','D1','12','F')", "B" & k)
            Dim f = OpenOn("PL" & k)
            f.CheckBox2.Checked = True
            Assert.True(f.TextBox2.Visible)
            f.TextBox2.Text = "50"
            f.TextBox7.Text = "20"
            f.TextBox8.Text = "18"
            f.CheckBox5.Checked = True
            f.RadioButton4.Checked = True
            f.Button4.PerformClick()
            Assert.False(f.Panel1.Visible)
            Assert.Equal("50", Db.Scalar("select freight from invoice where invoiceno=@p0", "INPL" & k))
            Assert.Contains("Q1 5.0X8.0" & vbTab & vbTab & "1" & vbTab & "40.00" & vbTab & "10.00" & vbTab & "400.00", Report("Invoice_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub MakesAnInvoiceWithTheNewInvoiceScreen()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of Invice_new)()
            Dim row = f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k)
            Assert.Equal("B" & k, row.SubItems(2).Text)
            row.Selected = True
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
            Dialogs.Answer("OK", "OK")
            f.Button4.PerformClick()
            Assert.Equal("Please select Invoice No in the List", Dialogs.Last())
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "PL" & k).Selected = True
            f.CheckBox1.Checked = True
            f.TextBox1.Text = "ten"
            f.Button4.PerformClick()
            Assert.Equal("Discount Amount Should be in Numerics Only", Dialogs.Last())
            Assert.Equal("", f.TextBox1.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub EditsARecordedInvoice()
            Dim k = Key()
            Db.Exec("insert into invoice values (@p0,'3','1','12','120',@p1,'OS','20','18','0','0','0','-','Cons')", "IN" & k, "B" & k)
            Dim f = Open(Of editInvoice)()
            f.cmbInvoiceNo.Text = "IN" & k
            f.Button1.PerformClick()
            f.listviewInvoice.Items(0).Selected = True
            f.txtBaleNo.Text = "4"
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("4", Db.Scalar("select noofpcs from invoice where invoiceno=@p0", "IN" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowsTheProfitOfAPackingList()
            Dim k = Key()
            PakingListTests.Saved("PL" & k, "B" & k, "A" & k)
            Dim f = Open(Of Form10)()
            f.ComboBox1.Text = "PL" & k
            f.Button2.PerformClick()
            Dim rows = CType(f.ReportViewer1.LocalReport.DataSources(0).Value, IEnumerable).Cast(Of Class1)().ToList()
            Assert.Equal("A" & k, rows.Single().Cno)
            f.Close()
        End Sub

        <Fact>
        Public Sub WritesTheBalanceReportOfABuyerOrder()
            Dim k = Key()
            Db.Exec("insert into ordersheet (osno,dat,buyercode,dd) values (@p0,'01-12-2026',@p1,'31-12-2026')", "OS" & k, "B" & k)
            Db.Exec("insert into sheetdetails (osno,siz,design,shape,color,quantity,tno,startbale,endbale,quality) values (@p0,'5.0X8.0','D1','Rect','Red','2',1,'1','2','Q1')", "OS" & k)
            Dim f = Open(Of Form7)()
            f.txtodrno.Text = "OS" & k
            f.Button2.PerformClick()
            Dim sheet = Report("Ordbal_reportII")
            Assert.Contains("2" & vbTab & "01-12-2026" & vbTab & "OS" & k, sheet)
            f.Close()
        End Sub
    End Class
End Namespace
