Imports System.IO

Namespace Finishing
    Public Class ProcessTests
        Inherits ProgramTest
        Implements IDisposable

        ''' <summary>
        ''' xUnit builds a fresh instance for every test and disposes it afterwards, so this cleanup
        ''' runs once after each test in the class.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            FinData.DropMade()
        End Sub

        ''' <summary>A finishing type with a rate, a finisher and a raw stock carpet; the finishing screen's Issue tab on Raw Stock.</summary>
        Private Shared Function Ready(k As String) As finishingProcess
            FinData.NewType("T" & k)
            Db.Exec("insert into finishingrate values(@p0,@p1,'D','F','25')", "T" & k, "Q" & k)
            Db.Exec("insert into finisher(fid,nam,branch,mobile) values(@p0,'Fin','Main','98')", "F" & k)
            Db.Exec("insert into rawstock values(@p0,@p1,@p2,'D','5x8','RED','RECT','1','F','NO','R','01/01/2025',0)", "OS" & k, "B" & k, "Q" & k)
            Dim f = Open(Of finishingProcess)()
            ' TabPage1 holds the issue controls used below. Issued and the tests built on Ready
            ' work from this tab unless they switch.
            f.TabControl1.SelectedTab = f.TabPage1
            ' Issue to a finisher (not "Send To Finished Stk"); the stock list shows this order's carpets.
            f.CheckBox2.Checked = False
            f.RadioButton7.Checked = True
            f.cmbOrderSheetNo.Text = "OS" & k
            ' Selecting "Raw Stock" in listFin makes raw stock the source. The carpets entered
            ' later are looked up there, and the stock list lishMain is filled from it.
            f.listFin.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Raw Stock").Selected = True
            Return f
        End Function

        ''' <summary>
        ''' Builds on Ready and issues bale "B"&amp;k to finisher "F"&amp;k under type "T"&amp;k. It
        ''' then returns the still-open form. Most issue, receive and report tests start from this
        ''' state.
        ''' </summary>
        Private Shared Function Issued(k As String) As finishingProcess
            Dim f = Ready(k)
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            ' The type was just created and has no issued rows yet, so its first issue challan
            ' must be "1".
            Assert.Equal("1", f.txtChallanNo.Text)
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "B" & k
            ' Pressing Enter in the bale box loads the carpet into ListView1. Sub-item 8 must then
            ' show the 25 taken from the finishingrate row seeded in Ready.
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("25", f.ListView1.Items(0).SubItems(8).Text)
            ' Dialogs.Answer queues replies for the message boxes the next click shows.
            ' Dialogs.Last returns the text of the latest one.
            Dialogs.Answer()
            f.btnIssue.PerformClick()
            Assert.Equal("Data Save SuccessFully", Dialogs.Last())
            Return f
        End Function

        <Fact>
        Public Sub IssuesACarpetToAFinisher()
            Dim k = Key()
            Dim f = Issued(k)
            ' The type's data lives in its own table. Its name is "finishing" followed by the
            ' tablename column of finishingtype.
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            Dim row = Db.Rows("select osno, id, instock, len, challan, len1, rate1, rdat from " & tbl & " where baleno=@p0", "B" & k).Rows(0)
            ' The expected values, in order: order, finisher, in stock 1, unit F, challan 1, size
            ' 5x8, rate 25, and "---" for the still-empty receive date.
            Assert.Equal({"OS" & k, "F" & k, "1", "F", "1", "5x8", "25", "---"}, row.ItemArray.Select(Function(v) v.ToString()).ToArray())
            ' After the issue, the raw stock row is no longer in stock and the entry grid is
            ' emptied.
            Assert.Equal("0", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            Assert.Equal(0, f.ListView1.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheIssueChallan()
            Dim k = Key()
            Dim f = Issued(k)
            ' Button41 leads to the challan print. Type, finisher and challan number pick the
            ' challan, and Button40 writes it.
            f.Button41.PerformClick()
            f.cbFinishgType.Text = "T" & k
            f.cbFinisherId.Text = "F" & k
            f.cbChallanNo.Text = "1"
            f.Button40.PerformClick()
            ' Report reads the report written under the given name prefix. The challan lists the
            ' bale, a tab and a space, then the quality.
            Assert.Contains("B" & k & vbTab & " Q" & k, Report("Print_Finiproses_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsAndReceivesAnIssuedCarpet()
            Dim k = Key()
            Dim f = Issued(k)
            ' TabPage2 is the receive side. Selecting the type fills listMainRec with its carpets
            ' still at a finisher, and the one issued here must be the only one.
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            Assert.Equal("B" & k, f.listMainRec.Items.Cast(Of ListViewItem)().Single().Text)
            f.ComboBox2.Text = "B" & k
            f.cmbFinRec.Text = "F" & k
            ' The bale and the finisher it was issued to are entered before Enter loads the carpet
            ' into ListView2 for receiving.
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(1, f.ListView2.Items.Count)
            ' "Yes" confirms the receive started by Button17.
            Dialogs.Answer("Yes")
            f.Button17.PerformClick()
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            Assert.Equal("0", Db.Scalar("select instock from " & tbl & " where baleno=@p0", "B" & k).ToString())
            ' The carpet leaves the process table (instock 0) and lands in tempstock with instock
            ' 1. trim lets the match ignore spaces around the stored bale number.
            Assert.Equal(1L, Db.Scalar("select count(*) from tempstock where trim(baleno)=@p0 and instock=1", "B" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub ReceivesACarpetEnteredAtAFinisher()
            Dim k = Key()
            ' FinData.Entered puts the carpet at the finisher directly, without the issue tab. The
            ' receive must work for rows that did not come from btnIssue.
            Dim tbl = FinData.NewType("T" & k)
            FinData.Entered("T" & k, "F" & k, "B" & k)
            Dim f = Open(Of finishingProcess)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.ComboBox2.Text = "B" & k
            f.cmbFinRec.Text = "F" & k
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Dialogs.Answer("Yes")
            f.Button17.PerformClick()
            Assert.Equal("Data Send SuccessFully", Dialogs.Last())
            Assert.Equal("0", Db.Scalar("select instock from " & tbl & " where baleno=@p0", "B" & k).ToString())
            Assert.Equal(1L, Db.Scalar("select count(*) from tempstock where trim(baleno)=@p0 and instock=1", "B" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditingAnIssuedCarpetKeepsItsRemarks()
            Dim k = Key()
            Dim f = Issued(k)
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            ' The remarks are read before the edit so the check after the update can compare them
            ' with the stored value.
            Dim remarks = Db.Scalar("select remarks from " & tbl & " where baleno=@p0", "B" & k).ToString()
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            ' Checking the row and clicking Button11 moves it into listEdit. btnUpdate then saves
            ' the selected row back.
            f.listMainRec.Items(0).Checked = True
            Dialogs.Answer()
            f.Button11.PerformClick()
            f.listEdit.Items(0).Selected = True
            f.btnUpdate.PerformClick()
            ' Dialogs.Seen holds every message shown, so the edit confirmation is found even if
            ' other boxes follow it.
            Assert.Contains(" Record Edit successFully", Dialogs.Seen)
            Assert.Equal(remarks, Db.Scalar("select remarks from " & tbl & " where baleno=@p0", "B" & k).ToString())
            f.Close()
        End Sub

        <Fact>
        Public Sub SendsAnIssuedCarpetToFinishedStock()
            Dim k = Key()
            Dim f = Issued(k)
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            ' No finisher is entered here. Loading the bale by number alone is enough for sending
            ' it on to finished stock.
            f.ComboBox2.Text = "B" & k
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            f.Button4.PerformClick()
            ' rbFinRec chooses finished stock as the target before Button10 sends.
            f.rbFinRec.Checked = True
            Dialogs.Answer()
            f.Button10.PerformClick()
            Assert.Equal("Data Send SuccessFully", Dialogs.Last())
            ' The carpet now shows as in stock in finishedstock under its quality and has left the
            ' receive list.
            Assert.Equal("Q" & k, Db.Scalar("select quality from finishedstock where baleno=@p0 and instock=1", "B" & k))
            Assert.Empty(f.listMainRec.Items)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReportsAndPrintsTheIssueList()
            Dim k = Key()
            Dim f = Issued(k)
            f.TabControl1.SelectedTab = f.TabPage3
            f.ComboBox4.Text = "T" & k
            ' The list is filtered by date. Starting the range yesterday keeps today's issue
            ' inside it.
            f.Datfrom.Value = Date.Today.AddDays(-1)
            f.Button30.PerformClick()
            ' Sub-item 1 of the issue list holds the bale number.
            Assert.Equal("B" & k, f.ListView3.Items(0).SubItems(1).Text)
            f.Button20.PerformClick()
            f.Button32.PerformClick()
            ' Button20 and Button32 print the list. The report writes the bale number with a
            ' leading apostrophe.
            Assert.Contains("'B" & k, Report("fin_details_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub SendsAStockCarpetToFinishedStockAndPrintsTheList()
            Dim k = Key()
            Dim f = Ready(k)
            ' Printing the stock list needs no carpet selected. Each line starts with bale, tab,
            ' order.
            f.btnPrint.PerformClick()
            Assert.Contains("B" & k & vbTab & "OS" & k, Report("Stock_rawstock_"))

            f.lishMain.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "B" & k).Selected = True
            ' btnSendToStock opens the send choices. Raw stock is disabled there because the
            ' carpet already comes from raw stock.
            f.btnSendToStock.PerformClick()
            Assert.False(f.rbRawStock.Enabled)
            f.rbFinishedStock.Checked = True
            Dialogs.Answer()
            f.btnSend.PerformClick()
            Assert.Equal("Data Send SuccessFully", Dialogs.Last())
            ' A direct send skips the finisher. The raw stock row goes out of stock, and a
            ' finished stock row appears in stock.
            Assert.Equal("0", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            Assert.Equal("Q" & k, Db.Scalar("select quality from finishedstock where baleno=@p0 and instock=1", "B" & k))
            Assert.DoesNotContain("B" & k, f.lishMain.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            f.Close()
        End Sub

        <Fact>
        Public Sub ACarpetInMetersGetsItsAreaInTheUnitOfTheRate()
            Dim k = Key()
            Dim f = Ready(k)
            ' A second carpet of the same order is added, measured in M with size 5.6x8.2, while
            ' the rate stays in F.
            Db.Exec("insert into rawstock values(@p0,@p1,@p2,'D','5.6x8.2','RED','RECT','1','M','NO','R','01/01/2025',0)", "OS" & k, "M" & k, "Q" & k)
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "M" & k
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            ' The rate is per square foot: 5'6" x 8'2".
            Assert.Equal("F", f.ListView1.Items(0).SubItems(10).Text)
            ' Worked number: 5'6" is 5.5 ft and 8'2" is 8.1667 ft. 5.5 × 8.1667 = 44.917, shown
            ' rounded as 44.92 in sub-item 7.
            Assert.Equal("44.92", f.ListView1.Items(0).SubItems(7).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub IssueNeedsCarpetsAndAFinisher()
            Dim k = Key()
            Dim f = Ready(k)
            ' The first click has nothing in the grid and must be refused with the carpet message.
            Dialogs.Answer()
            f.btnIssue.PerformClick()
            Assert.Equal("Please Select Carpet From Enter Carpet No. To Issue  ", Dialogs.Last())
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "B" & k
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            ' A carpet is loaded now, but clearing the finisher must still block the issue with
            ' the second message.
            f.cmbFinId.Text = ""
            f.btnIssue.PerformClick()
            Assert.Equal("Please Select Finishing Type, Finisher Id and Challan No", Dialogs.Last())
            ' Neither refused click touched the stock. The bale is still in raw stock.
            Assert.Equal("1", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsStockByQualityDesignAndSize()
            Dim k = Key()
            Dim f = Ready(k)
            f.ComboBox9.Text = "Q" & k
            f.ComboBox12.Text = "D"
            f.ComboBox10.Text = "5x8"
            ' Quality, design and size are entered before Enter in the size box filters lishMain.
            ' Only the bale seeded under this test's quality can match.
            Handler(f, "ComboBox10_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("B" & k, f.lishMain.Items.Cast(Of ListViewItem)().Single().Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ABaleAtNoProcessLeavesTheReceiveListAlone()
            Dim f = Open(Of finishingProcess)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.ComboBox2.Text = "X" & Key()
            ' A reply is queued in case a box appears. The assertion on Dialogs.Seen then proves
            ' none was shown for a bale that is at no process.
            Dialogs.Answer()
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Empty(f.ListView2.Items)
            Assert.Empty(Dialogs.Seen)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReceiveListsEveryRowOfABaleInFinishedStock()
            Dim k = Key()
            Dim tbl = FinData.NewType("T" & k)
            For Each ch In {"1", "2"}
                ' The same bale goes into the type's table twice, once with @p3 as 1 and once as
                ' 2.
                Db.Exec("insert into " & tbl & " values(@p0,@p1,@p2,1,'F','---','01/01/2025',@p3,'Whole Area','---','5x8','5x8',25,0,'---',0,'01/02/2025')", "OS" & k, "F" & k, "B" & k, ch)
            Next
            ' Only finishedstock holds the bale, with one more column than the rawstock inserts.
            ' Both process rows must still be listed, each with the quality from finishedstock.
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,'D','5x8','RED','RECT','0','F','NO','R','01/01/2025','','1')", "OS" & k, "B" & k, "Q" & k)
            Dim f = Open(Of finishingProcess)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.ComboBox2.Text = "B" & k
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal({"Q" & k, "Q" & k}, f.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(3).Text).ToArray())
            f.Close()
        End Sub

        <Fact>
        Public Sub TheReceiveChallanFollowsTheHighestReceivedOne()
            Dim k = Key()
            Dim tbl = FinData.NewType("T" & k)
            ' Each row is a receive challan and its date. "---" marks a row not yet received.
            For Each r In {New String() {"5", "02/01/2025"}, New String() {"20", "---"}, New String() {"3", "02/01/2025"}}
                Db.Exec("insert into " & tbl & " values(@p0,@p1,@p2,0,'F','---','01/01/2025','9','Whole Area','---','5x8','5x8',25,@p3,@p4,0,'01/02/2025')", "OS" & k, "F" & k, "B" & k & r(0), r(0), r(1))
            Next
            Dim f = Open(Of finishingProcess)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            ' Worked example: the received challans are 5 and 3. Challan 20 is skipped because its
            ' date is "---". The next receive challan is 5 + 1 = 6.
            Assert.Equal("6", f.txtchal.Text)
            f.Close()
        End Sub

        ''' <summary>Issues a raw stock carpet to a new finishing type on the old finishing screen; returns the type's table.</summary>
        Private Shared Function IssuedOnTheOldScreen(k As String) As String
            Dim tbl = FinData.NewType("T" & k)
            Db.Exec("insert into rawstock values(@p0,@p1,@p2,'D','5x8','RED','RECT','1','F','NO','R','01/01/2025',0)", "OS" & k, "B" & k, "Q" & k)
            ' The old screen loads its data in the background, so its controls are polled instead
            ' of used at once.
            Dim f = Open(Of TORVAVIK.finishing)()
            ' wait pumps the message loop until the condition holds or 30 seconds pass. It does
            ' not fail on timeout; the later asserts do.
            Dim wait = Sub(done As Func(Of Boolean))
                           Dim t = Date.Now.AddSeconds(30)
                           While Not done() AndAlso Date.Now < t
                               Application.DoEvents()
                           End While
                       End Sub
            ' btnIssue turning on marks the end of the initial load. btnShowData is disabled while
            ' a load runs.
            wait(Function() f.btnIssue.Enabled)
            f.cmbFinishingType.Text = "Raw Stock"
            f.btnShowData.PerformClick()
            wait(Function() f.btnShowData.Enabled)
            ' This grid is matched on sub-item 1, the bale number. The carpet is checked, not
            ' selected.
            f.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "B" & k).Checked = True
            f.lbWork.SelectedItem = "T" & k
            f.cmbFinisherId.Text = "F" & k
            ' Challan 4 and rate 30 are typed by hand.
            ' TheOldFinishingScreenIssuesAStockCarpetInStockAtTheProcess reads them back from the
            ' table.
            f.txtChallanNo.Text = "4"
            f.rates.Text = "30"
            Dialogs.Answer()
            f.btnIssue.PerformClick()
            ' The issue also runs on bgLoadData. Exactly one message must be shown once it
            ' finishes.
            wait(Function() Not f.bgLoadData.IsBusy)
            Assert.Equal("Stock(s) issued to T" & k & " Successfully.", Dialogs.Seen.Single())
            f.Close()
            Return tbl
        End Function

        <Fact>
        Public Sub TheOldFinishingScreenIssuesAStockCarpetInStockAtTheProcess()
            Dim k = Key()
            Dim tbl = IssuedOnTheOldScreen(k)
            ' Unlike the new screen's issue, which leaves instock 1 with rate 25 from
            ' finishingrate, this row carries the hand-typed challan and rate.
            Assert.Equal({"1", "4", "30"}, Db.Rows("select instock, challan, rate1 from " & tbl & " where baleno=@p0", "B" & k).Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        End Sub

        <Fact>
        Public Sub ACarpetIssuedOnTheOldScreenIsListedForReceiving()
            Dim k = Key()
            IssuedOnTheOldScreen(k)
            Dim f = Open(Of finishingProcess)()
            f.TabControl1.SelectedTab = f.TabPage2
            f.ComboBox2.Text = "B" & k
            Dialogs.Answer()
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Empty(Dialogs.Seen)
            ' Expects a single row of bale, quality and a sub-item 6 of "0".
            Assert.Equal({"B" & k, "Q" & k, "0"}, f.ListView2.Items.Cast(Of ListViewItem)().Select(Function(i) {i.Text, i.SubItems(3).Text, i.SubItems(6).Text}).Single())
            f.Close()
        End Sub

        <Fact>
        Public Sub TheEnterButtonAsksForTheQuantity()
            Dim f = Ready(Key())
            Dialogs.Answer()
            ' With nothing entered, Button12 only asks for the quantity.
            f.Button12.PerformClick()
            Assert.Equal("Check qnty", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub TheIssueListOfAnOrderShowsFinishedStockAndPrintsItsSummary()
            Dim k = Key()
            Dim f = Issued(k)
            ' select * plus '1' copies the raw stock row into finishedstock, which has one more
            ' column. The raw row is then deleted, so the carpet exists only as finished stock.
            Db.Exec("insert into finishedstock select *, '1' from rawstock where baleno=@p0", "B" & k)
            Db.Exec("delete from rawstock where baleno=@p0", "B" & k)
            f.TabControl1.SelectedTab = f.TabPage3
            f.ComboBox4.Text = "T" & k
            f.cmbodrno.Text = "OS" & k
            f.Datfrom.Value = Date.Today.AddDays(-1)
            f.Button30.PerformClick()
            ' Filtering by type and order still finds the issue. The quality in sub-item 2 now
            ' comes from finishedstock.
            Assert.Equal("Q" & k, f.ListView3.Items(0).SubItems(2).Text)
            f.Button20.PerformClick()
            f.prnt_smry.Checked = True
            f.Button32.PerformClick()
            ' Printing the summary closes Panel17.
            Assert.False(f.Panel17.Visible)
            f.Close()
        End Sub
    End Class
End Namespace
