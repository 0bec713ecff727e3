Imports System.IO

Namespace Finishing
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and calls Dispose after it, so the
    ''' cleanup in Dispose runs once after every test here.
    ''' </summary>
    Public Class ReportTests
        Inherits ProgramTest
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Runs after each test, including one that failed an assertion, so FinData.DropMade is
            ' reached even when a test stops early.
            FinData.DropMade()
        End Sub

        <Fact>
        Public Sub EntersACarpetAtAFinisherAndReportsIt()
            ' The suffix from Key goes into every type (T), finisher (F) and bale (B) id, so the
            ' queries and list lookups below can pick out this test's rows among others in the
            ' shared database.
            Dim k = Key()
            ' NewType returns the table name that the next query reads; it holds the finisher id
            ' per bale, with instock set to 1 while the piece is there.
            Dim tbl = FinData.NewType("T" & k)
            FinData.Entered("T" & k, "F" & k, "B" & k)
            Assert.Equal("F" & k, Db.Scalar("select id from " & tbl & " where baleno=@p0 and instock=1", "B" & k))
            ' Entered also leaves the bale in rawstock with quality QF, which the report later
            ' shows in column 2.
            Assert.Equal("QF", Db.Scalar("select quality from rawstock where baleno=@p0", "B" & k))

            Dim r = Open(Of iss_rec_report)()
            r.cmbtype.Text = "T" & k
            r.cmbid.Text = "F" & k
            ' The range starts yesterday, so an entry made today by Entered falls inside it.
            r.Datfrom.Value = Date.Today.AddDays(-1)
            r.btnshow.PerformClick()
            Assert.Equal(1, r.ListView1.Items.Count)
            Dim it = r.ListView1.Items(0)
            Assert.Equal("B" & k, it.SubItems(1).Text)
            Assert.Equal("QF", it.SubItems(2).Text)
            Assert.Equal("7", it.SubItems(11).Text)
            ' The Excel button writes a file whose name starts with fin_iss_rec_, and Report reads
            ' that file back so the bale number can be found in it.
            r.btnexcel.PerformClick()
            Assert.Contains("B" & k, Report("fin_iss_rec_"))
            r.Close()
        End Sub

        <Fact>
        Public Sub ShowsTheBalanceAtAFinisher()
            Dim k = Key()
            FinData.NewType("T" & k)
            FinData.Entered("T" & k, "F" & k, "B" & k)
            Dim f = Open(Of FinishingBalance)()
            f.cmbfinishingtype.Text = "T" & k
            ' radid limits the balance to the one finisher typed into cmbid.
            f.radid.Checked = True
            f.cmbid.Text = "F" & k
            f.btnall.PerformClick()
            Assert.Equal("B" & k, f.ListView1.Items(0).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub TheBalanceListsAPieceInFinishedStockAfterOneInRawStock()
            Dim k = Key()
            FinData.NewType("T" & k)
            FinData.Entered("T" & k, "F" & k, "B" & k)
            FinData.Entered("T" & k, "F" & k, "C" & k)
            ' Moves bale C from rawstock to finishedstock by copying its row with one extra '1'
            ' column appended and then deleting the raw row. The balance then holds one piece from
            ' each stock, and C's quality must still read QF in column 4.
            Db.Exec("insert into finishedstock select *, '1' from rawstock where baleno=@p0", "C" & k)
            Db.Exec("delete from rawstock where baleno=@p0", "C" & k)
            Dim f = Open(Of FinishingBalance)()
            f.cmbfinishingtype.Text = "T" & k
            f.radall.Checked = True
            f.btnall.PerformClick()
            Assert.Equal("QF", f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "C" & k).SubItems(4).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AnEntryAnsweredNoStoresNoCarpetNo()
            Dim k = Key()
            Dim f = Open(Of FinishingEntery)()
            f.cmbfinishingname.Text = "T" & k
            f.txtbale.Text = "B" & k
            ' Queues No as the answer to the question the save raises, so the save ends without
            ' writing a carpetno row.
            Dialogs.Answer("No")
            f.btnsave.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from carpetno where carpetno=@p0", "B" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub TheReportNeedsAProcessType()
            Dim r = Open(Of iss_rec_report)()
            ' Queues an answer for the message box, so the click returns and the test can read the
            ' message text.
            Dialogs.Answer()
            r.btnshow.PerformClick()
            Assert.Equal("Please Select Process Type", Dialogs.Last())
            r.Close()
        End Sub
    End Class
End Namespace
