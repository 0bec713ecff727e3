Imports System.IO

Namespace Finishing
    Public Class ProcessTests
        Inherits ProgramTest
        Implements IDisposable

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
            f.TabControl1.SelectedTab = f.TabPage1
            ' Issue to a finisher (not "Send To Finished Stk"); the stock list shows this order's carpets.
            f.CheckBox2.Checked = False
            f.RadioButton7.Checked = True
            f.cmbOrderSheetNo.Text = "OS" & k
            f.listFin.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Raw Stock").Selected = True
            Return f
        End Function

        Private Shared Function Issued(k As String) As finishingProcess
            Dim f = Ready(k)
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            Assert.Equal("1", f.txtChallanNo.Text)
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "B" & k
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("25", f.ListView1.Items(0).SubItems(8).Text)
            Dialogs.Answer()
            f.btnIssue.PerformClick()
            Assert.Equal("Data Save SuccessFully", Dialogs.Last())
            Return f
        End Function

        <Fact>
        Public Sub IssuesACarpetToAFinisher()
            Dim k = Key()
            Dim f = Issued(k)
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            Dim row = Db.Rows("select osno, id, instock, len, challan, len1, rate1, rdat from " & tbl & " where baleno=@p0", "B" & k).Rows(0)
            Assert.Equal({"OS" & k, "F" & k, "1", "F", "1", "5x8", "25", "---"}, row.ItemArray.Select(Function(v) v.ToString()).ToArray())
            Assert.Equal("0", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            Assert.Equal(0, f.ListView1.Items.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub PrintsTheIssueChallan()
            Dim k = Key()
            Dim f = Issued(k)
            f.Button41.PerformClick()
            f.cbFinishgType.Text = "T" & k
            f.cbFinisherId.Text = "F" & k
            f.cbChallanNo.Text = "1"
            f.Button40.PerformClick()
            Assert.Contains("B" & k & vbTab & " Q" & k, Report("Print_Finiproses_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub ListsAndReceivesAnIssuedCarpet()
            Dim k = Key()
            Dim f = Issued(k)
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            Assert.Equal("B" & k, f.listMainRec.Items.Cast(Of ListViewItem)().Single().Text)
            f.ComboBox2.Text = "B" & k
            f.cmbFinRec.Text = "F" & k
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(1, f.ListView2.Items.Count)
            Dialogs.Answer("Yes")
            f.Button17.PerformClick()
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            Assert.Equal("0", Db.Scalar("select instock from " & tbl & " where baleno=@p0", "B" & k).ToString())
            Assert.Equal(1L, Db.Scalar("select count(*) from tempstock where trim(baleno)=@p0 and instock=1", "B" & k))
            f.Close()
        End Sub

        <Fact>
        Public Sub EditingAnIssuedCarpetKeepsItsRemarks()
            Dim k = Key()
            Dim f = Issued(k)
            Dim tbl = "finishing" & Db.Scalar("select tablename from finishingtype where finishingname=@p0", "T" & k).ToString()
            Dim remarks = Db.Scalar("select remarks from " & tbl & " where baleno=@p0", "B" & k).ToString()
            f.TabControl1.SelectedTab = f.TabPage2
            f.listFinRec.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.listMainRec.Items(0).Checked = True
            Dialogs.Answer()
            f.Button11.PerformClick()
            f.listEdit.Items(0).Selected = True
            f.btnUpdate.PerformClick()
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
            f.ComboBox2.Text = "B" & k
            Handler(f, "ComboBox2_KeyDown", New KeyEventArgs(Keys.Enter))
            f.Button4.PerformClick()
            f.rbFinRec.Checked = True
            Dialogs.Answer()
            f.Button10.PerformClick()
            Assert.Equal("Data Send SuccessFully", Dialogs.Last())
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
            f.Datfrom.Value = Date.Today.AddDays(-1)
            f.Button30.PerformClick()
            Assert.Equal("B" & k, f.ListView3.Items(0).SubItems(1).Text)
            f.Button20.PerformClick()
            f.Button32.PerformClick()
            Assert.Contains("'B" & k, Report("fin_details_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub SendsAStockCarpetToFinishedStockAndPrintsTheList()
            Dim k = Key()
            Dim f = Ready(k)
            f.btnPrint.PerformClick()
            Assert.Contains("B" & k & vbTab & "OS" & k, Report("Stock_rawstock_"))

            f.lishMain.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "B" & k).Selected = True
            f.btnSendToStock.PerformClick()
            Assert.False(f.rbRawStock.Enabled)
            f.rbFinishedStock.Checked = True
            Dialogs.Answer()
            f.btnSend.PerformClick()
            Assert.Equal("Data Send SuccessFully", Dialogs.Last())
            Assert.Equal("0", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            Assert.Equal("Q" & k, Db.Scalar("select quality from finishedstock where baleno=@p0 and instock=1", "B" & k))
            Assert.DoesNotContain("B" & k, f.lishMain.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            f.Close()
        End Sub

        <Fact>
        Public Sub ACarpetInMetersGetsItsAreaInTheUnitOfTheRate()
            Dim k = Key()
            Dim f = Ready(k)
            Db.Exec("insert into rawstock values(@p0,@p1,@p2,'D','5.6x8.2','RED','RECT','1','M','NO','R','01/01/2025',0)", "OS" & k, "M" & k, "Q" & k)
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "M" & k
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            ' The rate is per square foot: 5'6" x 8'2".
            Assert.Equal("F", f.ListView1.Items(0).SubItems(10).Text)
            Assert.Equal("44.92", f.ListView1.Items(0).SubItems(7).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub IssueNeedsCarpetsAndAFinisher()
            Dim k = Key()
            Dim f = Ready(k)
            Dialogs.Answer()
            f.btnIssue.PerformClick()
            Assert.Equal("Please Select Carpet From Enter Carpet No. To Issue  ", Dialogs.Last())
            f.listIssue.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "T" & k).Selected = True
            f.cmbFinId.Text = "F" & k
            f.ComboBox1.Text = "B" & k
            Handler(f, "ComboBox1_KeyDown", New KeyEventArgs(Keys.Enter))
            f.cmbFinId.Text = ""
            f.btnIssue.PerformClick()
            Assert.Equal("Please Select Finishing Type, Finisher Id and Challan No", Dialogs.Last())
            Assert.Equal("1", Db.Scalar("select instock from rawstock where baleno=@p0", "B" & k).ToString())
            f.Close()
        End Sub
    End Class
End Namespace
