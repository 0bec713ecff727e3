Imports System.Reflection

Namespace Orders
    Public Class Issueorder2Tests
        Inherits ProgramTest

        <Fact>
        Public Sub EditsTheRateOfAnIssuedSlip()
            ' Eight hex characters of a fresh GUID make a key that no other run shares. That way
            ' tests need no cleanup between them.
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',4,1,'1','5','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            ' isudetails and isumasterrate tie the slip to quality Q<k>, design D1 and the
            ' starting rate of 10.00, which the update below replaces.
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10.00','0.00','0.00',@p3,'D1','5.0X8.0')", "W" & k, "O" & k, "S" & k, "Q" & k)
            ' Issueorder's "Edit Isu. Order" button opens this screen modally.
            Dim f = Open(Of Issueorder2)()
            f.txtSlipNo.Text = "S" & k
            ' txtSlipNo_KeyDown is not public, so it is invoked by reflection with Enter. Loading
            ' the slip this way fills the weaver id from the slip's issue row.
            f.GetType().GetMethod("txtSlipNo_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.txtSlipNo, New KeyEventArgs(Keys.Enter)})
            Assert.Equal("W" & k, f.txtId.Text)
            f.list.Items(0).Selected = True
            ' The bale column joins the start and end bales, 1 and 4, as "1-4".
            Assert.Equal("1-4", f.list.Items(0).SubItems(1).Text)
            f.txtrate.Text = "12.50"
            ' Only checked lines are updated. The selection decides which line the rate box
            ' belongs to, and the check marks it for btnupdate.
            f.list.Items(0).Checked = True
            ' The replies go to the confirmation and then to the success message.
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            ' The new rate is written to isumasterrate.weavingrate and to the knots column of
            ' isudetails. The bale range stays 1 to 4, so a rate edit leaves the issue row's bales
            ' alone.
            Assert.Equal("12.50", Db.Scalar("select weavingrate from isumasterrate where slipno=@p0", "S" & k))
            Assert.Equal("12.50", Db.Scalar("select knots from isudetails where slipno=@p0", "S" & k))
            Assert.Equal("4", Db.Scalar("select endbale from issueorder where slipno=@p0", "S" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditingOneLineOfAnOrderKeepsTheOrderTotalOfAllItsLines()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            ' Order O<k> has line 1 (4 issued on slip S<k>) and line 2 (2 issued on slip T<k>).
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B1','10','6','F','P1','1','10','01/02/2026','','',0)", "O" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',4,1,'1','5','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','5','',2,2,'6','10','7','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'2',@p2,'F','6','7','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "T" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10.00','0.00','0.00',@p3,'D1','5.0X8.0')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Dim f = Open(Of Issueorder2)()
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            f.list.Items(0).Selected = True
            f.txtrate.Text = "12.50"
            f.list.Items(0).Checked = True
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal("6", Db.Scalar("select issueqnty from ordersheet where osno=@p0", "O" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ASlipOfTwoLinesShowsTheAreaOfEachLine()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            ' The slip's issue rows keep each line's size in paymode, as saving a slip writes them.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','2','',2,1,'1','2','1','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into sheetdetails values(@p0,'4.0X6.0','D2','Rect.','Blue','2','',2,2,'3','4','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            ' Both issue rows are on slip S<k> with tno 1 and 2, so one slip loads two lines of
            ' different sizes.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'2',@p2,'F','3','4','01/04/2026','4.0X6.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D2','Blue','2','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Dim f = Open(Of Issueorder2)()
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            ' The rows are sorted by column 12, the line's tno, because the load order is not
            ' fixed.
            Dim rows = f.list.Items.Cast(Of ListViewItem)().OrderBy(Function(r) r.SubItems(12).Text).ToList()
            Assert.Equal({"1", "2"}, rows.Select(Function(r) r.SubItems(12).Text).ToArray())
            ' Column 8 is each line's area per carpet, from its own size: 5.0 × 8.0 = 40.00 and
            ' 4.0 × 6.0 = 24.00.
            Assert.Equal({"40.00", "24.00"}, rows.Select(Function(r) r.SubItems(8).Text).ToArray())
            ' Both lines selected: each material row carries its own quantity.
            Db.Exec("insert into materialsetting values(@p0,'D1','WOOL','WOOL RED','1.5','Sq.Ft.','Red','Red','0')", "Q" & k)
            ' The material settings are added after the slip has loaded. Selecting the rows
            ' afterwards still finds them, so the material list is read when the selection
            ' changes.
            Db.Exec("insert into materialsetting values(@p0,'D2','WOOL','WOOL BLUE','2.5','Sq.Ft.','Blue','Blue','0')", "Q" & k)
            rows(0).Selected = True
            rows(1).Selected = True
            ' The last column of each material row is its quantity. Joining name and quantity and
            ' sorting makes the check independent of row order.
            Dim mats = f.listMaterials.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "=" & r.SubItems(r.SubItems.Count - 1).Text).OrderBy(Function(t) t).ToArray()
            Assert.Equal({"WOOL BLUE=2.5", "WOOL RED=1.5"}, mats)
            ' The details total the material of both lines: WOOL 1.5 + 2.5.
            f.cbShowDetails.Checked = True
            Assert.Equal({"WOOL=4"}, f.listMaterials.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "=" & r.SubItems(1).Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub ASavedSplitOpensOneFreshScreen()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',4,1,'1','5','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10.00','0.00','0.00',@p3,'D1','5.0X8.0')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Dim f = Open(Of Issueorder2)()
            ' The sub job order box is ticked and numbered before the slip loads, so the split
            ' goes to slip J<k>.
            f.cbSubJobOrder.Checked = True
            f.txtSubJobOrder.Text = "J" & k
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            f.list.Items(0).Selected = True
            f.list.Items(0).Checked = True
            ' One of the slip's four carpets is split off.
            f.txtquantity.Text = "1"
            Dialogs.Answer("Yes")
            f.btnadd.PerformClick()
            ' List1 now holds the pending split line with quantity 1.
            Assert.Equal("1", f.List1.Items(0).Text)
            ' Each fresh screen the save opens is closed once it shows, and counted.
            Dim shown As New HashSet(Of Form)
            ' CloseOthers watches for other Issueorder2 screens, closes each one and adds it to
            ' shown. Its watcher is stopped once the click returns.
            Dim t = CloseOthers(Of Issueorder2)(f, shown)
            ' Two confirmations are answered Yes and the final message OK.
            Dialogs.Answer("Yes", "Yes", "OK")
            f.Button2.PerformClick()
            t.Stop()
            Assert.Contains("Successfully saved", Dialogs.Seen)
            ' The split slip J<k> holds one carpet.
            Assert.Equal(1.0, CDbl(Db.Scalar("select quantity from issueorder where slipno=@p0", "J" & k)))
            ' Exactly one fresh screen is shown, not one per confirmation.
            Assert.Equal(1, shown.Count)
        End Sub

        <Fact>
        Public Sub ShowingTheDetailsBeforeALineIsSelectedListsNothing()
            Dim f = Open(Of Issueorder2)()
            ' With no line selected there is nothing to total, so the details list stays empty.
            f.cbShowDetails.Checked = True
            Assert.Equal(0, f.listMaterials.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub ClearingTheQuantityOfALineAsksForAQuantity()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',4,1,'1','5','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Dim f = Open(Of Issueorder2)()
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            f.list.Items(0).Selected = True
            ' list_DoubleClick loads the selected line into the edit boxes, such as txtPqnty.
            Handler(f, "list_DoubleClick", EventArgs.Empty)
            f.txtPqnty.Text = ""
            Dialogs.Answer()
            f.btnPupdate.PerformClick()
            Assert.Equal("Please Enter Valid Quantity.", Dialogs.Last())
            ' The rejected update leaves the line's quantity at 4.
            Assert.Equal("4", f.list.Items(0).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub TheIssueOrderPrintTotalsTheYarnOfEveryShade()
            Dim k = Key()
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            ' 2 carpets of 5.0X8.0 feet (80 sq. ft.) need 1.5 of WOOL 2PLY per sq. ft.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            ' materialsetting2 holds the per-shade requirement that the print reads. The 1.5 is
            ' inserted as a number, not as text.
            Db.Exec("insert into materialsetting2 values(@p0,'D1','WOOL','WOOL 2PLY',1.5,'Sq.Ft.','Red','Red','0')", "Q" & k)
            Dim f = Open(Of Issueorder2)()
            ' btnPrint shows the print options. With CheckBox7 cleared, Button12 prints the issue
            ' order of the chosen weaver and challan.
            f.btnPrint.PerformClick()
            f.CheckBox7.Checked = False
            f.cmbid.Text = "W" & k
            f.cmbchallan.Text = "S" & k
            f.Button12.PerformClick()
            Dim text = Report(" Issuorder_report")
            ' The shade's requirement is 80 × 1.5 = 120.00, shown after the material and its
            ' submaterial.
            Assert.Contains(vbLf & " WOOL" & vbTab & " WOOL 2PLY" & vbTab & "120.00" & vbTab, text)
            ' The Total sits under Req.Qty and adds up the shades' requirements.
            Assert.Contains(vbLf & vbTab & "Total" & vbTab & "120" & vbLf, text)
            f.Close()
        End Sub

        <Fact>
        Public Sub OpeningProposesTheLargestCarpetNo()
            ' Digits past an Integer's range are dropped, so no other row's number beats this one.
            Db.Exec("insert into carpetno values(@p0)", "CN1999999999 " & Key())
            Dim f = Open(Of Issueorder2)()
            ' 1999999999 is below Integer.MaxValue, 2147483647, so it parses whole and becomes the
            ' proposal.
            Assert.Equal("1999999999", f.txtLcno.Text)
            f.Close()
        End Sub
    End Class
End Namespace
