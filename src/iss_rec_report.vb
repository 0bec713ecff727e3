Imports MySql.Data.MySqlClient
''' <summary>
''' Fills three filter combos and reports carpets issued to finishing. Load fills the finishing
''' type, finisher id and order combos from the shared connection, which must already be open. Show
''' maps the chosen type to its "finishing" table, joins rawstock for quality and color, filters by
''' date in code, and adds area and amount columns. Excel writes the listed rows into a spreadsheet
''' template and saves a copy under a new name.
''' </summary>
Public Class iss_rec_report
    Private Sub iss_rec_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The second element of each pair picks the combo: "t" fills cmbtype, "i" fills cmbid, and
        ' anything else fills cmbodr.
        For Each q As String() In {New String() {"select finishingname from finishingtype", "t"}, New String() {"select fid from finisher", "i"}, New String() {"select distinct(osno) from ordersheet", "o"}}
            Dim box As ComboBox = If(q(1) = "t", cmbtype, If(q(1) = "i", cmbid, cmbodr))
            Dim rd As MySqlDataReader = New MySqlCommand(q(0), con).ExecuteReader
            Try
                While rd.Read
                    ' Prefixing "" turns a database null into an empty item rather than throwing.
                    box.Items.Add("" & rd.GetValue(0))
                End While
            Finally
                rd.Close()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Lists the carpets issued for the chosen finishing type between the two dates, optionally for
    ''' one finisher and one order, with their receive date, rate, penalty and amount.
    ''' </summary>
    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ListView1.Items.Clear()
        If cmbtype.Text = "" Then
            MsgBox("Please Select Process Type", MsgBoxStyle.Information, "Selection Error")
            Exit Sub
        End If
        Dim tcmd As New MySqlCommand("select tablename from finishingtype where finishingname=@name", con)
        tcmd.Parameters.AddWithValue("@name", cmbtype.Text)
        Dim tbl As String = "finishing" & tcmd.ExecuteScalar()
        ' A blank id or order combo makes its "or @id=''" test true, so that filter is dropped.
        ' Adding 0 to challan sorts it numerically, so challan 10 comes after 9.
        Dim cmd As New MySqlCommand("select f.issuedat, f.baleno, r.quality, r.color, f.len1, f.len, f.rdat, f.rate1, f.penalty, f.id, f.challan from " & tbl & " f left join rawstock r on r.baleno=f.baleno where (f.id=@id or @id='') and (f.osno=@osno or @osno='') order by f.challan+0", con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        cmd.Parameters.AddWithValue("@osno", cmbodr.Text)
        Dim rd As MySqlDataReader
        Try
            rd = cmd.ExecuteReader
            While rd.Read
                Dim isd As String = "" & rd.GetValue(0)
                ' Dates are filtered here, not in SQL. A row is kept only when both date checks
                ' pass.
                If CheckGreaterMonth(Datfrom.Text, isd) And CheckGreaterMonth(isd, Datto.Text) Then
                    Dim unit As String = "" & rd.GetValue(5)
                    ' cAREA is reset first so that a row whose calculation sets nothing shows
                    ' 0.00, not the area of the previous row.
                    cAREA = 0
                    ' Unit "M" gives Meter and "F" gives Feet. Any other value, blank included, is
                    ' treated as Yard.
                    calculateArea("" & rd.GetValue(4), If(unit = "M", "Meter", If(unit = "F", "Feet", "Yard")))
                    Dim it As ListViewItem = ListView1.Items.Add(isd)
                    For Each c As Integer In New Integer() {1, 2, 3, 4}
                        it.SubItems.Add("" & rd.GetValue(c))
                    Next
                    it.SubItems.Add(Format(cAREA, "0.00"))
                    For Each c As Integer In New Integer() {6, 7, 8}
                        it.SubItems.Add("" & rd.GetValue(c))
                    Next
                    ' The amount is area times rate1. An area of 12.5 at rate 4 gives "50.00". Val
                    ' turns a non-numeric rate into 0.
                    it.SubItems.Add(Format(cAREA * Val("" & rd.GetValue(7)), "0.00"))
                    it.SubItems.Add("" & rd.GetValue(9))
                    it.SubItems.Add("" & rd.GetValue(10))
                End If
            End While
        Catch ex As Exception
            MsgBox("Error While Read Data", MsgBoxStyle.Exclamation, "Error")
        Finally
            ' rd stays Nothing when ExecuteReader throws, so the check keeps Close from failing.
            If rd IsNot Nothing Then rd.Close()
        End Try
    End Sub

    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexcel.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
            Exit Sub
        End If
        Try
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\FinlDet.xls")
            Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets("sheet1")
            xlApp.Visible = True
            xlWorkSheet1.Cells(5, 1) = "From" & Datfrom.Text & " To " & Datto.Text
            xlWorkSheet1.Cells(6, 1) = "Reports Of " & cmbtype.Text
            ' Each list row goes to sheet row 9 onward, with a serial number in column 1. The 12
            ' list columns fill sheet columns 2 to 13.
            For s As Integer = 0 To ListView1.Items.Count - 1
                xlWorkSheet1.Cells(9 + s, 1) = s + 1
                For c As Integer = 0 To 11
                    xlWorkSheet1.Cells(9 + s, 2 + c) = ListView1.Items(s).SubItems(c).Text
                Next
            Next
            ' Saving under a timestamped name leaves the template file unchanged.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\fin_iss_rec_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
