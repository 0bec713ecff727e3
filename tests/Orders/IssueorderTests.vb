Namespace Orders
    ''' <summary>
    ''' Drives the Issueorder screen through its paths: issuing order lines to a weaver, yarn issues
    ''' and returns, editing and deleting slip lines, sub job orders and the printed job card and
    ''' weaver account. Each test checks the stored rows against the numbers it seeded.
    ''' </summary>
    Public Class IssueorderTests
        Inherits ProgramTest

        ' Saving opens a fresh screen modally: close it once it shows. Returns how many showed.
        Private Shared Function Save(f As Issueorder) As Integer
            ' The set is filled while the click runs. Stop is called only after the click returns,
            ' so any screen shown during the save is closed and counted.
            Dim shown As New HashSet(Of Form)
            Dim t = CloseOthers(Of Issueorder)(f, shown)
            f.Button2.PerformClick()
            t.Stop()
            Return shown.Count
        End Function

        ' Weaver W<k> is registered; order O<k> has one line (tno 1) of 5 carpets, bales 1-5, none issued yet.
        Private Shared Function OrderSheet() As String
            ' k is the first eight hex digits of a new GUID and goes into every name this order
            ' uses.
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            ' Positional insert into ordersheet with buyer B1 and P.O. P1. Other tests read these
            ' two back as the header of the order.
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B1','5',0,'F','P1','1','5','01/02/2026','','',0)", "O" & k)
            ' Positional insert into sheetdetails: size 5.0X8.0, design D1, colour Red, 5 carpets,
            ' 0 issued, tno 1, bales 1 to 5 and rate 10.00.
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',0,1,'1','5','0','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Return k
        End Function

        ' Picks weaver, slip and order as the user does, then selects the order's line (which fills
        ' quantity and rate) and ticks it.
        Private Shared Function PickOrder(k As String) As Issueorder
            Dim f = Open(Of Issueorder)()
            ' CheckBox9 starts ticked when the screen opens (see IssuesWithoutAnExistingOrder). It
            ' is cleared here before an existing order is picked.
            f.CheckBox9.Checked = False
            f.txtId.SelectedItem = "W" & k
            f.txtSlipNo.Text = "S" & k
            ' The order is added to the box's items by hand, so the SelectedItem on the next line
            ' has an item to select.
            f.txtordersheet.Items.Add("O" & k)
            f.txtordersheet.SelectedItem = "O" & k
            f.list.Items(0).Selected = True
            f.list.Items(0).Checked = True
            Return f
        End Function

        <Fact>
        Public Sub IssuesAnOrderLineToAWeaver()
            ' Issues all 5 carpets of the single line to W<k> under slip S<k>. The saved
            ' issueorder row must carry order O<k>, quantity 5, tno 1 and bales 1 to 5. The issued
            ' count becomes 5 on both the line and the order, with exactly one isudetails row and
            ' one isumasterrate row.
            Dim k = OrderSheet()
            Dim f = PickOrder(k)
            Assert.Equal("5", f.txtquantity.Text)
            ' The queued "Yes" answers the question btnadd asks before it moves the line into
            ' List1.
            Dialogs.Answer("Yes")
            f.btnadd.PerformClick()
            Assert.Equal(1, f.List1.Items.Count)
            ' Two answers queued in order, for the confirmation and then the success message
            ' raised by the save.
            Dialogs.Answer("Yes", "OK")
            Save(f)
            Assert.Contains("Order Issued Successfully", Dialogs.Seen)
            Dim row = Db.Rows("select osno,quantity,tno,startbale,endbale from issueorder where id=@p0 and slipno=@p1", "W" & k, "S" & k).Rows(0)
            Assert.Equal({"O" & k, "5", "1", "1", "5"}, {row(0).ToString, row(1).ToString, row(2).ToString, row(3).ToString, row(4).ToString})
            Assert.Equal("5", Db.Scalar("select isueqnty from sheetdetails where osno=@p0", "O" & k))
            Assert.Equal("5", Db.Scalar("select issueqnty from ordersheet where osno=@p0", "O" & k))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from isudetails where id=@p0", "W" & k)))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from isumasterrate where id=@p0", "W" & k)))
        End Sub

        <Fact>
        Public Sub AnIssuedSlipShowsItsMaterialRequirement()
            ' Issues the 5 carpets, then opens the material screen for the same weaver and slip.
            ' show_mat_req is called directly to fill ListView1.
            Dim k = OrderSheet()
            Dim f = PickOrder(k)
            Dialogs.Answer("Yes")
            f.btnadd.PerformClick()
            Dialogs.Answer("Yes", "OK")
            Save(f)
            Dim m = Open(Of Issuematerial)()
            m.txtissueto.Text = "W" & k
            m.txtslipno.Text = "S" & k
            m.show_mat_req()
            ' Size 5.0X8.0 in feet is 40 sq. ft a carpet, 200 for the 5 issued.
            Assert.Equal({"5.0X8.0", "200", "5"}, m.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(3).Select(Function(c) c.Text).ToArray())
            m.Close()
        End Sub

        <Fact>
        Public Sub AWeaverPickedFromTheContractorListLands()
            Dim k = OrderSheet()
            ' The list stops at a row with NULLs, which only other tests' bare rows have.
            Db.Exec("delete from contractor where type is null")
            Dim f = Open(Of Issueorder)()
            Masters.Modal.OnShown(Of Contractorslist)(Sub(l) l.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "W" & k).Selected = True)
            f.btnShowId.PerformClick()
            Assert.Equal("W" & k, f.txtId.Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub SavingWithoutAWeaverIdAsksForIt()
            Dim k = OrderSheet()
            Dim f = PickOrder(k)
            Dialogs.Answer("Yes")
            f.btnadd.PerformClick()
            f.txtId.SelectedIndex = -1
            ' No answers are queued, so only the refusal message is expected.
            Dialogs.Answer()
            f.Button2.PerformClick()
            Assert.Equal("Please Select Contrator Id.", Dialogs.Last())
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from issueorder where slipno=@p0", "S" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub ChoosingADesignShowsTheHeaderOfItsOrder()
            Dim k = OrderSheet()
            Db.Exec("update sheetdetails set design=@p1 where osno=@p0", "O" & k, "D" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.CheckBox5.Checked = True
            f.txtordersheet.SelectedItem = "D" & k
            Assert.Equal("5", f.list.Items(0).Text)
            Assert.Equal({"P.O. No. : P1", "Buyer Code : B1"}, {f.lblPoNo.Text, f.lblBuyerCode.Text})
            f.Close()
        End Sub

        <Fact>
        Public Sub IssuesYarnToAWeaver()
            Dim k = OrderSheet()
            Dim f = YarnLine(k)
            Assert.Equal(1, f.ListView1save.Items.Count)
            ' No answers are queued; Button18 is expected to save without asking.
            Dialogs.Answer()
            f.Button18.PerformClick()
            Assert.Equal("Record saved", Dialogs.Last())
            Dim row = Db.Rows("select osno,slipno,quantity from issuedmaterial where id=@p0 and submaterial=@p1", "W" & k, "SM" & k).Rows(0)
            Assert.Equal({"O" & k, "S" & k, "3"}, {row(0).ToString, row(1).ToString, row(2).ToString})
            Assert.Equal(7D, CDec(Db.Scalar("select quantity from materials where material=@p0", "M" & k)))
            f.Close()
        End Sub

        ' Stock M<k>/SM<k> holds 10; the yarn list has one line of 3 for weaver W<k>, order O<k>, slip S<k>.
        Private Shared Function YarnLine(k As String) As Issueorder
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,@p1,'10','Kg.')", "M" & k, "SM" & k)
            Dim f = Open(Of Issueorder)()
            f.txtid2.SelectedItem = "W" & k
            f.txtordersheet2.Text = "O" & k
            f.txtSlipNo2.Text = "S" & k
            f.cmbmaterial.SelectedItem = "M" & k
            f.cmbsubmaterial.Text = "SM" & k
            f.txtqnty.Text = "3"
            ' Button20 adds the typed yarn line to ListView1save.
            f.Button20.PerformClick()
            Return f
        End Function

        <Fact>
        Public Sub ChoosingAnotherMaterialSuggestsOnlyItsSubMaterials()
            Dim k = Key()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,@p1,'10','Kg.')", "M" & k, "SM" & k)
            Db.Exec("insert into materials(material,submaterial,quantity,type) values(@p0,@p1,'10','Kg.')", "N" & k, "SN" & k)
            Dim f = Open(Of Issueorder)()
            f.cmbmaterial.SelectedItem = "M" & k
            f.cmbmaterial.SelectedItem = "N" & k
            Assert.Equal({"SN" & k}, f.cmbsubmaterial.AutoCompleteCustomSource.Cast(Of String)().ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub AYarnSaveThatFailsOnALaterLineSavesNothing()
            Dim k = OrderSheet()
            Dim f = YarnLine(k)
            f.txtqnty.Text = "2 kg"
            ' The queued "Yes" answers the question Button20 asks when a line already exists, so
            ' both lines are listed.
            Dialogs.Answer("Yes")
            f.Button20.PerformClick()
            Assert.Equal(2, f.ListView1save.Items.Count)
            Dialogs.Answer()
            f.Button18.PerformClick()
            Assert.Equal("Error while insert data", Dialogs.Last())
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from issuedmaterial where id=@p0", "W" & k)))
            Assert.Equal("10", Db.Scalar("select quantity from materials where material=@p0", "M" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ReturnedYarnShowsAllItsColumnsAfterALineWasAdded()
            Dim k = OrderSheet()
            ' A return of 4 of M<k>/SM<k> for W<k>, whose challan column holds the slip S<k>.
            Db.Exec("insert into creditmaterial(id,material,submaterial,quantity,remarks,dat,challan) values(@p0,@p1,@p2,'4','---','01/03/2026',@p3)", "W" & k, "M" & k, "SM" & k, "S" & k)
            Dim f = YarnLine(k)
            ' Button21 lists the returns in ListView1save after a yarn line was added there. The
            ' first row's first three columns must come from the return.
            f.Button21.PerformClick()
            Assert.Equal({"M" & k, "SM" & k, "4"}, f.ListView1save.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(3).Select(Function(c) c.Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub DaysThatAreNotANumberAskForTheDays()
            Dim f = Open(Of Issueorder)()
            f.TextBox1.Text = "30 days"
            Handler(f, "TextBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Please Enter No. Of Days", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub DeletesALineOfAnIssuedSlip()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("update sheetdetails set isueqnty=2 where osno=@p0", "O" & k)
            Db.Exec("update ordersheet set issueqnty='2' where osno=@p0", "O" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.txtSlipNo.Text = "S" & k
            ' Enter on the slip box loads its lines into list and fills the weaver W<k> from the
            ' stored issue.
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("W" & k, f.txtId.Text)
            f.list.Items(0).Selected = True
            ' The double-click loads the selected line for editing, which puts its quantity of 2
            ' into txtPqnty.
            Handler(f, "list_DoubleClick", EventArgs.Empty)
            Assert.Equal("2", f.txtPqnty.Text)
            Dialogs.Answer("Yes", "OK")
            f.btnPdelete.PerformClick()
            Assert.Equal("Data Deleted Successfully ", Dialogs.Last())
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from issueorder where slipno=@p0", "S" & k)))
            ' Read as a number because the line's count is compared as 0, while the order's count
            ' is compared as the text "0".
            Assert.Equal(0, CInt(Db.Scalar("select isueqnty from sheetdetails where osno=@p0", "O" & k)))
            Assert.Equal("0", Db.Scalar("select issueqnty from ordersheet where osno=@p0", "O" & k))
            f.Close()
        End Sub

        ' Order O<k> gets a second line (tno 2, bales 6-10); slip S<k> holds 2 of tno 1, issued at
        ' size 4.0X6.0, and 3 of tno 2. Both lines are edited, then updated together.
        <Fact>
        Public Sub UpdatingTwoLinesOfASlipKeepsEachLineAndTheSheetTotal()
            ' The order now totals 10 across tno 1 (2 issued) and tno 2 (3 issued). The ordersheet
            ' issued count of 5 is 2 + 3.
            Dim k = OrderSheet()
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D1','Rect.','Red','5','',3,2,'6','10','0','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("update sheetdetails set isueqnty=2 where osno=@p0 and tno=1", "O" & k)
            Db.Exec("update ordersheet set totqnty='10',issueqnty='5' where osno=@p0", "O" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','4.0X6.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',3,'2',@p2,'F','6','8','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            ' Each pair is a tno and its new quantity. Tno 1 goes from 2 to 1 and tno 2 from 3 to
            ' 4.
            For Each edit In {({"1", "1"}), ({"2", "4"})}
                For Each row As ListViewItem In f.list.Items
                    ' The tno sits in the thirteenth column, SubItems(12), so only the line being
                    ' edited is selected.
                    row.Selected = row.SubItems(12).Text = edit(0)
                Next
                Handler(f, "list_DoubleClick", EventArgs.Empty)
                f.txtPqnty.Text = edit(1)
                f.btnPupdate.PerformClick()
            Next
            Dialogs.Answer("Yes", "OK")
            f.btnupdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            ' The line count 2 drops by 1 to 1. The tno 2 count of 3 rises by 1 to 4.
            Assert.Equal(1, CInt(Db.Scalar("select isueqnty from sheetdetails where osno=@p0 and tno=1", "O" & k)))
            Assert.Equal(4, CInt(Db.Scalar("select isueqnty from sheetdetails where osno=@p0 and tno=2", "O" & k)))
            ' The order total of 5 is unchanged: -1 on tno 1 and +1 on tno 2 cancel out.
            Assert.Equal("5", Db.Scalar("select issueqnty from ordersheet where osno=@p0", "O" & k))
            ' The size stored with tno 1 must survive the update.
            Assert.Equal("4.0X6.0", Db.Scalar("select paymode from issueorder where slipno=@p0 and tno='1'", "S" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ClearingTheQuantityOfALineAsksForAQuantity()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            f.list.Items(0).Selected = True
            Handler(f, "list_DoubleClick", EventArgs.Empty)
            f.txtPqnty.Text = ""
            Dialogs.Answer()
            f.btnPupdate.PerformClick()
            Assert.Equal("Please Enter Valid Quantity.", Dialogs.Last())
            Assert.Equal("2", f.list.Items(0).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub TwoSelectedLinesListEachMaterialWithItsQuantity()
            Dim k = OrderSheet()
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','5','',0,2,'6','10','0','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into materialsetting values(@p0,'D1','WOOL','WOOL RED','1.5','Sq.Ft.','Red','Red','0')", "Q" & k)
            Db.Exec("insert into materialsetting values(@p0,'D2','WOOL','WOOL BLUE','2.5','Sq.Ft.','Blue','Blue','0')", "Q" & k)
            Dim f = PickOrder(k)
            f.list.Items(1).Selected = True
            ' Sorted by text so the check does not depend on the order in which the two lines are
            ' listed.
            Dim rows = f.listMaterials.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "=" & r.SubItems(r.SubItems.Count - 1).Text).OrderBy(Function(t) t).ToArray()
            Assert.Equal({"WOOL BLUE=2.5", "WOOL RED=1.5"}, rows)
            f.Close()
        End Sub

        <Fact>
        Public Sub TheDetailsOfTwoSelectedLinesTotalTheMaterialOfBoth()
            Dim k = OrderSheet()
            Db.Exec("insert into sheetdetails values(@p0,'5.0X8.0','D2','Rect.','Blue','5','',0,2,'6','10','0','2.000',0,@p1,'10.00')", "O" & k, "Q" & k)
            Db.Exec("insert into materialsetting values(@p0,'D1','WOOL','WOOL RED','1.5','Sq.Ft.','Red','Red','0')", "Q" & k)
            Db.Exec("insert into materialsetting values(@p0,'D2','WOOL','WOOL BLUE','2.5','Sq.Ft.','Blue','Blue','0')", "Q" & k)
            Dim f = PickOrder(k)
            f.list.Items(1).Selected = True
            ' Both shades are WOOL: 1.5 + 2.5.
            f.cbShowDetails.Checked = True
            Dim rows = f.listMaterials.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "=" & r.SubItems(1).Text).ToArray()
            Assert.Equal({"WOOL=4"}, rows)
            f.Close()
        End Sub

        <Fact>
        Public Sub ShowingTheDetailsBeforeALineIsSelectedListsNothing()
            Dim f = Open(Of Issueorder)()
            f.cbShowDetails.Checked = True
            Assert.Equal(0, f.listMaterials.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub AYarnIssueWithAQuantityThatIsNotANumberSavesNothing()
            Dim k = OrderSheet()
            Db.Exec("insert into materials(material,submaterial,quantity,type) values('Yarn',@p0,'10','Kg.')", "Y" & k)
            Dim f = Open(Of Issueorder)()
            f.txtid2.SelectedItem = "W" & k
            f.txtordersheet2.Text = "O" & k
            f.txtSlipNo2.Text = "S" & k
            f.cmbsubmaterial2.Text = "Y" & k
            f.txtwool.Text = "3"
            f.txtlachhi.Text = "."
            Dialogs.Answer("Yes")
            Handler(f, "txtlachhirat_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Please Enter a valid Quantity", Dialogs.Last())
            Assert.Equal(0L, CLng(Db.Scalar("select count(*) from issuedmaterial where id=@p0", "W" & k)))
            Assert.Equal("10", Db.Scalar("select quantity from materials where material='Yarn' and submaterial=@p0", "Y" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub IssuesWithoutAnExistingOrder()
            Dim k = Guid.NewGuid().ToString("N").Substring(0, 8)
            Db.Weaver("W" & k, "Weaver", "Loom Road")
            Dim f = Open(Of Issueorder)()
            Assert.True(f.CheckBox9.Checked)
            f.txtquality.Text = "Q" & k
            f.cmbtyp.SelectedItem = "Weaving"
            f.txtdesign.Text = "D1"
            f.txtcolor.Text = "Red"
            f.txtsize.Text = "5.0X8.0"
            f.txtqunt.Text = "2"
            ' The quantity box is read on losing focus, so that handler is raised before the rate
            ' is typed.
            Handler(f, "txtqunt_LostFocus")
            f.txtratt.Text = "10"
            f.txtid2.SelectedItem = "W" & k
            f.txtSlipNo2.Text = "S" & k
            f.txtordersheet2.Text = "O" & k
            f.txtbuyercode.Text = "B" & k
            Dialogs.Answer("Yes")
            f.btnsav.PerformClick()
            Assert.Equal("2", Db.Scalar("select totqnty from ordersheet where osno=@p0", "O" & k))
            Assert.Equal("Q" & k, Db.Scalar("select quality from sheetdetails where osno=@p0", "O" & k))
            Dim row = Db.Rows("select id,quantity,startbale,endbale from issueorder where slipno=@p0", "S" & k).Rows(0)
            Assert.Equal("W" & k, row(0))
            Assert.Equal(2.0, CDbl(row(1)))
            ' The 2 carpets take the start bale and the next one.
            Assert.Equal(CInt(row(2)) + 1, CInt(row(3)))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from isudetails where slipno=@p0", "S" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub TypingAQuantityWithTheBaleBoxEmptyKeepsTheLinesBales()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            ' A quantity typed carpet-no-wise, then back to plain quantities with the bale box emptied.
            f.CheckBox4.Checked = True
            f.list.Items(0).Selected = True
            f.txtquantity.Text = "1"
            f.CheckBox4.Checked = False
            f.txtBaleNo.Text = ""
            Dim bale = f.list.Items(0).SubItems(1).Text
            f.txtquantity.Text = "2"
            Assert.Equal(bale, f.list.Items(0).SubItems(1).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub TransfersPartOfASlipToASubJobOrder()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',4,'1',@p2,'F','1','4','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,@p3,'D1','Red','1','10.00','0.00')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10.00','0.00','0.00',@p3,'D1','5.0X8.0')", "W" & k, "O" & k, "S" & k, "Q" & k)
            Dim f = Open(Of Issueorder)()
            f.CheckBox9.Checked = False
            f.cbSubJobOrder.Checked = True
            f.txtSubJobOrder.Text = "J" & k
            f.txtSlipNo.Text = "S" & k
            Handler(f, "txtSlipNo_KeyDown", New KeyEventArgs(Keys.Enter))
            f.list.Items(0).Selected = True
            f.list.Items(0).Checked = True
            f.txtquantity.Text = "1"
            Dialogs.Answer("Yes")
            f.btnadd.PerformClick()
            Assert.Equal("1", f.List1.Items(0).Text)
            ' Three answers queued, in the order the save asks: two confirmations, then the
            ' closing message.
            Dialogs.Answer("Yes", "Yes", "OK")
            ' One fresh screen follows the saved split.
            Assert.Equal(1, Save(f))
            Assert.Contains("Successfully saved", Dialogs.Seen)
            Assert.Equal(1.0, CDbl(Db.Scalar("select quantity from issueorder where slipno=@p0", "J" & k)))
            Assert.Equal(3.0, CDbl(Db.Scalar("select quantity from issueorder where slipno=@p0", "S" & k)))
            Assert.Equal(1L, CLng(Db.Scalar("select count(*) from isudetails where slipno=@p0", "J" & k)))
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheJobCardOfASlip()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            ' One received carpet. It gives the job card its single row.
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,'1','1','01/04/2026','CH1','1','0','---','12','5.0X8.0','01/04/2026','F','1','0','0')", "W" & k, "O" & k, "S" & k)
            Dim f = Open(Of Issueorder)()
            f.btnPrint.PerformClick()
            f.RadioButton6.Checked = True
            f.cmbchallan.Text = "S" & k
            f.Button12.PerformClick()
            Dim viewer = TORVAVIK.My.MyProject.Forms.frmVendorOrdersheetIssueOrder
            Assert.True(viewer.Visible)
            Dim row = CType(viewer.repVendorOrderSheetBindingSource.DataSource, List(Of repVendorOrderSheet)).Single()
            Assert.Equal("D1", row.Design)
            Assert.Equal("Card No.: S" & k, row.SlipNo)
            viewer.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub TheJobCardNumbersItsCarpetsAndSumsEveryYarnIssueAndReturn()
            Dim k = OrderSheet()
            ' The issue line's mapshad column is set to 'Weaving'.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode,mapshad) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','F','Weaving')", "W" & k, "O" & k, "S" & k)
            ' Two carpets received; yarn M<k> issued twice at 5 (rate 10) and returned twice at 1.
            For Each b In {"1", "2"}
                Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,@p3,'1','01/04/2026','CH1','1','0','---','12','5.0X8.0','01/04/2026','F','1','0','0')", "W" & k, "O" & k, "S" & k, b)
                Db.Exec("insert into issuedmaterial values(@p0,@p1,@p2,'1','01/03/2026',@p3,'SM','5','','10',0)", "W" & k, "O" & k, "S" & k, "M" & k)
                Db.Exec("insert into creditmaterial(id,material,submaterial,quantity,remarks,dat,challan) values(@p0,@p1,'SM','1','---','01/03/2026',@p2)", "W" & k, "M" & k, "S" & k)
            Next
            Dim f = Open(Of Issueorder)()
            f.btnPrint.PerformClick()
            f.RadioButton6.Checked = True
            f.cmbchallan.Text = "S" & k
            f.Button12.PerformClick()
            Dim viewer = TORVAVIK.My.MyProject.Forms.frmVendorOrdersheetIssueOrder
            ' Serial numbers count the two received carpets from 1.
            Assert.Equal({1, 2}, CType(viewer.repVendorOrderSheetBindingSource.DataSource, List(Of repVendorOrderSheet)).Select(Function(r) r.SerialNo).ToArray())
            Dim m = CType(viewer.repMaterialRequirementBindingSource.DataSource, List(Of repMaterialRequirement)).Single()
            ' Weaving card: issued 10, returned 2, Ply (10 - 2) x 10.
            Assert.Equal({10D, 2D, 80D}, {m.BalanceQuantity, m.Wastage, m.Ply})
            viewer.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub TheJobCardShowsTheCardsPaymentAndThePenaltyOfEachCarpet()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            ' Two carpets received, the second with its penalty and weight boxes cleared; 300 paid on the card.
            For Each c In {New String() {"1", "5", "12"}, New String() {"2", "", ""}}
                Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,@p3,'1','01/04/2026','CH1','1',@p4,'---',@p5,'5.0X8.0','01/04/2026','F','1','0','0')", "W" & k, "O" & k, "S" & k, c(0), c(1), c(2))
            Next
            ' Positional insert into payments: 300 for weaver W<k> on slip S<k>.
            Db.Exec("insert into payments values ('01/04/2026','D1','By Cash','300',@p0,@p1,'','Weaving ','01/04/2026')", "W" & k, "S" & k)
            Dim f = Open(Of Issueorder)()
            f.btnPrint.PerformClick()
            f.RadioButton6.Checked = True
            f.cmbchallan.Text = "S" & k
            f.Button12.PerformClick()
            Dim viewer = TORVAVIK.My.MyProject.Forms.frmVendorOrdersheetIssueOrder
            Dim rows = CType(viewer.repVendorOrderSheetBindingSource.DataSource, List(Of repVendorOrderSheet))
            Assert.Equal({300D, 300D}, rows.Select(Function(r) r.NetWeight).ToArray())
            ' Penalty times the area of 40 sq. ft., a blank one as 0.
            Assert.Equal({200D, 0D}, rows.OrderBy(Function(r) r.Color).Select(Function(r) r.GrossWeight).ToArray())
            viewer.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub TheJobCardNetsTheClothIssuedAndReturnedWhenTheExpenseBoxIsEmpty()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',1,'1',@p2,'F','1','1','01/04/2026','F')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,'1','1','01/04/2026','CH1','1','0','---','12','5.0X8.0','01/04/2026','F','1','0','0')", "W" & k, "O" & k, "S" & k)
            ' Cloth issued at 5 and 3, returned at 1 and 1: 6 left.
            For Each q In {"5", "3"}
                Db.Exec("insert into issuedmaterial values(@p0,@p1,@p2,'1','01/03/2026','Cloth','SM',@p3,'','10',0)", "W" & k, "O" & k, "S" & k, q)
                Db.Exec("insert into creditmaterial(id,material,submaterial,quantity,remarks,dat,challan) values(@p0,'Cloth','SM','1','---','01/03/2026',@p1)", "W" & k, "S" & k)
            Next
            Dim f = Open(Of Issueorder)()
            f.btnPrint.PerformClick()
            f.RadioButton6.Checked = True
            f.cmbchallan.Text = "S" & k
            f.txtexp.Text = ""
            f.Button12.PerformClick()
            Dim viewer = TORVAVIK.My.MyProject.Forms.frmVendorOrdersheetIssueOrder
            Dim m = CType(viewer.repMaterialRequirementBindingSource.DataSource, List(Of repMaterialRequirement)).Single()
            Assert.Equal({8D, 2D, 6D}, {m.BalanceQuantity, m.Wastage, m.RequirementQuantity})
            viewer.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheWeaverAccountOfASlip()
            Dim k = OrderSheet()
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','21/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            For Each q In {"2", "3"}
                Db.Exec("insert into issuedmaterial values(@p0,@p1,@p2,'1','01/03/2026','Wool',@p3,@p4,'','10',0)", "W" & k, "O" & k, "S" & k, "Y" & k, q)
            Next
            Dim f = Open(Of Issueorder)()
            f.btnPrint.PerformClick()
            f.RadioButton8.Checked = True
            f.cmbchallan.Text = "S" & k
            f.Button12.PerformClick()
            ' The report name is passed with its leading space as it stands.
            Dim text = Report(" Issuorder_report")
            Assert.StartsWith("[CARD]", text)
            Assert.Contains(" S" & k, text)
            Assert.Contains("Q" & k, text)
            ' The delivery date and the wool issued, 2 + 3.
            Assert.Contains(" 21/04/2026", text)
            Assert.Contains(vbTab & "5.000 Kg.", text)
            f.Close()
        End Sub

        <Fact>
        Public Sub OpeningProposesTheLastCarpetNoAndASubJobOrder()
            Dim k = OrderSheet()
            ' A slip with letters, and a carpet no. whose digits past an Integer's range are dropped.
            Db.Exec("insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@p0,@p1,'01/03/2026',2,'1',@p2,'F','1','2','01/04/2026','5.0X8.0')", "W" & k, "O" & k, "S" & k)
            Db.Exec("insert into carpetno values(@p0)", "CN1999999999 " & k)
            Dim f = Open(Of Issueorder)()
            Assert.Equal("1999999999", f.txtLcno.Text)
            Assert.True(CDbl(f.txtSubJobOrder.Text) > 50000)
            f.Close()
        End Sub
    End Class
End Namespace
