Imports System.IO
Imports System.Reflection

Namespace Receiving
    Public Class OrderReportsTests
        Inherits ProgramTest
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            ReceivingData.FreshConnection()
        End Sub


        Private Shared Function Rows(lv As ListView, col As Integer, text As String) As Integer
            Return lv.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems.Count > col AndAlso i.SubItems(col).Text = text)
        End Function

        <Fact>
        Public Sub ReceivedReportByChallan()
            Dim d As New ReceivingData
            d.Received()
            Dim f = Open(Of Form101)()
            f.rbChallan.Checked = True
            f.ComboBox1.SelectedItem = d.Challan
            f.Button1.PerformClick()
            Assert.Equal(1, Rows(f.ListView1, 1, d.Slip))
            Assert.Equal("2", f.ListView1.Items(0).SubItems(6).Text)
            f.Button3.PerformClick()
            Assert.Contains("Q" & d.K, Report("Recieving_Report_Challan_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub OrderTallyOfASlipToExcel()
            Dim d As New ReceivingData
            Dim f = Open(Of Order_Tally)()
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
            f.Datfrom.Value = New Date(2025, 12, 1)
            f.Datto.Value = New Date(2026, 12, 31)
            f.Button30.PerformClick()
            Assert.True(Rows(f.ListView3, 10, d.Slip) > 0)
            f.Close()
        End Sub

        <Fact>
        Public Sub AllOrdersOfABuyerAndTheDetailOfOne()
            Dim d As New ReceivingData
            Dim f = Open(Of allorderreport)()
            f.radid.Checked = True
            f.ComboBox1.SelectedItem = "B" & d.K
            Assert.Equal(1, Rows(f.ListView1, 1, d.Osno))
            f.ListView1.Items(0).Selected = True
            f.GetType().GetMethod("ListView1_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.ListView1, EventArgs.Empty})
            Application.DoEvents()
            Dim detail = Application.OpenForms.OfType(Of Allorderdetailreport)().Last()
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
            Assert.Equal(1, Rows(f.ListView1, 2, d.Slip))
            f.btnexcel.PerformClick()
            Assert.Contains(d.Slip, Report("Allordersummery_"))
            f.Close()
        End Sub

        <Fact>
        Public Sub SavesAnOrderTimeline()
            Dim d As New ReceivingData
            Dim f = Open(Of OrdrCmpltTimLine)()
            f.ComboBox2.Text = d.Osno
            f.ComboBox1.Text = "B" & d.K
            For Each c In {f.ComboBox3, f.ComboBox4, f.ComboBox5, f.ComboBox6, f.ComboBox7, f.ComboBox8, f.ComboBox9}
                c.Text = "5"
            Next
            f.DateTimePicker1.Value = New Date(2026, 3, 2)
            Dialogs.Answer()
            f.Button1.PerformClick()
            Assert.Equal("Data Saved", Dialogs.Last())
            Assert.Equal(1L, Db.Scalar("select count(*) from ordertimeline where orderno=@p0", d.Osno))
            ' Show Report reads the saved dates back.
            f.Button4.PerformClick()
            Assert.Contains("Map Order and Receive Report  02/03/2026", Report("Ordbal_reportII"))
            f.Close()
        End Sub

        <Fact>
        Public Sub BuyerConfirmationAndDeliveryReminderToExcel()
            Dim d As New ReceivingData
            Dim f8 = Open(Of Form8)()
            f8.txtodrno.Text = d.Osno
            f8.Button1.PerformClick()
            Assert.Contains("Q" & d.K, Report("Print_Print_Dyeing_"))
            Dim f9 = Open(Of Form9)()
            f9.RadioButton1.Checked = True
            f9.ComboBox1.Text = d.Id
            f9.dt.Value = New Date(2026, 1, 1)
            f9.ddat.Value = New Date(2026, 12, 31)
            f9.Button1.PerformClick()
            Assert.Equal(1, Rows(f9.list, 9, d.Slip))
            f9.Button2.PerformClick()
            Assert.Contains(d.Slip, Report("Deldate_rep"))
            f8.Close()
            f9.Close()
        End Sub

        <Fact>
        Public Sub BuyerConfirmationWritesEveryLineOfTheConsignee()
            Dim d As New ReceivingData
            Db.Exec("insert into packingdetail(carpetno, orderno, packinglistno) values(@p1, @p0, @p1)", d.Osno, "PL" & d.K)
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
            Db.Exec("insert into packingdetail(carpetno, orderno, packinglistno) values(@p1, @p0, @p1)", d.Osno, "PL" & d.K)
            Dim f = Open(Of Form8)()
            f.txtodrno.Text = d.Osno
            f.Button1.PerformClick()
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
            f.ComboBox1.SelectedItem = d.Id
            f.rbUpto.Checked = True
            f.DateTimePicker1.Value = New Date(2026, 12, 31)
            f.Button1.PerformClick()
            Assert.Equal(d.Slip, f.ListView1.Items(0).SubItems(1).Text)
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
            Assert.Equal(1, f.ListView1.Items.Count)
            Assert.Equal("01/01/2026", f.ListView1.Items(0).SubItems(4).Text)
            Assert.Equal(d.Code & " 1-" & d.Code & " 2", f.ListView1.Items(0).SubItems(6).Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReportsAskForWhatIsMissing()
            ReceivingData.FreshConnection()
            Dim f = Open(Of Form101)()
            f.rbChallan.Checked = True
            Dialogs.Answer()
            f.Button1.PerformClick()
            Assert.Equal("Please Select Challan No.", Dialogs.Last())
            Dim t = Open(Of OrdrCmpltTimLine)()
            t.Button1.PerformClick()
            Assert.Equal("Make Sure that all the fields are not left Blank", Dialogs.Last())
            f.Close()
            t.Close()
        End Sub
    End Class
End Namespace
