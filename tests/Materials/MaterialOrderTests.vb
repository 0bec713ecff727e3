Namespace Materials
    Public Class MaterialOrderTests
        Inherits ProgramTest

        ' Saving closes the order form and opens a fresh one modally: close that once it shows.
        Private Shared Sub SaveAndCloseTheNext(f As material_ordr_agnst_req)
            ' The watcher is started before the click, because the click does not return until the
            ' modal form it opens is closed. It is stopped once the click returns.
            Dim t = CloseOthers(Of material_ordr_agnst_req)(f)
            f.btnsave.PerformClick()
            t.Stop()
        End Sub

        <Fact>
        Public Sub PlacesEditsAndPrintsAnOrderAgainstTheRequirement()
            Dim k = Key()
            ' The random order number is used as the slip number and in the purchase order file
            ' name.
            Dim no = CStr(New Random().Next(100000, 999999))
            Db.Exec("insert into contractor values(@p0,'Supplier','St','','','','','','','','','','','','','','')", "C" & k)
            ' The item has a purchase rate of 10 and GST of 5, and no stock.
            Db.Exec("insert into materials(material,submaterial,quantity,type,purrate,gst) values(@p0,'S1','0','Kg.','10','5')", "Y" & k)
            ' The sheet row ties order OS k to quality Q k, design D1 and size 5.0X8.0.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','2','','0',1,'1','2','0','2.000',0,@p1,'10.00')", "OS" & k, "Q" & k)
            Db.Exec("insert into materialsetting2 values(@p0,'D1',@p1,'S1','0.5','Sq.Ft.','5.0X8.0','0','0')", "Q" & k, "Y" & k)
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B1','2',0,'M','P1','1','2','01/02/2026','','',0)", "OS" & k)
            Dim f = Open(Of material_ordr_agnst_req)()
            ' Picking the order sheet shows its requirement: setting II quantity times the area.
            f.cmbbach.Text = "OS" & k
            Assert.Equal("Y" & k, f.ListView2.Items(0).SubItems(1).Text)
            ' The requirement is 0.5 times the area in ListView4's fifth column, formatted to
            ' three decimals. The area is read from the form, not fixed in the test.
            Assert.Equal(Format(0.5 * CDec(f.ListView4.Items(0).SubItems(4).Text), "0.000"), f.ListView2.Items(0).Text)

            f.txtid.Text = "C" & k
            f.txtordno.Text = no
            f.cmbmaterial.Text = "Y" & k
            f.cmbsubmat.Text = "S1"
            f.txtqnty.Text = "30"
            f.Txtrat.Text = "10"
            f.btnadd.PerformClick()
            SaveAndCloseTheNext(f)
            Assert.Equal("Data saved sucessfully", Dialogs.Last())
            Assert.Equal("30", Db.Scalar("select qunatity from placematorder where slipno=@p0 and material=@p1", no, "Y" & k))

            Dim ed = Open(Of editMaterialOrder)()
            ed.cmbordno.Text = no
            ' Choosing the ordered line loads it for editing. Yes is queued for the update
            ' question.
            ed.ListView1.Items(0).Selected = True
            ed.txtqnty.Text = "25"
            Dialogs.Answer("Yes")
            ed.btnupdate.PerformClick()
            Assert.Equal("25", Db.Scalar("select qunatity from placematorder where slipno=@p0", no))
            ed.Close()

            Dim p = Open(Of purchase_mat_bill)()
            p.cmbordno.Text = no
            p.btnprint.PerformClick()
            Dim dir = IO.Path.Combine(Application.StartupPath, "Common Files", "XL_Report")
            Dim text = IO.File.ReadAllText(IO.Directory.GetFiles(dir, "purchase_order_" & no & "_*").Single())
            ' The printed line holds material, shade, an empty column, quantity 25, rate 10 and
            ' amount 25 × 10 = 250.
            Assert.Contains("Y" & k & vbTab & "S1" & vbTab & vbTab & "25" & vbTab & "10" & vbTab & "250", text)
            p.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub AnOrderWithoutSupplierIsNotSaved()
            Dim f = Open(Of material_ordr_agnst_req)()
            ' With nothing typed, the supplier is the check that refuses the save.
            f.btnsave.PerformClick()
            Assert.Equal("Name Field is Empty", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesAPurchaseBillLineAndTakesItFromStock()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','70','Kg.')", "P" & k)
            Db.Exec("insert into users(username,password,type) values(@p0,'pw','ADMIN')", "A" & k)
            ' A bill line of 30 at 10, total 300, under bill B k. The stock of 70 already counts
            ' it.
            Db.Exec("insert into purchasematerial values('01/04/2026',@p0,'Supplier','St',@p1,'S1','30','10','300','Kg.','L1','5','','0','','1','1','','')", "B" & k, "P" & k)
            Dim f = Open(Of Editpurchasematerials)()
            f.cmbchno.Text = "B" & k
            f.listview1.Items(0).Selected = True
            ' Button1 followed by the admin login and Button17 unlocks the delete.
            f.Button1.PerformClick()
            f.txtusername.Text = "A" & k
            f.txtpassword.Text = "pw"
            f.Button17.PerformClick()
            Dialogs.Answer("Yes")
            f.btndelete.PerformClick()
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from purchasematerial where chno=@p0", "B" & k)))
            ' Deleting the line takes its 30 off stock: 70 − 30 = 40.
            Assert.Equal(40D, CDec(Db.Scalar("select quantity from materials where material=@p0", "P" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditsTheQuantityOfAPurchaseBillLine()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','70','Kg.')", "P" & k)
            Db.Exec("insert into users(username,password,type) values(@p0,'pw','ADMIN')", "A" & k)
            Db.Exec("insert into purchasematerial(dat,chno,name,address,material,submaterial,quantity,rate,total,type,lotno,vat,orderno,discount,invoice,remarks,sno) values('01/04/2026',@p0,'Supplier','St',@p1,'S1','30','10','300','Kg.','L1','5','','0','','-','7')", "B" & k, "P" & k)
            Dim f = Open(Of Editpurchasematerials)()
            f.cmbchno.Text = "B" & k
            f.listview1.Items(0).Selected = True
            ' Choosing the line fills the VAT, lot and serial boxes from its vat, lotno and sno
            ' columns.
            Assert.Equal({"5", "L1", "7"}, {f.txtvat.Text, f.txtlotno.Text, f.txtsno.Text})
            f.Button1.PerformClick()
            f.txtusername.Text = "A" & k
            f.txtpassword.Text = "pw"
            f.Button17.PerformClick()
            f.txtqnty.Text = "20"
            Dialogs.Answer("Yes")
            f.btnupdate.PerformClick()
            Assert.Equal("Record updated successfully", Dialogs.Last())
            Assert.Equal("20", Db.Scalar("select quantity from purchasematerial where chno=@p0", "B" & k))
            ' Lowering the line from 30 to 20 takes the difference off stock: 70 − 10 = 60.
            Assert.Equal(60D, CDec(Db.Scalar("select quantity from materials where material=@p0", "P" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub EachRowOfAnOrderIsSavedWithItsOwnUnit()
            Dim k = Key()
            Db.Weaver("C" & k, "Supplier", "St")
            Dim f = Open(Of material_ordr_agnst_req)()
            f.txtid.Text = "C" & k
            f.txtordno.Text = CStr(New Random().Next(100000, 999999))
            ' Two rows of the same material, S1 in Kg and S2 in Meter. No materials row is
            ' inserted for Y k.
            For Each r In {({"S1", "Kg"}), ({"S2", "Meter"})}
                f.cmbmaterial.Text = "Y" & k
                f.cmbsubmat.Text = r(0)
                f.cmbtype.Text = r(1)
                f.txtqnty.Text = "30"
                f.Txtrat.Text = "10"
                f.btnadd.PerformClick()
            Next
            SaveAndCloseTheNext(f)
            ' S1 keeps Kg and is not given the Meter that was chosen for the later row.
            Assert.Equal("Kg", Db.Scalar("select type from placematorder where material=@p0 and submaterial='S1'", "Y" & k))
            f.Close()
        End Sub
    End Class
End Namespace
