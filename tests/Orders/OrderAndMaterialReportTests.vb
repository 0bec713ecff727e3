Namespace Orders
    Public Class OrderAndMaterialReportTests
        Inherits ProgramTest

        <Fact>
        Public Sub WritesTheOrderAndYarnIssuedToAWeaver()
            ' The key is the first eight hex characters of a new Guid, and every seeded id carries
            ' it with a letter prefix, so the asserts can only match rows this test wrote.
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B1','5',4,'F','P1','1','5','01/02/2026','','',0)", "O" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0',@p1,'Rect.','Red','5','',4,1,'1','5','3','2.000',0,'Q1','10.00')", "O" & k, "D" & k)
            ' This issue row ties weaver W to order O through slip S on tno 1, bales 1 to 4, and
            ' the weaver row written next gives that id a name and address.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'M','1','4','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Dim f = Open(Of Order_and_Material_Report)()
            f.osno.Text = "O" & k
            f.cmbid.Text = "W" & k
            f.datfrom.Value = New Date(2026, 1, 1)
            ' RadioButton6 chooses which report Button12 writes, and Report then returns the text
            ' of the report whose name matches the pattern.
            f.RadioButton6.Checked = True
            f.Button12.PerformClick()
            Dim text = Report("*Order_Material_Report-_")
            Assert.Contains("S" & k, text)
            ' The report must name both the slip and the design, so the order's line and the yarn
            ' issued against it appear together.
            Assert.Contains("D" & k, text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AnIssueWithoutDetailsGetsNoMapNumberOfTheSlipBefore()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            ' Two slips of the same weaver and order follow, on different dates and bale ranges,
            ' so the report has an earlier slip and a later one to tell apart.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'M','1','4','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k & "1")
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'02/03/2026',2,'2',@p2,'M','5','6','02/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k & "2")
            ' Only the first slip's line has issue details; the second slip has a map of that quality and design.
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,@p4,'','1','','')", "W" & k, "O" & k, "S" & k & "1", "Q" & k, "D" & k)
            ' The map row belongs to the second slip and carries the same quality Q and design D
            ' as the first slip's issue details.
            Db.Exec("insert into mapno values('02/03/2026',@p0,@p1,@p2,@p3,@p4,'','')", "S" & k & "2", "W" & k, "M" & k, "Q" & k, "D" & k)
            Dim f = Open(Of Order_and_Material_Report)()
            f.osno.Text = "O" & k
            f.cmbid.Text = "W" & k
            f.datfrom.Value = New Date(2026, 1, 1)
            f.RadioButton3.Checked = True
            f.Button12.PerformClick()
            Dim text = Report("*Order_Material_Report-_")
            Assert.Contains("S" & k & "2", text)
            ' The second slip is printed but the map number is not, because the only issue details
            ' belong to the first slip, so the map is never matched to a detailed line.
            Assert.DoesNotContain("M" & k, text)
            f.Close()
        End Sub
    End Class
End Namespace
