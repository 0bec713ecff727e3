' Builds a stock ledger for the item and sub item chosen on the form and exports it to Excel.
' ledger reads purchase, credit and issue rows for the item from MySQL through con, keeps those up
' to Datto and sorts them by date. pur_date2 turns them into dated rows with running balances,
' while pur_datesmry, run by Button2, folds them into one row a sub item. Both fill ListView1 in
' the same layout, which print copies into the Excel template when Button1 is clicked. timer
' slides Label3 back and forth using the shared found flag.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Label1 As System.Windows.Forms.Label

    Public Structure MaterialData
        Public Dates As String
        Public ChallanNo As String
        Public Name As String
        Public PurchaseQuantity As String
        Public TwistingIssueQnty As String
        Public BalanaceQuantity As String
    End Structure

    ''' <summary>
    ''' Fills the report template beside the executable and saves a timestamped copy. If Open
    ''' fails, Excel is quit and the error raises to the caller.
    ''' </summary>
    Function print() As Boolean
        Dim oExcel As Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Dim i, y, c As Integer
        Dim tot As Double = 0.0
        oExcel = New Excel.Application
        Try
            oBook = oExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\mat_pur_iss_report.xls")
        Catch
            oExcel.Quit()
            releaseObject(oExcel)
            Throw
        End Try
        oSheet = oBook.Worksheets("sheet1")
        ' Data rows start at row 7, below the header row 6 and the title rows 1, 2 and 4.
        y = 7
        c = 0
        ' Header captions are written only when RadioButton1 is checked; otherwise the template's
        ' own row 6 stays.
        If RadioButton1.Checked = True Then
            oSheet.Cells(2, 1) = Label1.Text
            oSheet.Cells(6, 1) = "Date."
            oSheet.Cells(6, 2) = "Ch.No."
            oSheet.Cells(6, 3) = "Particulars"
            oSheet.Cells(6, 4) = "Op_Qnt."
            oSheet.Cells(6, 5) = "In_Qnt."
            oSheet.Cells(6, 6) = "Ot_Qnt."
            oSheet.Cells(6, 7) = "Clos.Bal."
            oSheet.Cells(6, 8) = "Price"
            oSheet.Cells(6, 9) = "Value"
        End If
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(4, 1) = " :   " + cmbitem.Text + "  " + cmbsubitem.Text
        oSheet.Cells(4, 4) = "Up To   " + Datto.Text

        ' Each cell is copied inside its own Try, so a missing subitem leaves an empty cell
        ' instead of stopping the export.
        For i = 0 To ListView1.Items.Count - 1
            Try
                oSheet.Cells(y, 1) = ListView1.Items(i).SubItems(0).Text
            Catch ex As Exception
                oSheet.Cells(y, 1) = ""
            End Try
            Try
                oSheet.Cells(y, 2) = ListView1.Items(i).SubItems(1).Text
            Catch ex As Exception
                oSheet.Cells(y, 2) = ""
            End Try
            Try
                oSheet.Cells(y, 3) = ListView1.Items(i).SubItems(2).Text
            Catch ex As Exception
                oSheet.Cells(y, 3) = ""
            End Try
            Try
                oSheet.Cells(y, 4) = ListView1.Items(i).SubItems(3).Text
            Catch ex As Exception
                oSheet.Cells(y, 4) = ""
            End Try
            Try
                oSheet.Cells(y, 5) = ListView1.Items(i).SubItems(4).Text
            Catch ex As Exception
                oSheet.Cells(y, 5) = ""
            End Try

            Try
                oSheet.Cells(y, 6) = ListView1.Items(i).SubItems(5).Text
            Catch ex As Exception
                oSheet.Cells(y, 6) = ""
            End Try
            ' Column 7 reads SubItems(7) and skips the blank SubItems(6) that both fill methods
            ' leave. Closing balance, rate and value therefore land under Clos.Bal., Price and
            ' Value. The fill methods add SubItems 0 to 9, so SubItems(10) throws and column 10
            ' stays empty.
            Try
                oSheet.Cells(y, 7) = ListView1.Items(i).SubItems(7).Text
            Catch ex As Exception
                oSheet.Cells(y, 7) = ""
            End Try
            Try
                oSheet.Cells(y, 8) = ListView1.Items(i).SubItems(8).Text
            Catch ex As Exception
                oSheet.Cells(y, 8) = ""
            End Try
            Try
                oSheet.Cells(y, 9) = ListView1.Items(i).SubItems(9).Text
            Catch ex As Exception
                oSheet.Cells(y, 9) = ""
            End Try
            Try
                oSheet.Cells(y, 10) = ListView1.Items(i).SubItems(10).Text
            Catch ex As Exception
                oSheet.Cells(y, 10) = ""
            End Try
            y = y + 1
        Next

        Try

            ' Excel is made visible before saving and the workbook stays open for the user; a
            ' failed save is swallowed.
            oExcel.Application.Visible = True
            ' The copy is named " Mat_Pur_" plus the current time in dd_MM_yyyy HH_mm_ss form, so
            ' repeated exports get separate files.
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & " Mat_Pur_" & Format(Date.Now, "dd_MM_yyyy HH_mm_ss"))
        Catch ex As Exception

        End Try
       
        releaseObject(oExcel)
        releaseObject(oBook)
        releaseObject(oSheet)
    End Function

    Private Sub Material_Purchase_and_Issue_Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call loadname()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each call moves Label3 by 10 pixels. With found False it steps right in pink; once Left
    ''' passes 40, found turns True and the same call steps back in aqua. It then keeps stepping
    ''' left until Left is under 10, when found resets. For example, Left 35 goes to 45 and then
    ''' back to 35, and later to 25, 15 and 5.
    ''' </summary>
    Function timer()
        If found = True Then
            found = True
        Else
            Label3.Left = Label3.Left + 10
            Label3.BackColor = Color.PaleVioletRed
            If Label3.Left > 40 Then found = True
        End If
        If found = True Then
            If Label3.Left < 10 Then
                found = False
            Else
                Label3.Left = Label3.Left - 10
                Label3.BackColor = Color.Aqua
                found = True
            End If
        End If
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        loddataitem()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An item is required; the list is cleared first because pur_datesmry only appends rows.
        If cmbitem.Text = "" Then
            MsgBox("Please Select Item ")
        Else
            ListView1.Items.Clear()
            Call pur_datesmry()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for print", MsgBoxStyle.Information, "No data")
        Else
            print()
        End If
    End Sub

    ''' <summary>
    ''' Errors from ReleaseComObject are ignored, and GC.Collect runs on every call, even after a
    ''' failed release.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Purchases and returns (in) and issues (out) of the item up to Datto, in date order:
    ''' date, challan, party, sub item, in, out, rate.
    ''' </summary>
    Function ledger() As List(Of String())
        Dim rows As New List(Of String())
        ' When the sub item box is empty, @sub='' is true, so every sub material of the item is
        ' read.
        Dim w As String = " where material=@item and (@sub='' or submaterial=@sub)"
        ' Each branch puts its quantity in the in column (index 4) or the out column (index 5) and
        ' '0' in the other. Callers can then add index 4 and subtract index 5 without knowing the
        ' source table.
        Dim com As New MySqlCommand("select dat,chno,name,submaterial,quantity,'0',rate from purchasematerial" & w & _
            " union all select dat,challan,id,submaterial,quantity,'0',rate from creditmaterial" & w & _
            " union all select dat,challan,id,submaterial,'0',quantity,rat from issuedmaterial" & w, con)
        com.Parameters.AddWithValue("@item", cmbitem.Text)
        com.Parameters.AddWithValue("@sub", cmbsubitem.Text)
        Dim dr As MySqlDataReader = com.ExecuteReader
        While dr.Read
            ' Filtering happens on the client: a row stays only when CheckGreaterMonth(row date,
            ' Datto.Text) is true.
            If CheckGreaterMonth(dr.GetString(0), Datto.Text) Then
                rows.Add(New String() {dr.GetString(0), dr.GetString(1), dr.GetString(2), dr.GetString(3), dr.GetString(4), dr.GetString(5), dr.GetString(6)})
            End If
        End While
        ' The reader is closed before returning, so con is free for the next command.
        dr.Close()
        ' Equal date strings compare as 0; otherwise a row sorts first when CheckGreaterMonth(a
        ' date, b date) is true.
        rows.Sort(Function(a, b) IIf(a(0) = b(0), 0, IIf(CheckGreaterMonth(a(0), b(0)), -1, 1)))
        Return rows
    End Function

    ''' <summary>
    ''' Date-wise ledger: rows before Datfrom only make the opening balance.
    ''' </summary>
    Function pur_date2()
        Dim bal As Decimal = 0
        For Each r As String() In ledger()
            ' op is the balance before this row. It is shown as the row's opening, so the first
            ' shown row opens with the net of all earlier rows.
            Dim op As Decimal = bal
            bal = bal + Val(r(4)) - Val(r(5))
            ' The balance is updated for every row, but a row is listed only when
            ' CheckGreaterMonth(Datfrom, date) holds.
            If CheckGreaterMonth(Datfrom.Text, r(0)) Then
                ' The value is rate times (in + out). For example, opening 10 with in 5 and rate 2
                ' shows 10.000, closing 15.000 and value 10.00.
                ListView1.Items.Add(r(0)).SubItems.AddRange(New String() {r(1), r(2) & " " & r(3), Format(op, "0.000"), r(4), r(5), "", Format(bal, "0.000"), r(6), Format(Val(r(6)) * (Val(r(4)) + Val(r(5))), "0.00")})
            End If
        Next
        Label3.Visible = False
    End Function

    ''' <summary>
    ''' One row a sub item: opening balance at Datfrom, in and out in the period, closing balance.
    ''' </summary>
    Function pur_datesmry()
        Dim subs As New List(Of String)
        ' Each sub item maps to {opening, in during the period, out during the period, last rate}.
        ' subs keeps the order in which sub items are first seen in the ledger.
        Dim v As New Dictionary(Of String, Decimal())
        For Each r As String() In ledger()
            If Not v.ContainsKey(r(3)) Then v(r(3)) = New Decimal() {0, 0, 0, 0} : subs.Add(r(3))
            If CheckGreaterMonth(Datfrom.Text, r(0)) Then
                v(r(3))(1) += Val(r(4))
                v(r(3))(2) += Val(r(5))
            Else
                v(r(3))(0) += Val(r(4)) - Val(r(5))
            End If
            ' The rate comes from the latest row with a positive in quantity in date order,
            ' including rows before the period.
            If Val(r(4)) > 0 Then v(r(3))(3) = Val(r(6))
        Next
        For Each s As String In subs
            Dim a As Decimal() = v(s)
            ' For example, earlier rows netting 100 in and 40 out give opening 60. In-period in 20
            ' and out 30 then give closing 50, and a rate of 2.5 gives a value of 125.00.
            Dim bal As Decimal = a(0) + a(1) - a(2)
            ListView1.Items.Add(Datto.Text).SubItems.AddRange(New String() {"", cmbitem.Text & " " & s, Format(a(0), "0.000"), Format(a(1), "0.000"), Format(a(2), "0.000"), "", Format(bal, "0.000"), a(3), Format(bal * a(3), "0.00")})
        Next
    End Function
End Class
