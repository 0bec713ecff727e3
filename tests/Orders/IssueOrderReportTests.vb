Imports System.Reflection

Namespace Orders
    Public Class IssueOrderReportTests
        Inherits ProgramTest

        ' Weaver W<k> got 4 carpets of order O<k> (line 1) on slip S<k>, and handed back 1.
        Private Shared Function Issued() As String
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'M','1','4','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','6','',4,1,'1','6','3','2.000',1,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,'1','1','01/04/2026',@p3,'1','0','---','12','5.0X8.0','15/03/2026','F','1','0','0')", "W" & k, "O" & k, "S" & k, "C" & k)
            Db.Exec("insert into materialsetting values(@p0,'D1','WOOL','WOOL 2PLY','1.5','Sq.Ft.','Red','0','0')", "Q" & k)
            Return k
        End Function

        <Fact>
        Public Sub ShowsASlipOfAWeaverWithItsDetails()
            ' Button3 fills the list from the weaver id and the slip typed in. With a slip chosen,
            ' each row's text is an order number, and the columns after it hold design, colour,
            ' size and the counts.
            Dim k = Issued()
            Dim f = Open(Of issueorderReport)()
            ' The weaver, order, slip and quality names all carry the same key, so one key finds
            ' every row Issued inserted.
            f.txtId.Text = "W" & k
            f.cmbSlip.Text = "S" & k
            f.Button3.PerformClick()
            Dim row = f.list.Items(0)
            Assert.Equal("O" & k, row.Text)
            Assert.Equal({"D1", "Red", "5.0X8.0"}, {row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(3).Text})
            ' Columns 6 to 8 should read 4, 1 and 3. That is the four carpets issued, the one
            ' handed back and the three still out.
            Assert.Equal({"4", "1", "3"}, {row.SubItems(6).Text, row.SubItems(7).Text, row.SubItems(8).Text})
            ' The row has to be selected before the double click, because the handler works on the
            ' selected row.
            row.Selected = True
            ' list_MouseDoubleClick is not public, so reflection calls it directly. It gets the
            ' list as sender and a left-button double click, as a real click would pass.
            f.GetType().GetMethod("list_MouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.list, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
            Assert.True(f.Panel5.Visible)
            ' ListView1 lists the order's quality Q<k>. ListView2 holds exactly one material row,
            ' the WOOL 2PLY setting that Issued inserted for quality Q<k> and design D1.
            Assert.Equal("Q" & k, f.ListView1.Items(0).Text)
            Assert.Equal("WOOL 2PLY", f.ListView2.Items.Cast(Of ListViewItem)().Single().SubItems(1).Text)
            ' Button5 hides the detail panel again, without closing the form.
            f.Button5.PerformClick()
            Assert.False(f.Panel5.Visible)
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowsAllOrdersOfAWeaverAndPrintsThem()
            Dim k = Issued()
            Dim f = Open(Of issueorderReport)()
            f.txtId.Text = "W" & k
            ' With no slip typed in, the list is grouped by slip, so the first row's text is slip
            ' S<k>, not an order.
            f.Button3.PerformClick()
            Assert.Equal("S" & k, f.list.Items(0).Text)
            ' Button1 prints what the list shows. Report then returns the text written under the
            ' name prefix, which must contain the weaver id and the slip.
            f.Button1.PerformClick()
            Dim text = Report("Issued_Order_Report_")
            Assert.Contains("W" & k, text)
            Assert.Contains("S" & k, text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowsALotIssuedOnTwoSlipsOnceAndTheNextOrder()
            Dim k = Issued()
            ' The same order O<k> and line are issued a second time, on slip T<k> with bales 5 and
            ' 6.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'M','5','6','01/04/2026','F')", "W" & k, "O" & k, "T" & k)
            ' A different order, P<k>, goes to the same weaver on slip U<k>.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',3,'1',@p2,'M','1','3','01/04/2026','F')", "W" & k, "P" & k, "U" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','3','',3,1,'1','3','3','2.000',0,@p1,'10.00')", "P" & k, "Q" & k)
            Dim f = Open(Of issueorderReport)()
            f.txtId.Text = "W" & k
            f.Button3.PerformClick()
            ' The lot issued on both S<k> and T<k> appears once, under S<k>, and U<k> comes next.
            ' The expected list also holds two rows with empty text, after the slips and in that
            ' order.
            Assert.Equal({"S" & k, "U" & k, "", ""}, f.list.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowWithoutAWeaverIdAsksForIt()
            Dim f = Open(Of issueorderReport)()
            f.txtId.Text = ""
            ' Answer gets no replies here, because the only dialog is the message itself. Last
            ' returns the latest message recorded.
            Dialogs.Answer()
            f.Button3.PerformClick()
            Assert.Equal("Please Select Id.", Dialogs.Last())
            ' Without an id nothing is listed.
            Assert.Equal(0, f.list.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub ASlipShowsEachOfItsOrders()
            Dim k = Issued()
            ' A second order, P<k>, is put on the same slip S<k>, so the slip holds two orders.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',3,'1',@p2,'M','1','3','01/04/2026','F')", "W" & k, "P" & k, "S" & k)
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','3','',3,1,'1','3','3','2.000',0,@p1,'10.00')", "P" & k, "Q" & k)
            Dim f = Open(Of issueorderReport)()
            f.txtId.Text = "W" & k
            f.cmbSlip.Text = "S" & k
            f.Button3.PerformClick()
            ' The texts are sorted before comparing, so row order does not matter. The two empty
            ' texts sort ahead of O<k> and P<k>.
            Assert.Equal({"", "", "O" & k, "P" & k}, f.list.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text).OrderBy(Function(t) t).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub ASlipShowsEverySheetRowOfAnOrderLineInFull()
            Dim k = Issued()
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','6','',4,1,'1','6','3','2.000',1,@p1,'10.00')", "O" & k, "Q" & k)
            Dim f = Open(Of issueorderReport)()
            f.txtId.Text = "W" & k
            f.cmbSlip.Text = "S" & k
            f.Button3.PerformClick()
            ' Only the first two rows are compared, and their designs are sorted, so D1 and D2 may
            ' come in either order.
            Assert.Equal({"D1", "D2"}, f.list.Items.Cast(Of ListViewItem)().Take(2).Select(Function(r) r.SubItems(1).Text).OrderBy(Function(t) t).ToArray())
            f.Close()
        End Sub
    End Class
End Namespace
