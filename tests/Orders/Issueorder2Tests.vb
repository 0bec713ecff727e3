Imports System.Reflection

Namespace Orders
    Public Class Issueorder2Tests
        Inherits ProgramTest

        <Fact>
        Public Sub EditsTheRateOfAnIssuedSlip()
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',4,1,'1','5','3','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10.00','0.00','0.00',@p3,'D1','5.0X8.0')", "W" & k, "O" & k, "S" & k, "Q" & k)
            ' Issueorder's "Edit Isu. Order" button opens this screen modally.
            Dim f = Open(Of Issueorder2)()
            f.txtSlipNo.Text = "S" & k
            f.GetType().GetMethod("txtSlipNo_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.txtSlipNo, New KeyEventArgs(Keys.Enter)})
            Assert.Equal("W" & k, f.txtId.Text)
            f.list.Items(0).Selected = True
            Assert.Equal("1-4", f.list.Items(0).SubItems(1).Text)
            f.txtrate.Text = "12.50"
            f.list.Items(0).Checked = True
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal("12.50", Db.Scalar("select weavingrate from isumasterrate where slipno=@p0", "S" & k))
            Assert.Equal("12.50", Db.Scalar("select knots from isudetails where slipno=@p0", "S" & k))
            Assert.Equal("4", Db.Scalar("select endbale from issueorder where slipno=@p0", "S" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub OpeningProposesTheLargestCarpetNo()
            ' Digits past an Integer's range are dropped, so no other row's number beats this one.
            Db.Exec("insert into carpetno values(@p0)", "CN1999999999 " & Key())
            Dim f = Open(Of Issueorder2)()
            Assert.Equal("1999999999", f.txtLcno.Text)
            f.Close()
        End Sub
    End Class
End Namespace
