Namespace Stock
    ''' <summary>
    ''' Each test makes its own rows, with values built from Key() behind a letter prefix, so the
    ''' assertions only see the carpets that test created. Forms are opened through Open, and
    ''' message boxes are answered through Dialogs.
    ''' </summary>
    Public Class StockDetailTests
        Inherits ProgramTest

        ''' <summary>
        ''' The texts come back in list order, so the Assert.Equal calls against arrays also check
        ''' the order in which the form listed the bale numbers.
        ''' </summary>
        Private Shared Function Listed(f As StockDetail) As String()
            Return f.lst.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray()
        End Function

        <Fact>
        Public Sub ShowsTheStockOfAnOrder()
            Dim k = Key()
            ' Two carpets share one order, quality, design and colour; only bale B is then marked
            ' with instock=0, which makes it the sold one.
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D1", "Red")
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D1", "Red")
            Db.Exec("update finishedstock set instock=0 where baleno=@p0", "B" & k)
            Dim f = Open(Of StockDetail)()
            f.Button1.PerformClick()
            ' With this choice the list must hold only A, so the sold bale B is left out.
            f.RadioButton1.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button5.PerformClick()
            ' The list is filled away from the click, so the test waits until Show All is enabled
            ' again and at least one row is present before reading it.
            StockData.WaitFor(Function() f.btnShowAll.Enabled AndAlso f.lst.Items.Count > 0)
            Assert.Equal({"A" & k}, Listed(f))
            ' All stock of the order, sold carpets too.
            f.Button1.PerformClick()
            ' rbname takes the whole order whatever its stock flag, so both bales are expected.
            f.rbname.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button5.PerformClick()
            ' The count must exceed one because the list may still hold the single row from the
            ' previous query, or be only partly filled.
            StockData.WaitFor(Function() f.btnShowAll.Enabled AndAlso f.lst.Items.Count > 1)
            Assert.Equal({"A" & k, "B" & k}, Listed(f))
            ' Search within what is shown.
            f.v1.Text = "baleno"
            f.h1.Text = "B" & k
            ' The search filters the rows already shown by the baleno column, leaving only B.
            f.btnSearch.PerformClick()
            Assert.Equal({"B" & k}, Listed(f))
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsAllStockOnTheFormsOwnThread()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D1", "Red")
            Dim f = Open(Of StockDetail)()
            ' Mono's GDI+ fails now and then when the worker's thread changes what the form paints.
            Dim ui = Threading.Thread.CurrentThread
            ' The flag starts false and, because of OrElse, stays true once any Label4 change has
            ' run on a thread other than the test's.
            Dim elsewhere = False
            AddHandler f.Label4.TextChanged, Sub() elsewhere = elsewhere OrElse Threading.Thread.CurrentThread IsNot ui
            f.Button1.PerformClick()
            ' rball lists all stock with no order typed, so the new carpet only has to appear
            ' among the others.
            f.rball.Checked = True
            f.Button5.PerformClick()
            StockData.WaitFor(Function() f.btnShowAll.Enabled AndAlso f.lst.Items.Count > 0)
            Assert.Contains("A" & k, Listed(f))
            ' Passes only if every Label4 text change during the load came on the form's own
            ' thread.
            Assert.False(elsewhere)
            f.Close()
        End Sub

        <Fact>
        Public Sub WizardCountsToExcelAndShowsInStockDetail()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Red")
            Dim w = Open(Of Wizard1)()
            w.rbQuality.Checked = True
            w.btnDone.PerformClick()
            w.lbAll.SelectedItem = "Q" & k
            w.btnSelectOne.PerformClick()
            w.btnFinish.PerformClick()
            ' The report line holds the quality after a leading apostrophe, then a tab and the
            ' count; one carpet was made for this quality, so the count is 1.
            Assert.Contains("'Q" & k & vbTab & "1", Report("Carpet_Stock_Wizard1_"))
            ' Step 2 within the quality chosen in step 1, shown in StockDetail.
            TORVAVIK.components.listWIZARD1.Clear()
            TORVAVIK.components.listWIZARD1.Add("Q" & k)
            TORVAVIK.components.tabWIZARD1 = "Quality"
            TORVAVIK.components.wiz_osno = ""
            Dim w2 = Open(Of Wizard2)()
            w2.rbDesign.Checked = True
            w2.btnDone.PerformClick()
            w2.lbAll.SelectedItem = "D" & k
            w2.btnSelectOne.PerformClick()
            w2.Button2.PerformClick()
            ' Button2 shows the project's default StockDetail instance, so the test reads that
            ' instance and not a form it opened itself.
            Dim sd = TORVAVIK.My.MyProject.Forms.StockDetail
            StockData.WaitFor(Function() sd.btnShowAll.Enabled AndAlso sd.lst.Items.Count > 0)
            Assert.True(sd.Visible)
            Assert.Equal({"A" & k}, Listed(sd))
            sd.Close()
            w.Close()
            w2.Close()
        End Sub

        <Fact>
        Public Sub WizardKeepsTheChosenCategoryWhenItRepaints()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Red")
            Dim w = Open(Of Wizard1)()
            w.rbDesign.Checked = True
            ' Refresh forces a repaint between choosing Design and pressing Done; the list must
            ' still hold designs afterwards, including D&k.
            w.Panel1.Refresh()
            w.btnDone.PerformClick()
            Assert.Contains("D" & k, w.lbAll.Items.Cast(Of String)())
            w.Close()
        End Sub

        <Fact>
        Public Sub CmToFeetConvertsTheSizesAndBack()
            Dim k = Key()
            ' The random number makes the size strings unique, so the size setting lookup matches
            ' only the rows added here.
            Dim n = New Random().Next(100000, 999999)
            ' The values are positional; the fifth one is the size, 274X followed by the number.
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,'D1',@p3,'Red','Rect',0,'M','No','','10/12/2026','0','1')", "O" & k, "A" & k, "Q" & k, "274X" & n)
            ' The row ties the centimetre size to its feet form, 9X followed by the same number,
            ' which is what the list should show when converting.
            Db.Exec("insert into sizesetting values(@p0,'9.2X12.2',@p1,'8.9X11.9','Meter')", "274X" & n, "9X" & n)
            Dim f = Open(Of StockDetail)()
            f.Button1.PerformClick()
            f.rbname.Checked = True
            f.cmbosno.Text = "O" & k
            f.Button5.PerformClick()
            StockData.WaitFor(Function() f.btnShowAll.Enabled AndAlso f.lst.Items.Count > 0)
            f.CheckBox1.Checked = True
            ' SubItems(4) is the size column. Checking the box swaps 274X… for 9X…, and unchecking
            ' it puts the stored size back.
            Assert.Equal("9X" & n, f.lst.Items(0).SubItems(4).Text)
            f.CheckBox1.Checked = False
            Assert.Equal("274X" & n, f.lst.Items(0).SubItems(4).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub SearchByShapeWorksOutTheAreaFromTheSize()
            Dim k = Key()
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,'D1','7x9','Red',@p3,1,'F','No','','10/12/2026','0','1')", "O" & k, "A" & k, "Q" & k, "S" & k)
            Dim f = Open(Of StockDetail)()
            f.v1.SelectedItem = "shape"
            f.h1.SelectedItem = "S" & k
            f.btnSearch.PerformClick()
            Assert.Equal({"A" & k}, Listed(f))
            ' The size 7x9 gives the area in SubItems(5): 7 × 9 = 63, shown with two decimals as
            ' "63.00".
            Assert.Equal("63.00", f.lst.Items(0).SubItems(5).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub SearchByShapeReportsARowItCannotRead()
            Dim k = Key()
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,'D1','7x9','Red',@p3,1,'F','No','','10/12/2026','0','1')", "O" & k, "A" & k, "Q" & k, "S" & k)
            ' A carpet of the same shape with no colour.
            Db.Exec("insert into finishedstock values(@p0,@p1,@p2,'D1','7x9',NULL,@p3,1,'F','No','','10/12/2026','0','1')", "O" & k, "B" & k, "Q" & k, "S" & k)
            Dim f = Open(Of StockDetail)()
            f.v1.SelectedItem = "shape"
            f.h1.SelectedItem = "S" & k
            ' An answer is queued for the message box the search raises, so the test does not
            ' block.
            Dialogs.Answer()
            f.btnSearch.PerformClick()
            ' The NULL row is deleted before the assertion so that it stays behind for no other
            ' test, even when the assertion fails.
            Db.Exec("delete from finishedstock where baleno=@p0", "B" & k)
            Assert.NotEqual("", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub WizardStepFourLoadsAgainAfterABlankValue()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Red")
            ' A NULL colour makes step 4's colour load fail with the message checked below.
            Db.Exec("update finishedstock set color=NULL where baleno=@p0", "A" & k)
            TORVAVIK.components.listWIZARD1.Clear()
            TORVAVIK.components.listWIZARD1.Add("Q" & k)
            TORVAVIK.components.tabWIZARD1 = "Quality"
            TORVAVIK.components.listWIZARD2.Clear()
            TORVAVIK.components.listWIZARD2.Add("D" & k)
            TORVAVIK.components.tabWIZARD2 = "Design"
            TORVAVIK.components.listWIZARD3.Clear()
            ' Steps 1 to 3 are given as shared fields, as Wizard2 is in the earlier test; step 3's
            ' tab is "siz" with one size.
            TORVAVIK.components.listWIZARD3.Add("5x8")
            TORVAVIK.components.tabWIZARD3 = "siz"
            TORVAVIK.components.wiz_osno = ""
            Dim w = Open(Of Wizard4)()
            w.rbColor.Checked = True
            Dialogs.Answer("OK")
            w.btnDone.PerformClick()
            Assert.Equal("Error in loading data", Dialogs.Last())
            Db.Exec("update finishedstock set color='Red' where baleno=@p0", "A" & k)
            ' After the colour is restored, a second Done must load again and list Red exactly
            ' once, with nothing left over from the failed attempt.
            w.btnDone.PerformClick()
            Assert.Equal({"Red"}, w.lbAll.Items.Cast(Of String)())
            w.Close()
        End Sub

        <Fact>
        Public Sub WizardStepFourChartCanBeTriedAgainAfterAFailedRow()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Red")
            ' A NULL remarks field makes the chart for this carpet fail when Button1 builds it.
            Db.Exec("update finishedstock set remarks=NULL where baleno=@p0", "A" & k)
            TORVAVIK.components.listWIZARD1.Clear()
            TORVAVIK.components.listWIZARD1.Add("Q" & k)
            TORVAVIK.components.tabWIZARD1 = "Quality"
            TORVAVIK.components.listWIZARD2.Clear()
            TORVAVIK.components.listWIZARD2.Add("D" & k)
            TORVAVIK.components.tabWIZARD2 = "Design"
            TORVAVIK.components.listWIZARD3.Clear()
            TORVAVIK.components.listWIZARD3.Add("5x8")
            TORVAVIK.components.tabWIZARD3 = "siz"
            TORVAVIK.components.wiz_osno = ""
            Dim w = Open(Of Wizard4)()
            w.rbColor.Checked = True
            w.btnDone.PerformClick()
            w.lbAll.SelectedItem = "Red"
            w.btnSelectOne.PerformClick()
            Dialogs.Answer()
            w.Button1.PerformClick()
            ' Remarks is set back to an empty string so that the retry on the same wizard can read
            ' the row.
            Db.Exec("update finishedstock set remarks='' where baleno=@p0", "A" & k)
            Assert.NotEqual("", Dialogs.Last())
            ' The same chart again, now that the row reads.
            w.Button1.PerformClick()
            Dim sd = TORVAVIK.My.MyProject.Forms.StockDetail
            StockData.WaitFor(Function() sd.btnShowAll.Enabled AndAlso sd.lst.Items.Count > 0)
            Assert.Equal({"A" & k}, Listed(sd))
            sd.Close()
            w.Close()
        End Sub

        <Fact>
        Public Sub ShowAllReportsASizeItCannotRead()
            Dim k = Key()
            Dim f = Open(Of StockDetail)()
            ' The chart tables as a chart print leaves them: one piece, whose size has no number.
            Db.Exec("delete from sortcarpetstring")
            Db.Exec("delete from sortcarpetint")
            ' The order value @p3 fills two columns.
            Db.Exec("insert into sortcarpetstring values(@p0,@p1,@p2,'D1','Red',@p3,@p3,'','')", "A" & k, "R" & k & "x8", "Q" & k, "O" & k)
            Dialogs.Answer()
            f.btnShowAll.PerformClick()
            ' No rows are expected here, so the wait is only for the button to be enabled again.
            StockData.WaitFor(Function() f.btnShowAll.Enabled)
            Db.Exec("delete from sortcarpetstring where baleno=@p0", "A" & k)
            Assert.NotEqual("", Dialogs.Last())
            f.Close()
        End Sub

        <Fact>
        Public Sub CollectionSearchWorksAfterAStockLoadStoppedAtAFinishingSize()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Red")
            ' A finishing piece in the same order whose size has a non-numeric width; CheckBox4
            ' brings finishing stock into the load.
            Db.Exec("insert into finishingstock values(@p0,@p1,@p2,@p3,@p4,'Red','Rect',1,'F','No','','10/12/2026','0')", "O" & k, "B" & k, "Q" & k, "D" & k, "R" & k & "x8")
            Db.Exec("insert into collection values(@p0,@p1,@p2,'5x8','Red','Rect')", "C" & k, "Q" & k, "D" & k)
            Dim f = Open(Of StockDetail)()
            f.Button1.PerformClick()
            f.RadioButton2.Checked = True
            f.cmbosno.Text = "O" & k
            f.CheckBox4.Checked = True
            ' The load stops at the finishing piece whose size has no number.
            Try
                f.Button5.PerformClick()
            Catch ex As Exception
            End Try
            Db.Exec("delete from finishingstock where baleno=@p0", "B" & k)
            f.v1.Text = "Collection No."
            f.h1.Text = "C" & k
            ' The collection row matches A's quality and design and the Red colour, so A is the
            ' one row expected.
            f.btnSearch.PerformClick()
            Assert.Equal({"A" & k}, Listed(f))
            f.Close()
        End Sub
    End Class
End Namespace
