Namespace Stock
    Public Class StockReportTests
        Inherits ProgramTest

        <Fact>
        Public Sub PrintsStockByQualityColourAndSizeToExcel()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D" & k, "Col" & k)
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D" & k, "Col" & k)
            Dim f = Open(Of StockReport)()
            f.Button5.PerformClick()
            f.Button11.PerformClick()
            Assert.Contains("'Q" & k & vbTab & "2", Report("Print Stock By Quality_"))
            ' Colour: the chosen colours only.
            f.Button7.PerformClick()
            f.RadioButton9.Checked = True
            f.ListBox6.SelectedItem = "Col" & k
            f.Button24.PerformClick()
            Assert.Equal({"Col" & k}, f.ListBox5.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
            f.Button25.PerformClick()
            Dim colours = Report("Print Stock By Color_")
            Assert.Contains("'Col" & k & vbTab & "2", colours)
            Assert.Single(colours.Split(vbLf).Where(Function(l) l.Contains("'Col")))
            ' Size chart: one column a size, summed by formula.
            f.Button8.PerformClick()
            f.RadioButton12.Checked = True
            ' The size list folds case: 5x8 shows as other tests' stock may spell it (5X8).
            f.ListBox8.SelectedItem = f.ListBox8.Items.Cast(Of Object).First(Function(x) CStr(x).ToUpper() = "5X8")
            f.Button29.PerformClick()
            f.RadioButton16.Checked = True
            f.Button30.PerformClick()
            Assert.Contains("=sum(D6:D", Report(" Chart_stk_Report_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheStockReceivedBetweenTwoDates()
            Dim k = Key()
            StockData.Carpet("O" & k, "A" & k, "Q" & k, "D1", "Red")
            StockData.Carpet("O" & k, "B" & k, "Q" & k, "D1", "Red")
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
            Try
                ' One line a design, with its count of pieces.
                Dim rows = f.ListView2.Items.Cast(Of ListViewItem).Where(Function(x) x.Text = "Q" & k)
                Assert.Equal({"D1 1", "D2 2", "D3 1"}, rows.Select(Function(x) x.SubItems(1).Text & " " & x.SubItems(5).Text).ToArray())
                f.Button2.PerformClick()
                Assert.Contains("'Q" & k, Report("Finished Stock Report_"))
            Finally
                f.Button1.PerformClick()
            End Try
            f.Close()
        End Sub
    End Class
End Namespace
