Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class twistng_dyng_report

    Private Sub twistng_dyng_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dyer names come from both issue tables, and UNION drops names found in both; reader
        ' errors here are not caught.
        Dim obj As New MySqlCommand("select distinct dyrname from dyngissuprog union select distinct dyrname from dyngissu2", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbdyer.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ' Each issued line (dyngissuprog for twisting, dyngissu2 for dyeing) with the weight received
    ' against it (dyngrec / dyngrec2) and the balance.
    Private Sub btnshow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshow.Click
        ListView1.Items.Clear()
        ' RadioButton2 picks the twisting tables, otherwise the dyeing ones; both names come from
        ' fixed literals before being put into the SQL.
        Dim iss As String = IIf(RadioButton2.Checked, "dyngissuprog", "dyngissu2")
        Dim rec As String = IIf(RadioButton2.Checked, "dyngrec", "dyngrec2")
        ' The subquery sums received weight where chno equals the issue's gpno and item and color
        ' match, with IFNULL giving 0 when nothing was received; an empty dyer box makes @dyr=''
        ' true, listing every dyer.
        Dim obj As New MySqlCommand("select i.dyrname,i.gpno,i.dat,i.item,i.color,i.quantity,(select ifnull(sum(r.recweight),0) from " & rec & " r where r.chno=i.gpno and r.item=i.item and r.color=i.color) from " & iss & " i where (@dyr='' or i.dyrname=@dyr) order by i.gpno", con)
        obj.Parameters.AddWithValue("@dyr", cmbdyer.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ' Example: quantity 12.5 with 10.25 received gives a balance shown as 2.250.
            Dim bal As Decimal = Val(objrdr.GetValue(5)) - Val(objrdr.GetValue(6))
            ' Eight columns result, in the order the print loop reads as 0 to 7.
            ListView1.Items.Add(objrdr.GetString(0)).SubItems.AddRange(New String() {objrdr.GetString(1), objrdr.GetString(2), objrdr.GetString(3), objrdr.GetString(4), Format(Val(objrdr.GetValue(5)), "0.000"), Format(Val(objrdr.GetValue(6)), "0.000"), Format(bal, "0.000")})
        End While
        objrdr.Close()
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for print", MsgBoxStyle.Information, "No data")
            Exit Sub
        End If
        Dim oXL As New Excel.Application
        ' The template opens from Common Files under the startup folder; rows 1 and 2 get company
        ' and title, and list rows go from row 4 in columns A to H.
        Dim oWb As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_twst_report.xls")
        Dim oSheet As Excel.Worksheet = oWb.Worksheets("sheet1")
        oXL.Application.Visible = True
        oSheet.Cells(1, 1) = CompanyNam
        oSheet.Cells(2, 1) = IIf(RadioButton2.Checked, "Twisting", "Dyeing") & " Report " & cmbdyer.Text
        For r As Integer = 0 To ListView1.Items.Count - 1
            For c As Integer = 0 To 7
                oSheet.Cells(r + 4, c + 1) = ListView1.Items(r).SubItems(c).Text
            Next
        Next
        ' The name carries the time only to the minute, so two prints in one minute target the
        ' same file; Excel and the workbook are left open.
        oWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\twst_dyng_report_" & Format(Date.Now, "d_M_yyyy H_m"))
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
