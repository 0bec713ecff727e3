Namespace Stock
    ''' <summary>
    ''' Every test builds its carpet, challan and quality values from Key(), so that its rows can be
    ''' told apart from other tests' rows in the shared tables.
    ''' </summary>
    Public Class PurchaseTests
        Inherits ProgramTest

        ' One challan line: order 77, supplier S1, 5x8 feet at rate 10.
        Private Shared Sub FillLine(f As Purchasecarpet, cno As String, quality As String)
            f.txtorderno.Text = "77"
            f.txtnameid.Text = "S1"
            f.txtcarpetno.Text = cno
            f.cmbquality.Text = quality
            f.cmbdesign.Text = "D1"
            f.cmbcolor.Text = "Red"
            ' Feet is chosen so the size reads as 5 by 8 feet. That gives area 5 x 8 = 40 and
            ' total 40 x rate 10 = 400, which RecordsAChallanIntoPurchaseAndFinishedStock checks.
            f.radfeet.Checked = True
            f.cmbsiz.Text = "5x8"
            f.txtrate.Text = "10"
        End Sub

        ' Save as the save panel does, closing the fresh entry form it opens.
        Private Shared Sub Save(f As Purchasecarpet)
            ' The first click opens the save panel. CloseOthers is started only after that and
            ' before the panel's save, so the fresh entry form that the save opens gets closed; t
            ' is stopped once the save is done.
            f.btnsavedata.PerformClick()
            Dim t = CloseOthers(Of Purchasecarpet)(f)
            f.btnpanelSave.PerformClick()
            t.Stop()
        End Sub

        <Fact>
        Public Sub RecordsAChallanIntoPurchaseAndFinishedStock()
            Dim k = Key()
            Dim f = Open(Of Purchasecarpet)()
            FillLine(f, "C" & k, "Q" & k)
            ' Area and total are already worked out from the filled fields, before the line is
            ' added to the list.
            Assert.Equal("40.00", f.txtarea.Text)
            Assert.Equal("400.00", f.txttotal.Text)
            f.btnaddlist.PerformClick()
            Assert.Equal(1, f.ListView1.Items.Count)
            ' The challan number is read from the form so it can be matched against the challan
            ' column stored in purchase.
            Dim challan = f.txtchallan.Text
            Save(f)
            Assert.Equal("Record saved sucessfully", Dialogs.Last())
            Dim p = Db.Rows("select challan,sid,quality,siz,rate from purchase where baleno=@p0", "C" & k).Rows(0)
            ' The rate comes back as 10.00, so every column is compared as text.
            Assert.Equal({challan, "S1", "Q" & k, "5x8", "10.00"}, p.ItemArray.Select(Function(x) CStr(x)).ToArray())
            ' The same save also puts the carpet in finishedstock under order 77, with instock set
            ' to 1.
            Assert.Equal(1, CInt(Db.Scalar("select instock from finishedstock where baleno=@p0 and osno='77'", "C" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub ALineNeedsItsFieldsAndAFreshCarpetNo()
            Dim k = Key()
            Dim f = Open(Of Purchasecarpet)()
            ' An empty quality is refused first, and the list stays empty.
            FillLine(f, "C" & k, "")
            f.btnaddlist.PerformClick()
            Assert.Equal("Quality Field is Empty", Dialogs.Last())
            Assert.Equal(0, f.ListView1.Items.Count)
            f.cmbquality.Text = "Q" & k
            f.btnaddlist.PerformClick()
            ' The next carpet number is proposed; typing the same one again is refused.
            Assert.NotEqual("C" & k, f.txtcarpetno.Text)
            ' The same carpet number is filled in again to check the duplicate refusal.
            FillLine(f, "C" & k, "Q" & k)
            f.btnaddlist.PerformClick()
            Assert.Equal("Carpet No. 'C" & k & "' already exist in list.", Dialogs.Last())
            Assert.Equal(1, f.ListView1.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub ARejectedCarpetGoesOnlyToRawStock()
            Dim k = Key()
            Dim f = Open(Of Purchasecarpet)()
            ' With opening stock and rejected both checked, the saved carpet is expected in
            ' rawstock, marked Yes, and absent from finishedstock.
            f.Chkopnstk.Checked = True
            FillLine(f, "C" & k, "Q" & k)
            f.cbRejected.Checked = True
            f.btnaddlist.PerformClick()
            ' Yes is given before the save so that the save's question is answered.
            Dialogs.Answer("Yes")
            Save(f)
            Assert.Equal("Yes", Db.Scalar("select rejected from rawstock where baleno=@p0", "C" & k))
            Assert.Null(Db.Scalar("select baleno from finishedstock where baleno=@p0", "C" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesAWholeChallan()
            Dim k = Key()
            ' The purchase row and its finishedstock row are written directly, so the delete has
            ' to clear both tables.
            Db.Exec("insert into purchase values('77','10/12/2026',@p0,@p1,'S1','Q1','D1','5x8','Red','10','F','0','','0','','1')", "CH" & k, "C" & k)
            StockData.Carpet("77", "C" & k, "Q1", "D1", "Red")
            ' These choose the challan and supplier that the edit form loads.
            TORVAVIK.components.purchno = "CH" & k
            TORVAVIK.components.purnam = "S1"
            Dim f = Open(Of Editpurchasecarpet)()
            ' Read on load; left set, it would open later forms (recieve) on this challan.
            TORVAVIK.components.purchno = ""
            TORVAVIK.components.purnam = ""
            Assert.Equal(1, f.ListView1.Items.Count)
            Dialogs.Answer("Yes")
            ' After the Yes answer, Button2 deletes every line of the challan from purchase and
            ' from finishedstock.
            f.Button2.PerformClick()
            Assert.Null(Db.Scalar("select baleno from purchase where challan=@p0", "CH" & k))
            Assert.Null(Db.Scalar("select baleno from finishedstock where baleno=@p0", "C" & k))
            f.Close()
        End Sub
    End Class
End Namespace
