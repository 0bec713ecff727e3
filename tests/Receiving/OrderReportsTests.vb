Imports System.IO
Imports System.Reflection

Namespace Receiving
    Public Class OrderReportsTests
        Inherits ProgramTest
        Implements IDisposable

        ''' <summary>
        ''' xUnit makes a new instance of the class for each test and disposes it afterwards, so
        ''' FreshConnection runs after every test in this class, whether the test passed or failed.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ReceivingData.FreshConnection()
        End Sub


        ''' <summary>
        ''' Counts the ListView rows whose subitem at index col has exactly the given text. The
        ''' SubItems.Count guard skips rows too short to have that column, because reading a missing
        ''' subitem index would throw. A row that lacks the column is not counted.
        ''' </summary>
        Private Shared Function Rows(lv As ListView, col As Integer, text As String) As Integer
            Return lv.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems.Count > col AndAlso i.SubItems(col).Text = text)
        End Function

        <Fact>
        Public Sub ReceivedReportByChallan()
            Dim d As New ReceivingData
            ' Received adds the receipt to the fixture; the row checks below depend on it.
            d.Received()
            Dim f = Open(Of Form101)()
            f.rbChallan.Checked = True
            ' The challan is chosen through SelectedItem, so it must be one of the combo's listed
            ' items.
            f.ComboBox1.SelectedItem = d.Challan
            f.Button1.PerformClick()
            ' Exactly one row may carry the slip in column 1, so a duplicate issue or receipt line
            ' would fail this check.
            Assert.Equal(1, Rows(f.ListView1, 1, d.Slip))
            ' Column 6 of the first row gives the received count, 2. The same two pieces appear as
            ' the carpet numbers in the listings further down.
            Assert.Equal("2", f.ListView1.Items(0).SubItems(6).Text)
            f.Button3.PerformClick()
            ' The challan export is only checked for the Q-prefixed value of the fixture.
            Assert.Contains("Q" & d.K, Report("Recieving_Report_Challan_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfASlipToExcel()
            Dim d As New ReceivingData
            Dim f = Open(Of Order_Tally)()
            ' First throws if the tally has no row for the slip. Selecting that row tells Button2
            ' which slip to export, and the slip also forms part of the report name.
            Dim it = f.lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = d.Slip)
            it.Selected = True
            f.Button2.PerformClick()
            Assert.Contains("Q" & d.K, Report(" ordertally-" & d.Slip))
            f.Close()
        End Sub

        <Fact>
        Public Sub IssueReceiveListingBySlip()
            Dim d As New ReceivingData
            Dim f = Open(Of OrderIssRecReport)()
            f.ComboBox1.Text = d.Slip
            ' Datfrom and Datto bound the listing. The range is set wide so the fixture's rows
            ' fall inside it.
            f.Datfrom.Value = New Date(2025, 12, 1)
            f.Datto.Value = New Date(2026, 12, 31)
            f.Button30.PerformClick()
            ' Only an issue exists here, since no receipt was added. The check therefore asks for
            ' at least one row with the slip in column 10.
            Assert.True(Rows(f.ListView3, 10, d.Slip) > 0)
            f.Close()
        End Sub

        ''' <summary>Shows the listing of ComboBox5 (weaver), cmbodrno (order) and ComboBox1 (slip), as Show picks it.</summary>
        Private Shared Sub ShowListing(f As OrderIssRecReport, id As String, osno As String, slip As String)
            ' All three boxes are written on every call, so a blank argument clears whatever a
            ' previous call left behind. The loops below rely on this when they reuse one form for
            ' several listings.
            f.ComboBox5.Text = id
            f.cmbodrno.Text = osno
            f.ComboBox1.Text = slip
            f.Button30.PerformClick()
        End Sub

        <Fact>
        Public Sub IssueReceiveListingsOfALineDeletedFromItsSheetKeepTheirColumns()
            Dim d As New ReceivingData
            d.Received()
            ' The order sheet line is deleted after its carpets were issued and received.
            Db.Exec("delete from sheetdetails where osno=@p0", d.Osno)
            Dim f = Open(Of OrderIssRecReport)()
            f.Datfrom.Value = New Date(2025, 12, 1)
            f.Datto.Value = New Date(2026, 12, 31)
            ' There are four filter combinations: weaver alone, weaver with order, order alone,
            ' and slip alone. Each fills a different set of boxes, so each reaches a different
            ' listing of the same rows.
            For Each listing In {New String() {d.Id, "", ""}, New String() {d.Id, d.Osno, ""}, New String() {"", d.Osno, ""}, New String() {"", "", d.Slip}}
                ShowListing(f, listing(0), listing(1), listing(2))
                ' The issued line keeps its Slip No. under the header, ...
                Assert.Equal(1, Rows(f.ListView3, 10, d.Slip))
                ' ... and the received line its Ch.No, Carpet.No and Slip No.
                Dim r = f.ListView3.Items.Cast(Of ListViewItem)().Single(Function(x) x.SubItems.Count > 13 AndAlso x.SubItems(13).Text = d.Slip)
                Assert.Equal(d.Challan, r.SubItems(11).Text)
                ' Column 12 shows the carpet numbers of the two received pieces as "first-last",
                ' built from the fixture's code.
                Assert.Equal(d.Code & " 1-" & d.Code & " 2", r.SubItems(12).Text)
            Next
            f.Close()
        End Sub

        <Fact>
        Public Sub IssueReceiveListingsOfAReceiptWithPenaltyAndWeightLeftBlankShowItsAmount()
            Dim d As New ReceivingData
            d.Received()
            ' Receive saves the penalty and weight boxes as they are left, here cleared.
            Db.Exec("update recieved set penalty='', weight='' where slipno=@p0", d.Slip)
            Dim f = Open(Of OrderIssRecReport)()
            f.Datfrom.Value = New Date(2025, 12, 1)
            f.Datto.Value = New Date(2026, 12, 31)
            For Each listing In {New String() {d.Id, "", ""}, New String() {d.Id, d.Osno, ""}, New String() {"", d.Osno, ""}, New String() {"", "", d.Slip}}
                ShowListing(f, listing(0), listing(1), listing(2))
                ' 2 carpets of 5x8 feet (40 square feet) at 10: 800, and no penalty to take off.
                Dim r = f.ListView3.Items.Cast(Of ListViewItem)().Single(Function(x) x.SubItems.Count > 13 AndAlso x.SubItems(13).Text = d.Slip)
                ' Column 10 must still work out to 800, with the blank penalty and weight strings
                ' treated as nothing to take off.
                Assert.Equal("800", r.SubItems(10).Text)
            Next
            f.Close()
        End Sub

        <Fact>
        Public Sub BalanceListingsOfALineDeletedFromItsSheetKeepTheirColumns()
            Dim d As New ReceivingData
            d.Received()
            Db.Exec("delete from sheetdetails where osno=@p0", d.Osno)
            Dim f = Open(Of OrderIssRecReport)()
            f.Datfrom.Value = New Date(2025, 12, 1)
            f.Datto.Value = New Date(2026, 12, 31)
            ' With CheckBox2 checked, the same four filter combinations produce the balance
            ' listings rather than issue and receive lines.
            f.CheckBox2.Checked = True
            For Each listing In {New String() {d.Id, "", ""}, New String() {d.Id, d.Osno, ""}, New String() {"", d.Osno, ""}, New String() {"", "", d.Slip}}
                ShowListing(f, listing(0), listing(1), listing(2))
                ' 3 of the 5 carpets are pending; the line's Slip No. stays under its header.
                Assert.Equal(1, Rows(f.ListView3, 10, d.Slip))
            Next
            f.Close()
        End Sub

        <Fact>
        Public Sub AllOrdersOfABuyerAndTheDetailOfOne()
            Dim d As New ReceivingData
            Dim f = Open(Of allorderreport)()
            f.radid.Checked = True
            ' No button is clicked after this, so selecting the buyer in ComboBox1 is enough to
            ' fill ListView1.
            f.ComboBox1.SelectedItem = "B" & d.K
            Assert.Equal(1, Rows(f.ListView1, 1, d.Osno))
            f.ListView1.Items(0).Selected = True
            ' A ListView has no PerformClick for a double click, so the private handler is invoked
            ' by reflection. NonPublic or Instance lets GetMethod find it.
            f.GetType().GetMethod("ListView1_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ListView1, EventArgs.Empty})
            ' DoEvents lets the window opened by the handler process its pending messages before
            ' the form is looked up.
            Application.DoEvents()
            ' Last takes the most recently listed detail form in OpenForms. This matters if an
            ' earlier one is still open.
            Dim detail = Application.OpenForms.OfType(Of Allorderdetailreport)().Last()
            ' The first row's text is the Q-prefixed value of the selected order, and Label1 names
            ' the order.
            Assert.Equal("Q" & d.K, detail.ListView1.Items(0).Text)
            Assert.Contains(d.Osno, detail.Label1.Text)
            detail.Close()
            f.Close()
        End Sub

        <Fact>
        Public Sub LinesIssuedAndNotReceived()
            Dim d As New ReceivingData
            Dim f = Open(Of OrderNotRecoeved)()
            f.RadioButton1.Checked = True
            f.ComboBox1.Text = d.Id
            f.btnall.PerformClick()
            ' Column 2 holds the slip number, and the line counts because nothing has been
            ' received against it yet.
            Assert.Equal(1, Rows(f.ListView1, 2, d.Slip))
            f.btnexcel.PerformClick()
            ' The Excel export must contain the same slip.
            Assert.Contains(d.Slip, Report("Allordersummery_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub SavesAnOrderTimeline()
            Dim d As New ReceivingData
            Dim f = Open(Of OrdrCmpltTimLine)()
            f.ComboBox2.Text = d.Osno
            f.ComboBox1.Text = "B" & d.K
            ' All seven day boxes get 5, because the save refuses blank fields (see
            ' ReportsAskForWhatIsMissing).
            For Each c In {f.ComboBox3, f.ComboBox4, f.ComboBox5, f.ComboBox6, f.ComboBox7, f.ComboBox8, f.ComboBox9}
                c.Text = "5"
            Next
            f.DateTimePicker1.Value = New Date(2026, 3, 2)
            ' Answer is called before each click that is expected to show a message box. Last then
            ' returns that message's text.
            Dialogs.Answer()
            f.Button1.PerformClick()
            Assert.Equal("Data Saved", Dialogs.Last())
            ' Assert.Equal compares boxed values here, so the scalar must be a Long as well as
            ' equal to 1.
            Assert.Equal(1L, Db.Scalar("select count(*) from ordertimeline where orderno=@p0", d.Osno))
            ' Show Report reads the saved dates back.
            f.Button4.PerformClick()
            ' The report header includes the date picked in DateTimePicker1, written day first.
            Assert.Contains("Map Order and Receive Report  02/03/2026", Report("Ordbal_reportII"))
            f.Close()
        End Sub

        <Fact>
        Public Sub BuyerConfirmationAndDeliveryReminderToExcel()
            Dim d As New ReceivingData
            Dim f8 = Open(Of Form8)()
            f8.txtodrno.Text = d.Osno
            f8.Button1.PerformClick()
            ' Form8's report is read back by its name prefix and must include the order's
            ' Q-prefixed value.
            Assert.Contains("Q" & d.K, Report("Print_Print_Dyeing_"))
            Dim f9 = Open(Of Form9)()
            f9.RadioButton1.Checked = True
            f9.ComboBox1.Text = d.Id
            f9.dt.Value = New Date(2026, 1, 1)
            f9.ddat.Value = New Date(2026, 12, 31)
            f9.Button1.PerformClick()
            ' Column 9 of Form9's list holds the slip, and the date range decides which lines are
            ' listed.
            Assert.Equal(1, Rows(f9.list, 9, d.Slip))
            f9.Button2.PerformClick()
            ' The export from Button2 must contain the slip listed above.
            Assert.Contains(d.Slip, Report("Deldate_rep"))
            f8.Close()
            f9.Close()
        End Sub

        <Fact>
        Public Sub BuyerConfirmationWritesEveryLineOfTheConsignee()
            Dim d As New ReceivingData
            ' Both the carpet number and the packing list number take the same PL value (@p1
            ' twice), linking the order to one packing list.
            Db.Exec("insert into packingdetail(carpetno, orderno, packinglistno) values(@p1, @p0, @p1)", d.Osno, "PL" & d.K)
            ' The consignee text spans two lines joined by vbCrLf, and each line is asserted
            ' separately below.
            Db.Exec("insert into packinginfo(packinglistno, consignee, portofloading, portofdischarge, termofpayment) values(@p0, @p1, 'L', 'D', 'T')", "PL" & d.K, "Buyer " & d.K & vbCrLf & "Street " & d.K)
            Dim f = Open(Of Form8)()
            f.txtodrno.Text = d.Osno
            f.Button1.PerformClick()
            Assert.Contains("Buyer " & d.K, Report("Print_Print_Dyeing_"))
            Assert.Contains("Street " & d.K, Report("Print_Print_Dyeing_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub BuyerConfirmationOfAPackingListWithoutInfoIsStillWritten()
            Dim d As New ReceivingData
            ' Only packingdetail is filled, so the packing list has no packinginfo row for the
            ' report to join.
            Db.Exec("insert into packingdetail(carpetno, orderno, packinglistno) values(@p1, @p0, @p1)", d.Osno, "PL" & d.K)
            Dim f = Open(Of Form8)()
            f.txtodrno.Text = d.Osno
            f.Button1.PerformClick()
            ' The report must still be produced and carry the order's Q-prefixed value.
            Assert.Contains("Q" & d.K, Report("Print_Print_Dyeing_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub AContractorListAfterASlipCannotBeExportedAsASlip()
            Dim d As New ReceivingData
            d.Received()
            Dim f = Open(Of Form101)()
            f.rbSlip.Checked = True
            f.rbId.Checked = True
            ' rbSlip, rbId and rbUpto together select the list of one contractor's slips up to
            ' DateTimePicker1.
            f.ComboBox1.SelectedItem = d.Id
            f.rbUpto.Checked = True
            f.DateTimePicker1.Value = New Date(2026, 12, 31)
            f.Button1.PerformClick()
            Assert.Equal(d.Slip, f.ListView1.Items(0).SubItems(1).Text)
            ' Nothing is asserted after Button4, so the test passes as long as the export raises
            ' no exception.
            f.Button4.PerformClick()
            f.Close()
        End Sub

        <Fact>
        Public Sub BazarRegisterOfAWeaver()
            Dim d As New ReceivingData
            d.Received()
            Dim f = Open(Of Bazar_Regester)()
            f.ComboBox1.Text = d.Id
            f.Button1.PerformClick()
            ' The weaver has exactly one receipt, so the register holds one row.
            Assert.Equal(1, f.ListView1.Items.Count)
            ' Column 4 shows the receipt date in day-first form. Column 6 shows the received
            ' carpet numbers as "first-last".
            Assert.Equal("01/01/2026", f.ListView1.Items(0).SubItems(4).Text)
            Assert.Equal(d.Code & " 1-" & d.Code & " 2", f.ListView1.Items(0).SubItems(6).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReportsAskForWhatIsMissing()
            ' The connection is refreshed first, and no fixture is made, so the report forms run
            ' with nothing selected.
            ReceivingData.FreshConnection()
            Dim f = Open(Of Form101)()
            f.rbChallan.Checked = True
            Dialogs.Answer()
            f.Button1.PerformClick()
            Assert.Equal("Please Select Challan No.", Dialogs.Last())
            Dim t = Open(Of OrdrCmpltTimLine)()
            ' Button1 is clicked on an untouched timeline form with every field blank, so the save
            ' stops on the blank-field message.
            t.Button1.PerformClick()
            Assert.Equal("Make Sure that all the fields are not left Blank", Dialogs.Last())
            f.Close()
            t.Close()
        End Sub

        <Fact>
        Public Sub LinesNotReceivedOfAnIdOnTwoSheetsShowWhatIsPending()
            Dim d As New ReceivingData
            d.Received()
            ' A second order sheet of 4 carpets, issued to the same weaver on a slip of its own.
            Dim os2 As String = "OT" & d.K, slip2 As String = "T" & d.K
            ' The second sheet reuses the fixture's buyer and Q- and D-prefixed values, so only
            ' its order number and slip tell it apart.
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026','B" & d.K & "','4','4','F','P1','1','4','01/03/2026','','',0)", os2)
            Db.Exec("insert into sheetdetails values(@p0,'5x8','D" & d.K & "','Rect','Red','4','','4',1,'1','4','4','2',0,'Q" & d.K & "','10')", os2)
            ' Four carpets go out on slip2, and none are received. The whole issue therefore stays
            ' pending.
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',4,'1',@p2,'F','1','4','01/03/2026','5x8','','','','')", d.Id, os2, slip2)
            Db.Exec("insert into isudetails values(@p0,@p1,@p2,'Q" & d.K & "','D" & d.K & "','Red','1','','')", d.Id, os2, slip2)
            Db.Exec("insert into isumasterrate values(@p0,@p1,@p2,'10','0','1','Q" & d.K & "','D" & d.K & "','5x8')", d.Id, os2, slip2)
            Dim f = Open(Of OrderNotRecoeved)()
            f.RadioButton1.Checked = True
            f.ComboBox1.Text = d.Id
            f.btnall.PerformClick()
            ' The helper finds the single row whose column 2 holds the given slip. It throws if
            ' the slip is missing or listed twice.
            Dim line = Function(s As String) f.ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(2).Text = s)
            ' Quantity is what is still pending: 5 issued less 2 received, and 4 issued on the other sheet.
            Assert.Equal("3", line(d.Slip).SubItems(10).Text)
            Assert.Equal(os2, line(slip2).SubItems(1).Text)
            Assert.Equal("4", line(slip2).SubItems(10).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub LinesNotReceivedOfAnIdWithALineDeletedFromItsSheetSayItAndTheNextListingWorks()
            Dim gone As New ReceivingData
            ' Removing the sheet line leaves the "gone" fixture's issue pointing at an order line
            ' that no longer exists.
            Db.Exec("delete from sheetdetails where osno=@p0", gone.Osno)
            Dim d As New ReceivingData
            Dim f = Open(Of OrderNotRecoeved)()
            f.RadioButton1.Checked = True
            f.ComboBox1.Text = gone.Id
            Dialogs.Answer()
            f.btnall.PerformClick()
            ' The failed read must show this message and not throw out of the click.
            Assert.Equal("Error while reading data", Dialogs.Last())
            f.ComboBox1.Text = d.Id
            Dialogs.Answer()
            f.btnall.PerformClick()
            ' After the failure, the same form must still list the other weaver's issued line.
            Assert.Equal(1, Rows(f.ListView1, 2, d.Slip))
            ' Seen must be empty, meaning the second listing raised no message at all.
            Assert.Empty(Dialogs.Seen)
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfAReceiptWithoutPenalty()
            Dim d As New ReceivingData
            d.Received()
            ' Only penalty is blanked this time, and the slip tally reports that no materials were
            ' issued.
            Db.Exec("update recieved set penalty='' where slipno=@p0", d.Slip)
            Dim f = Open(Of Order_Tally)()
            f.lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = d.Slip).Selected = True
            f.Button2.PerformClick()
            Assert.Contains("No materials issued.", Report(" ordertally-" & d.Slip))
            ' The weaver's tally over the month of the receipt, then its summary.
            f.ComboBox1.Text = d.Id
            f.Datfrom.Value = New Date(2026, 2, 1)
            f.Datto.Value = New Date(2026, 2, 28)
            f.Button2.PerformClick()
            Assert.Contains("Payment Details", Report(" ordertally-" & d.Slip))
            ' CheckBox2 switches the weaver's tally to its summary form, which carries the
            ' weaver's ID.
            f.CheckBox2.Checked = True
            f.Button2.PerformClick()
            Assert.Contains("ID :" & d.Id, Report(" ordertally-" & d.Slip))
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfAReceiptWithoutARateOwesNothingForIt()
            Dim d As New ReceivingData
            d.Received()
            ' The slip's isudetails row carries no knots rate: its 80 of area come to an amount, and a balance, of 0.
            Dim payment = vbLf & vbTab & "80" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbLf
            Dim f = Open(Of Order_Tally)()
            f.lv.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = d.Slip).Selected = True
            f.Button2.PerformClick()
            Assert.Contains(payment, Report(" ordertally-" & d.Slip))
            ' The weaver's tally over the month of the receipt.
            f.ComboBox1.Text = d.Id
            f.Datfrom.Value = New Date(2026, 2, 1)
            f.Datto.Value = New Date(2026, 2, 28)
            f.Button2.PerformClick()
            Assert.Contains(payment, Report(" ordertally-" & d.Slip))
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfAWeaverRequiresYarnForTheSizeOfEachIssuedOrder()
            Dim d As New ReceivingData
            ' Slips numbered as Issue Order numbers them: slip 1 has the 5 carpets of 5x8 feet, slip 2
            ' one carpet of 2x3 feet of the same line.
            Db.Exec("update issueorder set slipno='1' where id=@p0", d.Id)
            Db.Exec("update isudetails set slipno='1' where id=@p0", d.Id)
            Db.Exec("insert into issueorder values(@p0,@p1,'01/01/2026',1,'1','2','F','6','6','01/03/2026','2x3','','','','')", d.Id, d.Osno)
            Db.Exec("insert into isudetails values(@p0,@p1,'2','Q" & d.K & "','D" & d.K & "','Red','1','','')", d.Id, d.Osno)
            ' The material setting links the fixture's Q- and D-prefixed values to material M and
            ' submaterial SM, at 0.5 per square foot.
            Db.Exec("insert into materialsetting2 values('Q" & d.K & "','D" & d.K & "','M" & d.K & "','SM" & d.K & "',0.5,'Sq.Ft.','Red','','')")
            Dim f = Open(Of Order_Tally)()
            f.ComboBox1.Text = d.Id
            f.Datfrom.Value = New Date(2026, 1, 1)
            f.Datto.Value = New Date(2026, 1, 31)
            f.Button2.PerformClick()
            ' Required by issue: 0.5 kg a square foot of 5 x 40 + 1 x 6 square feet.
            Assert.Contains(" M" & d.K & vbTab & " SM" & d.K & vbTab & "103.000" & vbTab, Report(" ordertally-"))
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfAWeaverListsItsPaymentsWhenNothingWasIssuedInTheRange()
            Dim d As New ReceivingData
            ' The payment falls inside the chosen range while no issue does, so the tally has only
            ' payments to show.
            Db.Exec("insert into payments values ('15/06/2026',@p1,'By Cash','300',@p0,@p2,'','Weaving ','15/06/2026')", d.Id, "CHQ" & d.K, d.Slip)
            Dim f = Open(Of Order_Tally)()
            f.ComboBox1.Text = d.Id
            f.Datfrom.Value = New Date(2026, 6, 1)
            f.Datto.Value = New Date(2026, 6, 30)
            f.Button2.PerformClick()
            ' The payment appears as its cheque value and mode joined by a dash.
            Assert.Contains("CHQ" & d.K & "-By Cash", Report(" ordertally-"))
            f.Close()
        End Sub

        <Fact>
        Public Sub TimelineAsksForDaysThatAreNoNumber()
            Dim f = Open(Of OrdrCmpltTimLine)()
            ' A word is typed where the form expects a number of days.
            f.ComboBox3.Text = "five"
            Dialogs.Answer()
            ' The ComboBox3_KeyDown handler is driven directly, so the days check runs without a
            ' real key press.
            ReceivingData.Enter(f, "ComboBox3_KeyDown", f.ComboBox3)
            Assert.Equal("Please Enter No. Of Days", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub TimelineReportSaysNotReceivedForAMapOrderedButNotReceived()
            Dim d As New ReceivingData
            ' The map is ordered against the order but never received.
            Db.Exec("insert into maporder values(@p0,'1',@p1,'x','x','x','01/01/2026','x','x','2')", d.Osno, "M" & d.K)
            ' The timeline row is seven groups of days, start and end, so Button4 can build the
            ' report without the form saving one first.
            Db.Exec("insert into ordertimeline values('B" & d.K & "',@p0,'5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07','5','2026-03-02','2026-03-07')", d.Osno)
            Dim f = Open(Of OrdrCmpltTimLine)()
            f.ComboBox2.Text = d.Osno
            f.Button4.PerformClick()
            ' The report is split into lines on LF. The single line for this order and map number
            ' is picked out.
            Dim map = Report("Ordbal_reportII").Split(vbLf(0)).Single(Function(l) l.StartsWith(d.Osno & vbTab & "M" & d.K))
            ' Tab-separated field 8 of that line must say the map was not received.
            Assert.Equal("Not Rec.", map.Split(vbTab(0))(8))
            f.Close()
        End Sub

        <Fact>
        Public Sub AllOrdersOfABuyerShowTheBalanceOfAnOrderWithNoIssuedQuantity()
            ' Key gives this test its own suffix for a bare order sheet with no ReceivingData
            ' fixture behind it.
            Dim k = Key()
            ' The fifth column is left NULL, so the order has no issued quantity.
            Db.Exec("insert into ordersheet values(@p0,'01/01/2026',@p1,'4',NULL,'F','P1','1','4','01/03/2026','','',0)", "OS" & k, "B" & k)
            Try
                Dim f = Open(Of allorderreport)()
                f.radid.Checked = True
                f.ComboBox1.SelectedItem = "B" & k
                ' Column 5 must show the full 4 as the balance when the issued quantity is NULL.
                Assert.Equal("4", f.ListView1.Items(0).SubItems(5).Text)
                f.Close()
            Finally
                ' The sheet is deleted in Finally, so it does not outlive the test even when an
                ' assertion fails.
                Db.Exec("delete from ordersheet where osno=@p0", "OS" & k)
            End Try
        End Sub
    End Class
End Namespace
