Namespace Receiving
    Public Class RecieveTests
        Inherits ProgramTest
        Implements IDisposable

        ''' <summary>
        ''' xUnit builds a fresh instance of this class for each test and disposes it afterwards. So
        ''' ReceivingData.FreshConnection runs after every test, including one that fails partway
        ''' through.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ReceivingData.FreshConnection()
        End Sub

        <Fact>
        Public Sub ReceivesCarpetsAgainstAnIssueSlip()
            Dim d As New ReceivingData
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id
            f.txtSlipNo.Text = d.Slip
            ' The lookup goes through the box's own KeyDown handler. For this slip it must list
            ' exactly one issued row, which the following steps select and check.
            ReceivingData.Enter(f, "txtSlipNo_KeyDown", f.txtSlipNo)
            Assert.Equal(1, f.ListView1.Items.Count)
            f.ListView1.Items(0).Selected = True
            ' A quantity of 2 with txtcno2 at 1 and code d.Code yields carpets "code 1" and "code
            ' 2". txtRejectCarpet at 2 marks the second of them, which is why only that rawstock
            ' row reads Yes.
            f.txtQnty.Text = "2"
            f.txtRejectCarpet.Text = "2"
            f.txtcod2.Text = d.Code
            f.txtcno2.Text = "1"
            f.ListView1.Items(0).Checked = True
            ' Button1 acts on the checked row and builds the row that btnRecieve later saves, so
            ' ListView2 must hold exactly that one row.
            f.Button1.PerformClick()
            Assert.Equal(1, f.ListView2.Items.Count)
            f.txtChallanNo.Text = d.Challan
            ' The handle returned by CloseOthers stays active only across the save click and is
            ' stopped straight after it.
            Dim tm = CloseOthers(Of recieve)(f)
            Dialogs.Answer()
            f.btnRecieve.PerformClick()
            tm.Stop()
            ' Worked example of the saved row: quantity "2", and baleno joins the first and last
            ' carpet as "code 1-code 2". Both carpets reach rawstock and carpetno under the osno,
            ' so each count is 2.
            Dim r = Db.Rows("select quantity, baleno, tno from recieved where challan=@p0", d.Challan)
            Assert.Equal(1, r.Rows.Count)
            Assert.Equal("2", r.Rows(0)(0))
            Assert.Equal(d.Code & " 1-" & d.Code & " 2", r.Rows(0)(1))
            Assert.Equal("2", Db.Scalar("select recqnty from sheetdetails where osno=@p0", d.Osno))
            Assert.Equal(2L, Db.Scalar("select count(*) from rawstock where osno=@p0", d.Osno))
            Assert.Equal("Yes", Db.Scalar("select rejected from rawstock where baleno=@p0", d.Code & " 2"))
            Assert.Equal(2L, Db.Scalar("select count(*) from carpetno where carpetno like @p0", d.Code & " %"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ReceivesWithoutAnIssueOrder()
            Dim d As New ReceivingData
            ' Random.Next excludes its upper bound, so cno is at most 999999998 and cno + 1 still
            ' fits in an Integer. A nine-digit random number keeps these carpet nos. apart from
            ' the rows of earlier runs.
            Dim cno = New Random().Next(100000000, 999999999)
            Dim f = Open(Of recieve)()
            ' CheckBox9 switches the form to receiving without an issue order. The slip and order
            ' sheet get an "N" suffix so they match nothing ReceivingData set up, and the save has
            ' to create the issueorder row itself, as the count below checks.
            f.CheckBox9.Checked = True
            f.txtId.Text = d.Id : f.txtSlipNo.Text = d.Slip & "N" : f.txtOrderSheet.Text = d.Osno & "N"
            f.txtbuyercode.Text = "B" & d.K : f.txtChallanNo.Text = d.Challan
            f.txtquality.Text = "Q" & d.K : f.txtdesign.Text = "D" & d.K : f.txtcolor.Text = "Red"
            f.cmbsize.Text = "5x8" : f.TextBox2.Text = "5x8" : f.txtqunt2.Text = "2"
            ' Balance 1 to 2 gives two carpets, numbered from txtcno upward. For example, cno
            ' 123456789 produces baleno "123456789-123456790".
            f.strtbal.Text = "1" : f.endbal.Text = "2" : f.txttno.Text = "1" : f.txtcno.Text = CStr(cno)
            ' The Yes answer goes to the confirmation btnsav raises before it writes anything.
            Dialogs.Answer("Yes")
            f.btnsav.PerformClick()
            Assert.Equal("2", Db.Scalar("select quantity from recieved where challan=@p0", d.Challan))
            Assert.Equal(cno & "-" & (cno + 1), Db.Scalar("select baleno from recieved where challan=@p0", d.Challan))
            Assert.Equal(1L, Db.Scalar("select count(*) from issueorder where slipno=@p0", d.Slip & "N"))
            ' Both carpet numbers in the range land in the cno table, not only the first.
            Assert.Equal(2L, Db.Scalar("select count(*) from cno where cno in (@p0, @p1)", cno, cno + 1))
            f.Close()
        End Sub

        ' Loads the saved challan as the Enter key in the challan box does.
        Private Shared Function OpenChallan(d As ReceivingData) As recieve
            ' Stores a received challan first, so the challan lookup has exactly one row to list.
            ' The row is checked because the update and delete tests that use this helper act on
            ' checked rows.
            d.Received()
            Dim f = Open(Of recieve)()
            f.txtChallanNo.Text = d.Challan
            ReceivingData.Enter(f, "txtChallanNo_KeyDown", f.txtChallanNo)
            Assert.Equal(1, f.ListView1.Items.Count)
            f.ListView1.Items(0).Checked = True
            Return f
        End Function

        <Fact>
        Public Sub EditsAReceivedChallan()
            Dim d As New ReceivingData
            Dim f = OpenChallan(d)
            Assert.Equal(d.Slip, f.txtSlipNo.Text)
            ' SubItems(8) holds the weight, which the second update writes back as "9.5".
            f.ListView1.Items(0).SubItems(8).Text = "9.5"
            ' An empty rate stops the update with its error, not a success.
            f.CheckBox5.Checked = True
            f.ListView1.Items(0).SubItems(18).Text = ""
            Dialogs.Answer("Yes")
            f.btnUpdate.PerformClick()
            Assert.NotEqual("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal(2, Dialogs.Seen.Count)
            f.CheckBox5.Checked = False
            ' One carpet more keeps the challan's received date, on the new carpet too.
            f.ListView1.Items(0).Text = "3"
            f.ListView1.Items(0).SubItems(1).Text = d.Code & " 1-" & d.Code & " 3"
            Dialogs.Answer("Yes")
            f.btnUpdate.PerformClick()
            Assert.Equal("9.5", Db.Scalar("select weight from recieved where challan=@p0", d.Challan))
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal("02/02/2026", Db.Scalar("select recdate from recieved where challan=@p0", d.Challan))
            Assert.Equal("02/02/2026", Db.Scalar("select recdat from rawstock where baleno=@p0", d.Code & " 3"))
            f.Close()
        End Sub

        ' Saves a challan of two carpets numbered without a code, cno and cno + 1, and returns cno.
        Private Shared Function PlainChallan(d As ReceivingData) As Integer
            Dim cno = New Random().Next(100000000, 999999999)
            ' Writes the challan row directly with a plain numeric range "cno-(cno+1)" and no code
            ' prefix. This is the case the coded ReceivingData challan does not cover.
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,@p3,'1','01/03/2026',@p4,'2','0','---','4','5x8','02/02/2026','F','1','0','0')", d.Id, d.Osno, d.Slip, cno & "-" & (cno + 1), d.Challan)
            ' Only cno gets a rawstock row here. So a rawstock count on a later carpet number
            ' shows that the update itself stocked it.
            Db.Exec("insert into rawstock values(@p0,@p1,'Q" & d.K & "','D" & d.K & "','5x8','Red','Rect',1,'F','No','---','02/02/2026','1')", d.Osno, CStr(cno))
            Return cno
        End Function

        ' recieve2, the older copy the data-entry hub opens, loads and updates a challan as recieve does.
        <Fact>
        Public Sub OlderCopyUpdatesAChallan()
            Dim d As New ReceivingData
            Dim cno = PlainChallan(d)
            ' recieve2 is driven through the same control names and handlers as recieve, so the
            ' steps mirror EditsAReceivedChallan.
            Dim f = Open(Of recieve2)()
            f.txtChallanNo.Text = d.Challan
            ReceivingData.Enter(f, "txtChallanNo_KeyDown", f.txtChallanNo)
            f.ListView1.Items(0).Checked = True
            f.ListView1.Items(0).SubItems(8).Text = "9.5"
            Dialogs.Answer("Yes")
            f.btnUpdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal("02/02/2026", Db.Scalar("select recdate from recieved where challan=@p0", d.Challan))
            ' A second lookup lists the challan afresh; an empty rate then stops the update with its error.
            Db.Exec("update recieved set quantity='3', baleno=@p1 where challan=@p0", d.Challan, cno & "-" & (cno + 2))
            ReceivingData.Enter(f, "txtChallanNo_KeyDown", f.txtChallanNo)
            Assert.Equal("3", f.ListView1.Items(0).Text)
            f.ListView1.Items(0).Checked = True
            f.CheckBox5.Checked = True
            f.ListView1.Items(0).SubItems(18).Text = ""
            Dialogs.Answer("Yes")
            f.btnUpdate.PerformClick()
            Assert.NotEqual("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal(2, Dialogs.Seen.Count)
            ' Button2 closes the form, and the IsDisposed check confirms the form did not just
            ' hide.
            f.Button2.PerformClick()
            Assert.True(f.IsDisposed)
        End Sub

        ' On a challan of carpets numbered without a code, recieve and then recieve2 each change the rate
        ' of its size, which leaves another size of the slip alone, and add a carpet, stocked under its no.
        <Fact>
        Public Sub UpdatesTheRateOfOneSizeAndStocksACarpetAddedToAPlainNumberedChallan()
            Dim d As New ReceivingData
            Dim cno = PlainChallan(d)
            ' A second rate row on the same slip for size 6x9, at 10. Each pass must change only
            ' the 5x8 rate and leave this row at "10".
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10','0','1','Q" & d.K & "','D" & d.K & "','6x9')", d.Id, d.Osno, d.Slip)
            ' Pass 2 (recieve) sets rate "12", quantity 3 and range cno to cno + 2. Pass 3
            ' (recieve2) starts from what pass 2 saved and sets "13", quantity 4 and cno + 3. Each
            ' pass expects the newly added number in rawstock.
            For added = 2 To 3
                ' Typing f as Form lets one loop body serve both form classes. The lambda returns
                ' Object, so .Text, .Items and .PerformClick are bound late at run time.
                Dim f As Form = If(added = 2, CType(Open(Of recieve)(), Form), Open(Of recieve2)())
                ' Both forms hold the same controls under the same names.
                Dim c = Function(name As String) CObj(f.Controls.Find(name, True)(0))
                c("txtChallanNo").Text = d.Challan
                ReceivingData.Enter(f, "txtChallanNo_KeyDown", c("txtChallanNo"))
                Dim row = c("ListView1").Items(0)
                row.Checked = True
                c("CheckBox5").Checked = True
                row.SubItems(18).Text = "1" & added
                row.Text = CStr(added + 1)
                row.SubItems(1).Text = cno & "-" & (cno + added)
                Dialogs.Answer("Yes")
                c("btnUpdate").PerformClick()
                Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
                Assert.Equal("1" & added, Db.Scalar("select weavingrate from isumasterrate where slipno=@p0 and siz='5x8'", d.Slip))
                Assert.Equal("10", Db.Scalar("select weavingrate from isumasterrate where slipno=@p0 and siz='6x9'", d.Slip))
                Assert.Equal(1L, Db.Scalar("select count(*) from rawstock where baleno=@p0", CStr(cno + added)))
                f.Close()
            Next
        End Sub

        ' Two sizes of one quality and design on a slip each show their own rate.
        <Fact>
        Public Sub ListsEachSizeWithItsOwnRate()
            Dim d As New ReceivingData
            ' A second issue line on the same slip in size 6x9, with its own details and a rate of
            ' 20. The row for the slip's first issue, read first, must show 10, not the rate of
            ' the last size found.
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',5,'2',@p2,'F','6','10','01/03/2026','6x9','','','','')", d.Id, d.Osno, d.Slip)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,'Q" & d.K & "','D" & d.K & "','Red','2','','')", d.Id, d.Osno, d.Slip)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'20','0','3','Q" & d.K & "','D" & d.K & "','6x9')", d.Id, d.Osno, d.Slip)
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id : f.txtSlipNo.Text = d.Slip
            ' Calls load_info directly, skipping the KeyDown handler that the other tests use to
            ' list a slip.
            f.load_info()
            Assert.Equal({"10", "20"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(18).Text).ToArray())
            f.Close()
        End Sub

        ' recieve2 lists a challan whose carpet nos. carry a code, and one carpet more goes to stock.
        <Fact>
        Public Sub OlderCopyStocksTheCarpetAddedToACodedChallan()
            Dim d As New ReceivingData
            d.Received()
            Dim f = Open(Of recieve2)()
            f.txtChallanNo.Text = d.Challan
            ReceivingData.Enter(f, "txtChallanNo_KeyDown", f.txtChallanNo)
            f.ListView1.Items(0).Checked = True
            f.ListView1.Items(0).Text = "3"
            f.ListView1.Items(0).SubItems(1).Text = d.Code & " 1-" & d.Code & " 3"
            Dialogs.Answer("Yes")
            f.btnUpdate.PerformClick()
            Assert.Equal("Stock Updated Successfully.", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from rawstock where baleno=@p0", d.Code & " 3"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsEachOrderSheetOfASlip()
            Dim d As New ReceivingData
            ' A second order sheet, osno with "B" appended, issued under the same slip. Entering
            ' the slip box must list both order sheets, in this order.
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B" & d.K & "','5','5','F','P1','1','5','01/03/2026','','',0)", d.Osno & "B")
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',5,'1',@p2,'F','1','5','01/03/2026','5x8','','','','')", d.Id, d.Osno & "B", d.Slip)
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id
            ' Handler fires the box's Enter (focus) event. Neither the KeyDown handler nor
            ' load_info is involved here.
            Handler(f, "txtSlipNo_Enter")
            ' SubItems(2) of listOrdersheet carries the order sheet no. recieve2 is checked only
            ' for the count of two.
            Assert.Equal({d.Osno, d.Osno & "B"}, f.listOrdersheet.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(2).Text).ToArray())
            f.Close()
            Dim f2 = Open(Of recieve2)()
            f2.txtId.Text = d.Id
            Handler(f2, "txtSlipNo_Enter")
            Assert.Equal(2, f2.listOrdersheet.Items.Count)
            f2.Close()
        End Sub

        <Fact>
        Public Sub DeletesReceivedCarpets()
            Dim d As New ReceivingData
            Dim f = OpenChallan(d)
            Dialogs.Answer("Yes")
            ' Button3 deletes the checked challan row. It also takes out every rawstock row of the
            ' order sheet and winds sheetdetails recqnty back from 2 to "0".
            f.Button3.PerformClick()
            Assert.Equal(0L, Db.Scalar("select count(*) from recieved where challan=@p0", d.Challan))
            Assert.Equal(0L, Db.Scalar("select count(*) from rawstock where osno=@p0", d.Osno))
            Assert.Equal("0", Db.Scalar("select recqnty from sheetdetails where osno=@p0", d.Osno))
            f.Close()
        End Sub

        <Fact>
        Public Sub ReturnsAReceivedCarpet()
            Dim d As New ReceivingData
            Dim f = OpenChallan(d)
            ' CheckBox6 puts the form in return mode, and Button4 returns txtQnty carpets from the
            ' selected row. Worked example: 2 received minus 1 returned leaves 1 in recieved and
            ' in recqnty, and recieved_ret records the 1.
            f.CheckBox6.Checked = True
            f.ListView1.Items(0).Selected = True
            f.txtQnty.Text = "1"
            Dialogs.Answer("Yes")
            f.Button4.PerformClick()
            Assert.Equal("1", Db.Scalar("select quantity from recieved where challan=@p0", d.Challan))
            Assert.Equal("1", Db.Scalar("select recqnty from sheetdetails where osno=@p0", d.Osno))
            Assert.Equal("1", Db.Scalar("select quantity from recieved_ret where challan=@p0", d.Challan))
            f.Close()
        End Sub

        <Fact>
        Public Sub RefusesToReturnMoreThanReceived()
            Dim d As New ReceivingData
            Dim f = OpenChallan(d)
            f.CheckBox6.Checked = True
            f.ListView1.Items(0).Selected = True
            ' Returning 3 of 2 received is refused with a message and writes no return row.
            f.txtQnty.Text = "3"
            Dialogs.Answer("Yes")
            f.Button4.PerformClick()
            Assert.Equal("Quantity is greater than Received Quantity", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from recieved_ret where challan=@p0", d.Challan))
            f.Close()
        End Sub

        <Fact>
        Public Sub RefusesASaveWithNothingToSaveOrNoChallan()
            Dim d As New ReceivingData
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id
            Dialogs.Answer()
            ' With no rows in ListView2, btnRecieve refuses before doing anything else.
            f.btnRecieve.PerformClick()
            Assert.Equal("Please add record in the list.", Dialogs.Last())
            ' Receiving without an issue order needs a challan no.
            f.CheckBox9.Checked = True
            f.txtSlipNo.Text = d.Slip : f.txtOrderSheet.Text = d.Osno : f.txtbuyercode.Text = "B"
            f.txtquality.Text = "Q" : f.txtdesign.Text = "D" : f.txtcolor.Text = "Red"
            f.cmbsize.Text = "5x8" : f.TextBox2.Text = "5x8" : f.txtqunt2.Text = "2"
            ' The form is otherwise complete, so only the empty challan no. can stop the save. The
            ' zero count shows nothing was written for this id.
            f.txtChallanNo.Text = ""
            f.btnsav.PerformClick()
            Assert.Equal("Please Enter challan no.", Dialogs.Last())
            Assert.Equal(0L, Db.Scalar("select count(*) from recieved where id=@p0", d.Id))
            f.Close()
        End Sub

        <Fact>
        Public Sub SplitsABulkWeightAmongTheSelectedRows()
            Dim d As New ReceivingData
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id
            f.txtSlipNo.Text = d.Slip
            ReceivingData.Enter(f, "txtSlipNo_KeyDown", f.txtSlipNo)
            f.ListView1.Items(0).Selected = True
            ' RadioButton2 turns on bulk weight. With one row selected, its share of the 10
            ' entered is the whole 10, written into the weight column SubItems(8).
            f.RadioButton2.Checked = True
            f.txtRecievedWt.Text = "10"
            Assert.Equal("10", f.ListView1.Items(0).SubItems(8).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AddTakesTheCheckedRowOffTheList()
            Dim d As New ReceivingData
            ' A second issue line of the same size, so the slip lookup lists two rows.
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',5,'2',@p2,'F','6','10','01/03/2026','5x8','','','','')", d.Id, d.Osno, d.Slip)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,'Q" & d.K & "','D" & d.K & "','Red','2','','')", d.Id, d.Osno, d.Slip)
            Dim f = Open(Of recieve)()
            f.txtId.Text = d.Id
            f.txtSlipNo.Text = d.Slip
            ReceivingData.Enter(f, "txtSlipNo_KeyDown", f.txtSlipNo)
            Assert.Equal(2, f.ListView1.Items.Count)
            f.ListView1.Items(0).Selected = True
            f.txtQnty.Text = "2"
            f.txtcod2.Text = d.Code
            f.txtcno2.Text = "1"
            ' Item 1 is checked while item 0 is selected. After Button1, one row is left in
            ' ListView1 and it is unchecked, so a second click cannot pick it up by accident.
            f.ListView1.Items(1).Checked = True
            f.Button1.PerformClick()
            Assert.Equal(1, f.ListView2.Items.Count)
            Assert.Equal(1, f.ListView1.Items.Count)
            Assert.False(f.ListView1.Items(0).Checked)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReturnsEachSelectedCarpetFromItsOwnQuantity()
            Dim d As New ReceivingData
            d.Received()
            ' A second challan row, tno 2, of four carpets "code 3" to "code 6", with "code 3" in
            ' rawstock. The lookup therefore lists two rows.
            Db.Exec("insert into recieved(id,osno,slipno,baleno,tno,ddat,challan,quantity,penalty,remarks,weight,recievedsiz,recdate,len,comm,tar,fere) values(@p0,@p1,@p2,@p3,'2','01/03/2026',@p4,'4','0','---','4','5x8','02/02/2026','F','1','0','0')", d.Id, d.Osno, d.Slip, d.Code & " 3-" & d.Code & " 6", d.Challan)
            Db.Exec("insert into rawstock values(@p0,@p1,'Q" & d.K & "','D" & d.K & "','5x8','Red','Rect',1,'F','No','---','02/02/2026','1')", d.Osno, d.Code & " 3")
            Dim f = Open(Of recieve)()
            f.txtChallanNo.Text = d.Challan
            ReceivingData.Enter(f, "txtChallanNo_KeyDown", f.txtChallanNo)
            Assert.Equal(2, f.ListView1.Items.Count)
            f.CheckBox6.Checked = True
            For Each it As ListViewItem In f.ListView1.Items
                it.Selected = True : it.Checked = True
            Next
            ' One carpet is returned from each selected row against that row's own quantity. tno 1
            ' goes from 2 to 1, and tno 2 goes from 4 to 3. The returned rows then leave the list.
            f.txtQnty.Text = "1"
            Dialogs.Answer("Yes")
            f.Button4.PerformClick()
            Assert.Equal("1", Db.Scalar("select quantity from recieved where challan=@p0 and tno='1'", d.Challan))
            Assert.Equal("3", Db.Scalar("select quantity from recieved where challan=@p0 and tno='2'", d.Challan))
            Assert.Equal(0, f.ListView1.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub SavesTheIssueOrderWithABlankWeight()
            Dim d As New ReceivingData
            Dim f = Open(Of recieve)()
            f.CheckBox9.Checked = True
            f.txtId.Text = d.Id : f.txtSlipNo.Text = d.Slip & "N" : f.txtOrderSheet.Text = d.Osno & "N"
            f.txtbuyercode.Text = "B" & d.K : f.txtChallanNo.Text = d.Challan
            f.txtquality.Text = "Q" & d.K : f.txtdesign.Text = "D" & d.K : f.txtcolor.Text = "Red"
            ' An empty weight must not block the save. The issue order and the received row of two
            ' are still written.
            f.cmbsize.Text = "5x8" : f.TextBox2.Text = "5x8" : f.txtqunt2.Text = "2" : f.txtweight.Text = ""
            f.strtbal.Text = "1" : f.endbal.Text = "2" : f.txttno.Text = "1" : f.txtcno.Text = CStr(New Random().Next(100000000, 999999999))
            Dialogs.Answer("Yes")
            f.btnsav.PerformClick()
            Assert.Equal(1L, Db.Scalar("select count(*) from issueorder where slipno=@p0", d.Slip & "N"))
            Assert.Equal("2", Db.Scalar("select quantity from recieved where challan=@p0", d.Challan))
            f.Close()
        End Sub

        ' A failed removal says so, and leaves the challan as it was.
        <Fact>
        Public Sub DeleteReportsAFailedRemoval()
            Dim d As New ReceivingData
            Dim f = OpenChallan(d)
            ' A non-numeric quantity makes the removal fail after the Yes. The two dialogs are the
            ' confirmation and the failure, and the received row and recqnty of "2" stay as they
            ' were.
            f.ListView1.Items(0).Text = "two"
            Dialogs.Answer("Yes")
            f.Button3.PerformClick()
            Assert.Equal(2, Dialogs.Seen.Count)
            Assert.NotEqual("Data Deleted Successfully.", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from recieved where challan=@p0", d.Challan))
            Assert.Equal("2", Db.Scalar("select recqnty from sheetdetails where osno=@p0", d.Osno))
            f.Close()
        End Sub

        <Fact>
        Public Sub EnterInAnEmptyIdBoxListsNothing()
            Dim f = Open(Of recieve)()
            f.txtId.Text = ""
            ' With an empty id, the id box's KeyDown handler lists no rows.
            ReceivingData.Enter(f, "txtId_KeyDown", f.txtId)
            Assert.Equal(0, f.ListView1.Items.Count)
            f.Close()
        End Sub
    End Class
End Namespace
