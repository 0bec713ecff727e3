Namespace Stock
    ''' <summary>
    ''' Each test writes stock under its own Key(), runs one report of StockReport, and checks the
    ''' text of the saved report, or a message.
    ''' </summary>
    Public Class StockReportTests
        Inherits ProgramTest

        <Fact>
        Public Sub PrintsStockByQualityColourAndSizeToExcel()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Col" & k)
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D" & k, "Col" & k)
            Dim f = Open(Of StockReport)()
            ' Button5 then Button11 print the quality report. Its line for Q is its quote-prefixed
            ' name, a tab, and the count of 2.
            f.Button5.PerformClick()
            f.Button11.PerformClick()
            Assert.Contains("'Q" & k & vbTab & "2", Report("Print Stock By Quality_"))
            ' Colour: the chosen colours only.
            f.Button7.PerformClick()
            f.RadioButton9.Checked = True
            f.ListBox6.SelectedItem = "Col" & k
            ' Button24 moves the selected colour into ListBox5, and Button25 prints only the
            ' colours listed there.
            f.Button24.PerformClick()
            Assert.Equal({"Col" & k}, f.ListBox5.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
            f.Button25.PerformClick()
            Dim colours = Report("Print Stock By Color_")
            Assert.Contains("'Col" & k & vbTab & "2", colours)
            ' Exactly one line carries a colour starting with Col, so other tests' Col colours are
            ' left out.
            Assert.Single(colours.Split(vbLf).Where(Function(l) l.Contains("'Col")))
            ' Size chart: one column a size, summed by formula.
            f.Button8.PerformClick()
            f.RadioButton12.Checked = True
            ' The size list folds case: 5x8 shows as other tests' stock may spell it (5X8).
            f.ListBox8.SelectedItem = f.ListBox8.Items.Cast(Of Object).First(Function(x) CStr(x).ToUpper() = "5X8")
            f.Button29.PerformClick()
            f.RadioButton16.Checked = True
            f.Button30.PerformClick()
            ' The chart totals each size column with a sum formula starting at row 6 of column D.
            Assert.Contains("=sum(D6:D", Report(" Chart_stk_Report_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheStockReceivedBetweenTwoDates()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D1", "Red")
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D1", "Red")
            ' B's received date is moved outside the picked range, so only A is printed.
            Db.Exec("update finishedstock set recdat='20/12/2026' where baleno=@p0", "B" & k)
            Dim f = Open(Of StockReport)()
            f.Button4.PerformClick()
            f.RadioButton2.Checked = True
            f.DateTimePicker1.Value = New Date(2026, 12, 9)
            f.DateTimePicker2.Value = New Date(2026, 12, 11)
            f.Button10.PerformClick()
            Dim text = Report("Print Stock By Date_")
            Assert.Contains("A" & k & vbTab & "'Q" & k, text)
            Assert.DoesNotContain("B" & k, text)
            f.Close()
        End Sub

        <Fact>
        Public Sub AddingNeedsAChosenValue()
            Dim f = Open(Of StockReport)()
            f.Button7.PerformClick()
            f.RadioButton9.Checked = True
            ' With nothing selected, the add is refused with a message and ListBox5 stays empty.
            f.ListBox6.SelectedIndex = -1
            f.Button24.PerformClick()
            Assert.Equal("Please Select One Value in Color", Dialogs.Last())
            Assert.Equal(0, f.ListBox5.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub AllStockReportGroupsAndPrints()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D1", "Red")
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D2", "Red")
            StockData.Carpet("O" & k, "C" & k, "Q" & k, "D2", "Red")
            StockData.Carpet("O" & k, "E" & k, "Q" & k, "D3", "Red")
            Dim f = Open(Of AllStockReport)()
            ' Button1 is pressed in Finally, so it runs whether or not an assertion fails.
            Try
                ' One line a design, with its count of pieces.
                Dim rows = f.ListView2.Items.Cast(Of ListViewItem).Where(Function(x) x.Text = "Q" & k)
                ' Sub-item 1 holds the design and sub-item 5 the piece count: D1 has 1 piece, D2
                ' has 2 (B and C), D3 has 1.
                Assert.Equal({"D1 1", "D2 2", "D3 1"}, rows.Select(Function(x) x.SubItems(1).Text & " " & x.SubItems(5).Text).ToArray())
                f.Button2.PerformClick()
                Assert.Contains("'Q" & k, Report("Finished Stock Report_"))
            Finally
                f.Button1.PerformClick()
            End Try
            f.Close()
        End Sub

        <Fact>
        Public Sub SizeReportAddsNoAreaForAPieceWithoutAUnit()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Col" & k)
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D" & k, "Col" & k)
            ' An empty length leaves B without a unit. It still counts as a piece but adds no
            ' area, so the total stays at A's 40.
            Db.Exec("update finishedstock set len='' where baleno=@p0", "B" & k)
            Dim f = Open(Of StockReport)()
            f.Button8.PerformClick()
            f.CheckBox28.Checked = True
            f.ComboBox3.SelectedItem = "O" & k
            f.Button30.PerformClick()
            ' 5x8 feet is 40 square feet; the piece without a unit adds none.
            Assert.Contains("5x8" & vbTab & "2" & vbTab & "40" & vbLf, Report("Print Stock By Size_"))
            ' Carpet-number wise, all sizes: one row a piece.
            f.RadioButton17.Checked = True
            f.Button30.PerformClick()
            Assert.Contains("B" & k & vbTab & " Q" & k & vbTab & "D" & k & vbTab & "Col" & k & vbTab & "5x8" & vbTab & "0" & vbTab, Report(" Chart_stk_Report_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub QuantityReportTakesRawStockAreaInItsOwnUnit()
            Dim k = Key()
            For Each b In {"A", "B"}
                ' Two raw-stock pieces sized in feet; their area is worked out in the piece's own
                ' unit.
                Db.Exec("insert into rawstock values(@p0,@p1,@p2,@p3,'4.7x6.1',@p4,'Rect',1,'F','No','','10/12/2026','0')", "O" & k, b & k, "Q" & k, "D" & k, "Col" & k)
            Next
            Dim f = Open(Of StockReport)()
            f.Button3.PerformClick()
            f.CheckBox9.Checked = False
            f.CheckBox10.Checked = True
            f.RadioButton18.Checked = True
            f.Button35.PerformClick()
            ' 4.7 x 6.1 feet is 55 x 73 inches, 27.88 square feet a piece.
            Assert.Contains("'Q" & k & vbTab & "'D" & k & vbTab & "'Col" & k & vbTab & "4.7x6.1" & vbTab & "2" & vbTab & "55.76", Report("Print All Stocks_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ChartAreaOfRawStockCountsEveryPiece()
            Dim k = Key()
            For Each b In {"A", "B"}
                Db.Exec("insert into finishingstock values(@p0,@p1,@p2,@p3,'5x8',@p4,'Rect',1,'F','No','','10/12/2026','0')", "O" & k, b & k, "Q" & k, "D" & k, "Col" & k)
            Next
            Dim f = Open(Of StockReport)()
            f.RadioButton23.Checked = True
            f.Button2.PerformClick()
            ' Keeps the lines from the Raw Stock heading onward and splits each into its
            ' tab-separated cells.
            Dim rows = Report(" Chart_stk_Report_").Split(vbLf).SkipWhile(Function(l) Not l.StartsWith(vbTab & "Raw Stock")).Select(Function(l) l.Split(vbTab)).ToList()
            ' Our two pieces are in the 5x8 column; its Area is a piece's 4.44 square yards times its Pcs.
            Dim col = Array.IndexOf(rows.First(Function(r) r(0) = " Q" & k), "2")
            Dim pcs = rows.First(Function(r) r.Length > 2 AndAlso r(2) = "Pcs.")(col)
            ' 5 x 8 = 40 square feet, and 40 / 9 = 4.44 square yards per piece. The Area cell must
            ' equal Pcs times 4.44.
            Assert.Equal(CDec(pcs) * 4.44D, CDec(rows.First(Function(r) r.Length > 2 AndAlso r(2) = "Area")(col)))
            f.Close()
        End Sub

        <Fact>
        Public Sub QualityAndColourReportsCountACarpetSoldByThePieceAsOne()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Col" & k)
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D" & k, "Col" & k)
            ' A length of P marks B as sold by the piece. B counts 1, so the total is 4.44 + 1 =
            ' 5.44.
            Db.Exec("update finishedstock set len='P' where baleno=@p0", "B" & k)
            Dim f = Open(Of StockReport)()
            f.Button5.PerformClick()
            f.Button11.PerformClick()
            ' A 5x8 ft carpet counts 4.44 square yards here, one sold by the piece counts 1.
            Assert.Contains("'Q" & k & vbTab & "2" & vbTab & "5.44" & vbLf, Report("Print Stock By Quality_"))
            f.Button7.PerformClick()
            f.RadioButton9.Checked = True
            f.ListBox6.SelectedItem = "Col" & k
            f.Button24.PerformClick()
            f.Button25.PerformClick()
            Assert.Contains("'Col" & k & vbTab & "2" & vbTab & "5.44" & vbLf, Report("Print Stock By Color_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub DesignReportOfAllDesignsShowsAFailureAndSavesNoPartialSheet()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Col" & k)
            ' A piece without a size: its area cannot be worked out.
            Db.Exec("update finishedstock set siz=NULL where baleno=@p0", "A" & k)
            Dim f = Open(Of StockReport)()
            f.Button6.PerformClick()
            f.RadioButton8.Checked = True
            Dialogs.Answer()
            ' Dialogs.Answer() before the click answers the failure message that the report shows.
            f.Button20.PerformClick()
            ' The size is restored before the assertions, so a failing assertion does not leave
            ' the broken row.
            Db.Exec("update finishedstock set siz='5x8' where baleno=@p0", "A" & k)
            Assert.NotEqual("", Dialogs.Last())
            ' An empty result means no design report was saved after the failure.
            Assert.Equal("", Report("Print Stock By Design_"))
            f.Close()
        End Sub
    End Class
End Namespace
