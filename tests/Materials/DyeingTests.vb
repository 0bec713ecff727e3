Namespace Materials
    Public Class DyeingTests
        Inherits ProgramTest

        ''' <summary>
        ''' Reads the stock quantity for a material and submaterial as a Decimal.
        ''' </summary>
        Private Shared Function Stock(material As String, submaterial As String) As Decimal
            Return CDec(Db.Scalar("select quantity from materials where material=@p0 and submaterial=@p1", material, submaterial))
        End Function

        <Fact>
        Public Sub IssuesRawMaterialToADyerAndEditsTheIssue()
            Dim k = Key()
            Dim gp = CStr(New Random().Next(100000, 999999))
            ' The material starts with 50 in stock.
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','50','Kg.')", "Y" & k)
            Dim r = Open(Of issuerawmatfordyng)()
            r.cmbdyer.Text = "D" & k
            r.txtchno.Text = "1"
            r.txtpchno.Text = "PC" & k
            r.cmbmaterial.Text = "Y" & k
            r.txtqnty.Text = "40"
            ' The raw material form records 40 of the material against the dyer and the purchase
            ' challan.
            r.btnsave.PerformClick()
            Assert.Equal("40", Db.Scalar("select quantity from dyrrawmaterial where dyrname=@p0 and pchno=@p1", "D" & k, "PC" & k))
            r.Close()

            Dim f = Open(Of Form5)()
            f.RadioButton1.Checked = True
            f.TextBox1.Text = gp
            f.TextBox2.Text = "D" & k
            f.ComboBox3.Text = "PC" & k
            f.ComboBox4.Text = "Y" & k
            ' The form shows the 40 recorded on that challan.
            Assert.Equal("40", f.Labquantity.Text)
            f.ComboBox2.Text = "S1"
            f.ComboBox1.Text = "OS1"
            f.TextBox5.Text = "MK" & k
            f.TextBox4.Text = "10"
            f.Button1.PerformClick()
            Assert.Equal("Record saved successfully", Dialogs.Last())
            Assert.Equal("10", Db.Scalar("select quantity from dyngissu2 where gpno=@p0 and item=@p1 and color='S1' and address=@p2", gp, "Y" & k, "MK" & k))
            Assert.Equal("10", Db.Scalar("select issueqnty from dyrrawmaterial where pchno=@p0", "PC" & k))
            ' Stock falls from 50 to 40 after issuing 10, and the challan shows 10 issued.
            Assert.Equal(40D, Stock("Y" & k, "S1"))
            f.Close()

            Dim ed = Open(Of Editdyngissue)()
            ed.RadioButton1.Checked = True
            ed.cmbgpno.Text = gp
            ed.ListView1.Items(0).Selected = True
            ed.txtqnty.Text = "8"
            Dialogs.Answer("Yes")
            ed.btnupdate.PerformClick()
            Assert.Equal("8", Db.Scalar("select quantity from dyngissu2 where gpno=@p0", gp))
            ' Lowering the issue from 10 to 8 returns 2 to stock: 40 plus 2 gives 42.
            Assert.Equal(42D, Stock("Y" & k, "S1"))
            ed.Close()
        End Sub

        <Fact>
        Public Sub AnIssueWithoutDyerIsRefused()
            Dim f = Open(Of Form5)()
            f.CheckBox1.Checked = True
            f.ComboBox1.Text = "OS1"
            f.TextBox5.Text = "MK"
            f.TextBox2.Text = ""
            ' Everything but the dyer name is filled, so the name check is the one that refuses
            ' the save.
            f.ListView2.Items.Add("Y")
            f.TextBox1.Text = "1"
            f.Button1.PerformClick()
            Assert.Equal("Please Enter Name field !", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub ReceivesDyedMaterialReportsAndEditsTheReceipt()
            Dim k = Key()
            Dim gp = CStr(New Random().Next(100000, 999999))
            ' 20 of the item is issued to the dyer under gate pass gp and address "MK" & k.
            Db.Exec("insert into dyngissu2 values(@p0,'01/04/2026',@p1,@p2,'Red','20',@p3,'10/04/2026')", "D" & k, gp, "Y" & k, "MK" & k)
            Dim f = Open(Of Form6)()
            f.RadioButton1.Checked = True
            f.ComboBox1.Text = gp
            f.Button1.PerformClick()
            f.ListView1.Items(0).Selected = True
            f.TextBox4.Text = "18"
            f.TextBox6.Text = "17.5"
            ' Button7 moves the edited line back into the list before the receipt is saved with
            ' Button2.
            f.Button7.PerformClick()
            f.TextBox5.Text = "PC" & k
            f.Button2.PerformClick()
            Dim rec = Db.Rows("select gpno,recweight from dyngrec2 where chno=@p0 and item=@p1", gp, "Y" & k).Rows(0)
            Assert.Equal("18", rec(1))
            ' The 17.5 entered in TextBox6 goes into stock under the address used as submaterial.
            Assert.Equal(17.5D, Stock("Y" & k, "MK" & k))
            f.Close()

            Dim rep = Open(Of twistng_dyng_report)()
            rep.RadioButton1.Checked = True
            rep.cmbdyer.Text = "D" & k
            rep.btnshow.PerformClick()
            Dim row = rep.ListView1.Items(0)
            ' Issued 20.000, received 18.000 and balance 2.000, that is 20 minus 18.
            Assert.Equal(gp & " 20.000 18.000 2.000", row.SubItems(1).Text & " " & row.SubItems(5).Text & " " & row.SubItems(6).Text & " " & row.SubItems(7).Text)
            rep.Close()

            Dim ed = Open(Of EDIT_DYG_REC)()
            ed.RadioButton1.Checked = True
            ed.cmbgpno.Text = rec(0)
            ed.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "Y" & k).Selected = True
            ed.txtbalweight.Text = "15"
            Dialogs.Answer("Yes")
            ed.btnupdate.PerformClick()
            Assert.Equal("15", Db.Scalar("select balweight from dyngrec2 where chno=@p0", gp))
            ' The edited balance 15 replaces the 17.5 in stock instead of being added to it.
            Assert.Equal(15D, Stock("Y" & k, "MK" & k))
            ed.Close()
        End Sub

        <Fact>
        Public Sub ListsAnIssueMadeAfterEnteringAnotherPurchaseChallan()
            Dim k = Key()
            Dim f = Open(Of Form5)()
            f.RadioButton1.Checked = True
            f.TextBox1.Text = CStr(New Random().Next(100000, 999999))
            f.TextBox2.Text = "D" & k
            f.ComboBox4.Text = "Y" & k
            f.ComboBox2.Text = "S1"
            f.ComboBox1.Text = "OS1"
            f.TextBox5.Text = "MK" & k
            f.TextBox4.Text = "10"
            f.Button1.PerformClick()
            f.ComboBox3.Text = "PC" & k
            ' Enter in the challan box takes the new purchase challan before the second issue.
            Handler(f, "ComboBox3_KeyDown", New KeyEventArgs(Keys.Enter))
            f.TextBox4.Text = "5"
            f.Button1.PerformClick()
            ' The first list row holds the second issue with quantity 5.
            Assert.Equal("Y" & k & " 5", f.ListView1.Items(0).Text & " " & f.ListView1.Items(0).SubItems(2).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AReceiptGetsAnUnusedGatePassAndTheWholeIssueAsBalance()
            Dim k = Key()
            Dim gp = CStr(New Random().Next(100000, 999999))
            Db.Exec("insert into dyngissuprog values(@p0,'01/04/2026',@p1,@p2,'Red',20,@p3,'10/04/2026','2')", "D" & k, gp, "Y" & k, "A" & k)
            Db.Exec("insert into dyngrec values(@p0,@p1,'01/04/2026',@p2,'P','I','Red','L','1','1')", "D" & k, gp, "C" & k)
            Dim f = Open(Of Form6)()
            ' The gate pass number the form offers on opening has no receipt row yet.
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from dyngrec where gpno=@p0", f.TextBox1.Text)))
            f.ComboBox1.Text = gp
            f.Button1.PerformClick()
            ' With nothing received, the balance is the whole 20 issued.
            Assert.Equal("20.000", f.ListView1.Items(0).SubItems(4).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub FindsADyersDyeingProgrammesByName()
            Dim k = Key()
            Dim gp = CStr(New Random().Next(100000, 999999))
            Db.Exec("insert into dyngissu2 values(@p0,'01/04/2026',@p1,@p2,'Red','20',@p3,'10/04/2026')", "D" & k, gp, "Y" & k, "MK" & k)
            Dim f = Open(Of Form6)()
            f.RadioButton1.Checked = True
            f.TextBox2.Text = "D" & k
            ' Enter on the dyer name fills the gate pass list with that dyer's issues.
            Handler(f, "TextBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(gp, CStr(f.ComboBox1.Items(0)))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditingAReceiptLineBeforeAnyIsListedIsRefused()
            Dim f = Open(Of Form6)()
            f.RadioButton1.Checked = True
            ' Editing a line before any is listed is refused.
            f.Button7.PerformClick()
            Assert.Equal("Please select list item !", Dialogs.Last())
            f.Close()
        End Sub
    End Class
End Namespace
