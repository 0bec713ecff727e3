Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
''' <summary>
''' Builds a gate pass from issued-material records. Loading lists every id, and choosing an id
''' refills the challan list with that id's challans. Printing writes the rows matching both choices
''' into an Excel template and saves a copy. All queries run on the shared connection con, and each
''' handler closes its reader when reading ends. Excel stays open on screen.
''' </summary>
Public Class Gatepass

    Private Sub Gatepass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New MySqlCommand("select distinct (id) from issuedmaterial", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbid.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        ' Clearing first keeps challans of an earlier id out of the list.
        cmbchallan.Items.Clear()
        Dim obj As New MySqlCommand("select distinct (challan) from issuedmaterial where id=@id", con)
        obj.Parameters.AddWithValue("@id", cmbid.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbchallan.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ' The gate pass lists the materials of one challan on the issue material template.
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        ' Either empty choice stops printing before Excel starts.
        If cmbid.Text = "" Or cmbchallan.Text = "" Then
            MsgBox("Some Field Empty")
            Exit Sub
        End If
        Dim oXL As New Excel.Application
        Dim oWb As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\issuematerial.xls")
        Dim oSheet As Excel.Worksheet = oWb.Worksheets("sheet1")
        oXL.Application.Visible = True
        oSheet.Cells(2, 1) = CompanyNam
        oSheet.Cells(3, 1) = "GATE PASS"
        oSheet.Cells(5, 3) = cmbid.Text
        oSheet.Cells(5, 6) = cmbchallan.Text
        ' Material rows start at row 10, one per record; three records fill rows 10, 11 and 12.
        Dim p_rno As Integer = 10
        Dim obj As New MySqlCommand("select dat,material,submaterial,quantity,slipno from issuedmaterial where id=@id and challan=@challan", con)
        obj.Parameters.AddWithValue("@id", cmbid.Text)
        obj.Parameters.AddWithValue("@challan", cmbchallan.Text)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            ' Each record overwrites the slip number and date in row 6, so the last record's
            ' values remain.
            oSheet.Cells(6, 3) = objrdr.GetString(4)
            oSheet.Cells(6, 6) = objrdr.GetString(0)
            oSheet.Cells(p_rno, 3) = objrdr.GetString(1)
            oSheet.Cells(p_rno, 4) = objrdr.GetString(2)
            oSheet.Cells(p_rno, 6) = objrdr.GetString(3)
            p_rno += 1
        End While
        objrdr.Close()
        ' The name joins the challan and the time to the minute, so two prints of one challan in
        ' the same minute get the same name.
        oWb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\gatepass_" & cmbchallan.Text & "_" & Format(Date.Now, "d_M_yyyy H_m"))
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
