Namespace Materials
    Public Class MaterialItemsTests
        Inherits ProgramTest


        <Fact>
        Public Sub CreatesAnItemAndAShade()
            Dim k = Key()
            Dim f = Open(Of Creatematerial)()
            f.cmbitm.Text = "it" & k
            f.cmbsubitm.Text = "S1"
            ' The HSN code and the GST rate are saved with the item and its shade.
            f.txthsn.Text = "5106"
            f.txtgst.Text = "5"
            Dialogs.Answer()
            f.btnsave.PerformClick()
            ' The item is stored in upper case: typed as it k, it is found as IT k.
            Assert.Equal("5106", Db.Scalar("select hsn from materials where material=@p0 and submaterial='S1'", "IT" & k))
            f.Close()

            Dim c = Open(Of Colorcode)()
            c.txtcolor.Text = "SH" & k
            c.btnsave.PerformClick()
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from color_code where color=@p0", "SH" & k)))
            ' The saved shade must be in the database and also in the form's own list.
            Assert.True(c.ListView1.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = "SH" & k))
            ' The same shade twice is refused.
            c.txtcolor.Text = "SH" & k
            c.btnsave.PerformClick()
            ' The second save is refused with this message. The count still being 1 shows that
            ' nothing was written.
            Assert.Equal("This shade code allready exist", Dialogs.Last())
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from color_code where color=@p0", "SH" & k)))
            c.Close()
        End Sub

        <Fact>
        Public Sub DeletesAnItemAndTheNextScreenStillReadsTheDatabase()
            Dim k = Key()
            ' Two items are stocked so that after one is deleted, the other can be looked for on
            ' the next screen.
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'S1','5','Kg.'),(@p1,'S1','5','Kg.')", "DEL" & k, "KEEP" & k)
            ' Material Setting's Create opens its Edit screen.
            Dim f = Open(Of Editcreatematerial)()
            ' RadioButton1 followed by Button1 fills ListView1 with the items that are then
            ' searched.
            f.RadioButton1.Checked = True
            f.Button1.PerformClick()
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "DEL" & k).Selected = True
            ' Two answers are queued: Yes for the delete question and OK for the message after it.
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal("Data deleted", Dialogs.Last())
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from materials where material=@p0", "DEL" & k)))
            f.Close()
            Dim c = Open(Of Creatematerial)()
            ' A fresh Creatematerial lists KEEP k, so its list is read from the database after the
            ' delete.
            Assert.Contains("KEEP" & k, c.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            c.Close()
        End Sub

        <Fact>
        Public Sub EntersAMaterialWithItsOpeningQuantity()
            Dim k = Key()
            Dim f = Open(Of MaterialEntry)()
            f.txtmaterial.Text = "m" & k
            f.cmbsubmaterial.Text = "S1"
            ' txtquality carries the opening quantity, as the query below reads it from the
            ' quantity column.
            f.txtquality.Text = "40"
            Dialogs.Answer("Yes")
            f.btnsave.PerformClick()
            ' The material is stored in upper case, as M k.
            Assert.Equal("40", Db.Scalar("select quantity from materials where material=@p0", "M" & k))
            ' An empty quantity is refused before the question.
            f.txtmaterial.Text = "N" & k
            ' No Yes is queued, because the refusal comes before any question.
            f.btnsave.PerformClick()
            Assert.Equal("There are blank some fields!", Dialogs.Last())
            ' No row exists for N k, so the scalar is Nothing.
            Assert.Null(Db.Scalar("select quantity from materials where material=@p0", "N" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub DefinesConsumptionPerQualityDesignAndSize()
            Dim k = Key()
            ' A stock row for WOOL k shade W1 lets the setting name it.
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'W1','0','Kg.')", "WOOL" & k)
            Dim f = Open(Of MaterialSetting)()
            f.txtqlty.Text = "Q" & k
            f.txtdsgn.Text = "D1"
            f.txtcolor.Text = "5.0X8.0"
            f.cmblen.Text = "Sq.Ft."
            f.RadioButton1.Checked = True
            f.cmbcolor.Text = "WOOL" & k
            f.cmbsubmat.Text = "W1"
            f.txtwoolqnty.Text = "0.25"
            f.btnadd.PerformClick()
            Dialogs.Answer("Yes")
            f.btnsave.PerformClick()
            Dim r = Db.Rows("select material,submaterial,quantity,lentype from materialsetting where quality=@p0", "Q" & k).Rows(0)
            ' The stored row reads back as material, shade, quantity 0.25 and length type Sq.Ft.
            Assert.Equal("WOOL" & k & " W1 0.25 Sq.Ft.", String.Join(" ", r.ItemArray))
            f.Close()
        End Sub

        ''' <summary>Adds a row of WOOL+k with the sub material and saves it, answering Yes.</summary>
        Private Shared Sub AddAndSave(f As MaterialSetting, k As String, submaterial As String)
            f.cmbcolor.Text = "WOOL" & k
            f.cmbsubmat.Text = submaterial
            f.txtwoolqnty.Text = "0.5"
            f.btnadd.PerformClick()
            Dialogs.Answer("Yes")
            f.btnsave.PerformClick()
            Assert.Equal("Data saved sucessfuly", Dialogs.Last())
        End Sub

        Private Shared Function StoredSubmaterials(k As String, size As String) As String
            ' Joins the shades stored for quality Q k, design D1 and the size, sorted. A shade
            ' saved twice would show twice.
            Return String.Join(" ", Db.Rows("select submaterial from materialsetting where quality=@p0 and design='D1' and color=@p1 order by submaterial", "Q" & k, size).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        End Function

        <Fact>
        Public Sub SavingAfterTheStoredRowsAreListedStoresEachRowOnce()
            Dim k = Key()
            ' Four shades of WOOL k are stocked so that every added row names a stocked item.
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,'W1','0','Kg.'),(@p0,'W2','0','Kg.'),(@p0,'W3','0','Kg.'),(@p0,'W4','0','Kg.')", "WOOL" & k)
            ' W1 is already stored for both sizes of Q k and D1.
            Db.Exec("insert into materialsetting values(@p0,'D1',@p1,'W1','0.25','Sq.Ft.','6.0X9.0','0','0'),(@p0,'D1',@p1,'W1','0.25','Sq.Ft.','5.0X8.0','0','0')", "Q" & k, "WOOL" & k)
            Dim f = Open(Of MaterialSetting)()
            f.RadioButton1.Checked = True
            f.txtqlty.Text = "Q" & k
            f.txtdsgn.Text = "D1"
            f.cmblen.Text = "Sq.Ft."
            ' Enter on the design lists its stored rows of every size; the size is then typed.
            Handler(f, "txtdsgn_KeyDown", New KeyEventArgs(Keys.Enter))
            ' Both stored rows are listed, one for each size.
            Assert.Equal(2, f.listcollist.Items.Count)
            f.txtcolor.Text = "6.0X9.0"
            AddAndSave(f, k, "W2")
            ' Each shade appears once: saving after the list was shown does not store the listed
            ' W1 again.
            Assert.Equal("W1 W2", StoredSubmaterials(k, "6.0X9.0"))
            f.Close()

            ' Enter on the size lists its stored row; a row added after a save is saved too.
            f = Open(Of MaterialSetting)()
            f.RadioButton1.Checked = True
            f.txtqlty.Text = "Q" & k
            f.txtdsgn.Text = "D1"
            f.cmblen.Text = "Sq.Ft."
            f.txtcolor.Text = "5.0X8.0"
            Handler(f, "txtcolor_KeyDown", New KeyEventArgs(Keys.Enter))
            ' Only the stored row of the typed size is listed.
            Assert.Equal(1, f.listcollist.Items.Count)
            AddAndSave(f, k, "W3")
            AddAndSave(f, k, "W4")
            ' The second save stores W4 alone; W1 and W3 are not repeated.
            Assert.Equal("W1 W3 W4", StoredSubmaterials(k, "5.0X8.0"))
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheSettingsOfASizeWithQualityOrDesignLeftOut()
            Dim k = Key()
            ' The only stored setting has design D k and size 5.0X8.0.
            Db.Exec("insert into materialsetting values(@p0,@p1,@p2,'W1','0.25','Sq.Ft.','5.0X8.0','0','0')", "Q" & k, "D" & k, "WOOL" & k)
            Dim f = Open(Of MaterialSetting)()
            f.RadioButton1.Checked = True
            f.txtqlty.Text = "Q" & k
            f.txtcolor.Text = "5.0X8.0"
            f.Button2.PerformClick()
            ' With only quality and size given, the printed header takes the design from the
            ' stored row.
            Assert.Contains("Design :D" & k, Report("Invoice_mat_Seting_"))
            f.txtqlty.Text = ""
            f.txtdsgn.Text = "D" & k
            f.Button2.PerformClick()
            ' With the quality blank and the design given, the quality comes from the stored row,
            ' with two tabs before the design.
            Assert.Contains("Quality :Q" & k & vbTab & vbTab & "Design :D" & k, Report("Invoice_mat_Seting_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub AMistypedPercentIsAskedForAgain()
            Dim f = Open(Of MaterialSetting)()
            f.TextBox1.Text = "10"
            ' 4.5.6 cannot be read as a number, so the percent is asked for again and no quantity
            ' is filled in.
            f.TextBox2.Text = "4.5.6"
            Handler(f, "TextBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Please enter percent Quantity.", Dialogs.Last())
            Assert.Equal("", f.txtwoolqnty.Text)
            f.TextBox2.Text = "4.56789"
            Handler(f, "TextBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            ' 10 × 4.56789 / 100 = 0.456789, shown with three decimals as 0.457.
            Assert.Equal("0.457", f.txtwoolqnty.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ChoosingAnotherSizeDropsTheRowPickedBefore()
            Dim k = Key()
            ' Setting II holds M1 for size 5.0X8.0 and M2 for size 6.0X9.0 of the same quality and
            ' design.
            Db.Exec("insert into materialsetting2 values(@p0,'D1','M1','S1',1,'Sq.Ft.','5.0X8.0','0','0'),(@p0,'D1','M2','S1',2,'Sq.Ft.','6.0X9.0','0','0')", "Q" & k)
            Dim f = Open(Of Editmaterialsetting)()
            f.cmbquality.Text = "Q" & k
            f.cmbdesign.Text = "D1"
            f.cmbcolor.Text = "5.0X8.0"
            f.listcollist.Items(0).Selected = True
            f.cmbcolor.Text = "6.0X9.0"
            Dialogs.Answer("Yes")
            f.btnupdate.PerformClick()
            ' After the size changes, the update leaves 6.0X9.0 with M2, so the M1 row picked
            ' first is not carried over.
            Assert.Equal("M2", Db.Scalar("select material from materialsetting2 where quality=@p0 and color='6.0X9.0'", "Q" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesAnItemWithTheQuantityHidden()
            Dim k = Key()
            ' All nine columns are given by position, with the last five blank.
            Db.Exec("insert into materials values(@p0,'S1','5','Kg.','','','','','')", "DEL" & k)
            Dim f = Open(Of Editcreatematerial)()
            ' RadioButton1 is left as the form opens it before Button1 lists the items.
            f.Button1.PerformClick()
            f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "DEL" & k).Selected = True
            Dialogs.Answer("Yes", "OK")
            f.btndelete.PerformClick()
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from materials where material=@p0", "DEL" & k)))
            f.Close()
        End Sub
    End Class
End Namespace
