Imports System.IO

Namespace Masters
    Public Class LoomTests
        Inherits ProgramTest

        ' An issued carpet: contractor C<k>, order OS<k>, slip S<k>, carpet E<k>, one 5X8 piece in feet.
        Private Shared Sub Issued(k As String)
            ' The issue is dated 10/12/2026, inside the December range the report tests choose.
            Db.Exec("insert into issueorder values (@p0,@p1,'10/12/2026',2,'1',@p2,'F','1',@p3,'20/12/2026','5X8','','','','')", "C" & k, "OS" & k, "S" & k, "E" & k)
            ' The sheet details give order "OS" & k its quality Q1, design D1 and colour Red,
            ' which the looming report prints.
            Db.Exec("insert into sheetdetails values (@p0,'5X8','D1','Rect','Red','2','','2',1,'1','2','0','0','0','Q1','10')", "OS" & k)
        End Sub


        ''' <summary>
        ''' Issues a carpet and fills the loom visit form for it with the given progress and an
        ''' inspector, then presses save with OK queued for the message.
        ''' </summary>
        Private Shared Function Visit(k As String, progress As String) As loom_visit_report
            Issued(k)
            Dim f = Open(Of loom_visit_report)()
            f.cmbosno.SelectedItem = "OS" & k
            f.cmbid.SelectedItem = "C" & k
            f.cmbslipno.SelectedItem = "S" & k
            f.cmbcno.SelectedItem = "E" & k
            f.ComboBox4.Text = progress
            f.TextBox2.Text = "Inspector"
            Dialogs.Answer("OK")
            f.Button12.PerformClick()
            ' The form is returned still open, so the caller can close it after the save message
            ' has been recorded.
            Return f
        End Function

        <Fact>
        Public Sub RecordsALoomVisit()
            Dim k = Key()
            Visit(k, "50%").Close()
            Assert.Equal("Data Saved", Dialogs.Last())
            Assert.Equal("50%", Db.Scalar("select progress from loomvisit where cno=@p0 and slipno=@p1 and visitby='Inspector'", "E" & k, "S" & k))
        End Sub

        <Fact>
        Public Sub ALoomVisitNeedsItsProgress()
            Dim k = Key()
            Visit(k, "").Close()
            ' An empty progress is refused; the message text is checked as the program shows it,
            ' spelling included.
            Assert.Equal("Please Fill Progresh Field", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from loomvisit where cno=@p0", "E" & k))
        End Sub

        <Fact>
        Public Sub WritesTheLoomReportOfAnOrder()
            Dim k = Key()
            Issued(k)
            ' The weaver row supplies the name and street that the report prints before the slip.
            Db.Weaver("C" & k, "Weaver " & k, "Street")
            ' The buyer list stops at a NULL code, which only other tests' bare rows have (the program writes every column).
            Db.Exec("delete from ordersheet where buyercode is null")
            Dim f = Open(Of Loom_Report)()
            ' With CheckBox3 cleared the report is chosen by order number rather than by
            ' contractor.
            f.CheckBox3.Checked = False
            f.osno.Text = "OS" & k
            f.datfrom.Value = New Date(2026, 12, 1)
            f.datto.Value = New Date(2026, 12, 31)
            f.Button12.PerformClick()
            ' The report name begins with a space, and the row holds name, street, slip and issue
            ' date separated by tabs.
            Assert.Contains("Weaver " & k & vbTab & "Street" & vbTab & "S" & k & vbTab & "10/12/2026", Report(" loom_visit_report-_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub TheDetailLoomReportLeavesNoLineForAnIssueOutsideTheDates()
            Dim k = Key()
            Issued(k)
            ' An earlier slip of the same weaver, issued in October, before the chosen dates.
            Db.Exec("insert into issueorder values (@p0,@p1,'10/10/2026',2,'1',@p2,'F','1',@p3,'20/10/2026','5X8','','','','')", "C" & k, "OS" & k, "R" & k, "E" & k)
            Dim f = Open(Of Loom_Report)()
            ' With CheckBox3 set the detail report is made for the contractor in cmbid.
            f.CheckBox3.Checked = True
            f.cmbid.Text = "C" & k
            f.datfrom.Value = New Date(2026, 12, 1)
            f.datto.Value = New Date(2026, 12, 31)
            f.Button12.PerformClick()
            ' Row 4 names the contractor, row 5 is blank, and the December slip is on row 6.
            Assert.Contains("Contracter Name C" & k & vbLf & vbLf & "S" & k & vbTab & "10/12/2026", Report(" loom_visit_reportdet-_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub WritesTheLoomingReportOfABranch()
            Dim k = Key()
            Issued(k)
            ' The branch row maps contractor "C" & k to branch "Br" & k, and the buyer row gives
            ' that branch a buyer code.
            Db.Exec("insert into branch values (@p0,@p1)", "C" & k, "Br" & k)
            Db.Exec("insert into buyer values (@p0,@p1,'','','','','','','','')", "B" & k, "Br" & k)
            Dim f = Open(Of LoomingnReport)()
            f.cmbBuyer.Text = "Br" & k
            f.DateTimePicker1.Value = New Date(2026, 11, 1)
            f.DateTimePicker2.Value = New Date(2027, 1, 1)
            f.Button1.PerformClick()
            ' Quantity 2 and tno 1 come from the issue order; 5X8 feet is 40 square feet a piece.
            Assert.Contains("Br" & k & vbTab & "10/12/2026" & vbTab & "20/12/2026" & vbTab & "OS" & k & vbTab & "B" & k & vbTab & "1" & vbTab & "Q1" & vbTab & "D1" & vbTab & "Red" & vbTab & "5X8" & vbTab & "2" & vbTab & "80.00", Report("LoomReport_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ALoomingReportThatFailsLetsTheNextOneRun()
            Dim k = Key()
            Issued(k)
            Db.Exec("insert into branch values (@p0,@p1)", "C" & k, "Br" & k)
            Dim f = Open(Of LoomingnReport)()
            f.cmbBuyer.Text = "Br" & k
            f.DateTimePicker1.Value = New Date(2026, 11, 1)
            f.DateTimePicker2.Value = New Date(2027, 1, 1)
            ' No buyer is named as the branch yet, so the buyer code lookup fails.
            Assert.ThrowsAny(Of Exception)(Sub() f.Button1.PerformClick())
            Db.Exec("insert into buyer values (@p0,@p1,'','','','','','','','')", "B" & k, "Br" & k)
            f.Button1.PerformClick()
            ' With the buyer row now present the report lists the branch, dates, order and buyer
            ' code.
            Assert.Contains("Br" & k & vbTab & "10/12/2026" & vbTab & "20/12/2026" & vbTab & "OS" & k & vbTab & "B" & k, Report("LoomReport_"))
            f.Close()
        End Sub
    End Class
End Namespace
