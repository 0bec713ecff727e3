Namespace Materials
    Public Class MaterialReportTests
        Inherits ProgramTest

        <Fact>
        Public Sub ShowsTheLedgerAndSummaryOfAnItemAndPrintsIt()
            Dim k = Key()
            ' The purchase of 30 on 01/04/2026 falls before the period, which starts on the 5th.
            Db.Exec("insert into purchasematerial values('01/04/2026','B1','Supplier','St',@p0,'S1','30','10','300','Kg.','L1','5','','0','','1','1','','')", "L" & k)
            ' The issue of 12 at rate 10 on 10/04/2026 falls inside the period.
            Db.Exec("insert into issuedmaterial values('C1','OS1','SL1','7','10/04/2026',@p0,'S1','12','','10',0)", "L" & k)
            ' The return of 5 on 12/04/2026 falls inside the period.
            Db.Exec("insert into creditmaterial values('C1','SL1','12/04/2026',@p0,'S1','5','','OS1','8','0','10')", "L" & k)
            Dim f = Open(Of Material_Purchase_and_Issue_Report)()
            f.RadioButton1.Checked = True
            f.cmbitem.Text = "L" & k
            f.Datfrom.Value = New Date(2026, 4, 5)
            f.Datto.Value = New Date(2026, 4, 30)
            ' The purchase before the period is the opening balance.
            f.Button7.PerformClick()
            Dim rows = f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) String.Join(" ", x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToList()
            ' The running balance goes 30 − 12 = 18, then 18 + 5 = 23. The value column is
            ' quantity × rate 10: 120.00 for the issue and 50.00 for the return.
            Assert.Equal({"10/04/2026 7 C1 S1 30.000 0 12  18.000 10 120.00", "12/04/2026 8 C1 S1 18.000 5 0  23.000 10 50.00"}, rows)
            f.Button1.PerformClick()
            Dim text = Report(" Mat_Pur_")
            ' The printed ledger holds the return row's columns, tab separated.
            Assert.Contains("12/04/2026" & vbTab & "8" & vbTab & "C1 S1" & vbTab & "18.000" & vbTab & "5" & vbTab & "0" & vbTab & "23.000", text)

            f.Button2.PerformClick()
            ' The summary from its fourth column on shows opening 30, received 5, issued 12, a
            ' blank and closing 30 + 5 − 12 = 23.
            Assert.Equal("30.000 5.000 12.000  23.000", String.Join(" ", f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(3).Take(5).Select(Function(c) c.Text)))
            f.Close()
        End Sub

        <Fact>
        Public Sub TheSummaryForAWeaverShowsOnlyItsOwnCredit()
            Dim k = Key()
            Db.Exec("insert into issuedmaterial values(@p1,'OS1','SL1','7','10/04/2026',@p0,'S1','12','','10',0)", "L" & k, "A" & k)
            ' Two weavers return yarn on the same credit challan and date.
            Db.Exec("insert into creditmaterial values(@p1,'SL1','12/04/2026',@p0,'S1','5','','OS1','8','0','10'),(@p2,'SL2','12/04/2026',@p0,'S1','3','','OS1','8','0','10')", "L" & k, "A" & k, "B" & k)
            Dim f = Open(Of Material_report)()
            f.cmbodrno.Text = "L" & k
            f.ComboBox5.Text = "A" & k
            f.Datfrom.Value = New Date(2026, 4, 1)
            f.Datto.Value = New Date(2026, 4, 30)
            ' Button30 lists item L k for weaver A k over April.
            f.Button30.PerformClick()
            Dim rows = f.ListView3.Items.Cast(Of ListViewItem).Select(Function(x) String.Join(" ", x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToList()
            ' The issue row shows N/A for the shade and order OS1; the credit row shows a dash. B
            ' k's 3 is left out, and the total row counts 2 items, 12.000 issued and 5.000
            ' returned.
            Assert.Equal({"7 10/04/2026 L" & k & " N/A 12.000 0.000 OS1 A" & k & " SL1", "8 12/04/2026 L" & k & " S1 0.000 5.000 - A" & k & " SL1", "Total. 2  Items   12.000 5.000   "}, rows)
            f.Close()
        End Sub

        <Fact>
        Public Sub AnEmptyLedgerIsNotPrinted()
            Dim f = Open(Of Material_Purchase_and_Issue_Report)()
            ' With nothing listed, the print is refused and the summary asks for an item.
            f.Button1.PerformClick()
            Assert.Equal("There are no data for print", Dialogs.Last())
            f.Button2.PerformClick()
            Assert.Equal("Please Select Item ", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub TheConsumptionOfAnItemNamedWithAnXIsTotalled()
            Dim k = Key()
            ' The order is for 2 pieces of size 5x8, written with a lower-case x.
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',2,'1',@p2,'F','1','2','01/03/2026','5x8','','','','')", "W" & k, "OS" & k, "SL" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5x8','D1','Rect.','Red','2','','0',1,'1','2','0','2.000',0,@p1,'10.00')", "OS" & k, "Q" & k)
            ' The material MIX k contains an X, and the size is written with an x.
            Db.Exec("insert into materialsetting values(@p0,'D1',@p1,'S1','0.5','Sq.Ft.','5x8','0','0')", "Q" & k, "MIX" & k)
            Dim f = Open(Of material_consumption)()
            f.cmbslipno.Text = "SL" & k
            f.Button1.PerformClick()
            Assert.Equal("MIX" & k & " S1", f.ListView4.Items(0).Text)
            ' The total is 0.5 times the area in ListView1's fifth column, to three decimals.
            Assert.Equal(Format(0.5 * CDec(f.ListView1.Items(0).SubItems(4).Text), "0.000"), f.ListView4.Items(0).SubItems(3).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ASlipWithAnOrderInAnotherUnitListsEachCarpetWithItsOwnArea()
            Dim k = Key()
            ' The slip's first order is in feet; its second is in meters, in a size that sizescale does not list.
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',2,'1',@p2,'F','1','2','01/03/2026','5x8','','','',''),(@p0,@p3,'01/01/2026',1,'1',@p2,'M','3','3','01/03/2026','1.71x2.43','','','','')", "W" & k, "OS" & k, "SL" & k, "OM" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5x8','D1','Rect.','Red','2','','0',1,'1','2','0','2.000',0,@p2,'10.00'),(@p1,'1.71x2.43','D1','Rect.','Red','1','','0',1,'3','3','0','2.000',0,@p2,'10.00')", "OS" & k, "OM" & k, "Q" & k)
            Dim f = Open(Of material_consumption)()
            f.cmbslipno.Text = "SL" & k
            f.Button1.PerformClick()
            ' The rows are keyed by size, and ToDictionary throws on a repeated key, so each size
            ' must appear on exactly one row.
            Dim rows = f.ListView1.Items.Cast(Of ListViewItem).ToDictionary(Function(x) x.SubItems(3).Text, Function(x) x.SubItems(4).Text & " " & x.SubItems(5).Text)
            ' Area times pieces: 5x8 feet is 40 a piece; the meter size can't be put in feet, so it counts 0.
            Assert.Equal(2, rows.Count)
            ' 5 × 8 = 40 a piece, × 2 pieces = 80.
            Assert.Equal("80 2", rows("5x8"))
            Assert.Equal("0 1", rows("1.71x2.43"))
            f.Close()
        End Sub
    End Class
End Namespace
