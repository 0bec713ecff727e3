' Fills two combo boxes with the distinct slip numbers and ids stored in placematorder, then
' prints the chosen order into an Excel template. The load handler runs both list queries, and the
' print button runs the print routine only when both boxes hold text. Printing writes header rows,
' reads the order date and OSNO, then writes one sheet row per material line before saving a
' timestamped copy. Every query runs on the shared connection con, and each reader is closed
' before the next command executes.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Public Class material_ag_req_print


    Private Sub material_ag_req_print_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each loader clears its combo first, so running it again does not duplicate entries; any
        ' database error is swallowed and leaves the list partly filled.
        loadChallan()
        loadID()
    End Sub

    Function loadChallan() As Boolean
        cmbChallan.Items.Clear()
        Try

            Dim sql As String = "select  distinct(slipno) from placematorder"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            ' The reader is closed before loadID runs because the MySQL connector allows only one
            ' open reader per connection.
            dr = cmd.ExecuteReader
            While dr.Read = True
                cmbChallan.Items.Add(dr.GetString(0))
                cmbChallan.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    Function loadID() As Boolean
        cmbName.Items.Clear()
        Try

            Dim sql As String = "select  distinct(id) from placematorder"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            While dr.Read = True
                cmbName.Items.Add(dr.GetString(0))
                cmbName.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If either box is blank, no Excel instance is started.
        If cmbName.Text = "" Or cmbChallan.Text = "" Then
            MsgBox("Some Field Empty")
        Else
            print()
        End If

    End Sub

    Function print() As Boolean
        Try
            Dim xlApp As New Excel.Application

            ' The template is opened from a fixed folder under the program's startup path, so that
            ' folder must exist beside the executable.
            Dim xlWb As Excel.Workbook = xlApp.Workbooks.Open(Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\material_order.xls")
            Dim XLSht As Excel.Worksheet = xlWb.Worksheets("sheet1")
            xlApp.Application.Visible = True
            ' Material lines start at row 7, below the header cells in rows 2 to 5.
            Dim count As Integer = 7
            Dim counter As Integer = 0
            Dim amount As Double = 0
            XLSht.Cells(2, 1) = CompanyNam
            XLSht.Cells(3, 1) = CompanyAddress1
            XLSht.Cells(4, 1) = "Name: " & cmbName.Text
            XLSht.Cells(5, 1) = "Challan No: " & cmbChallan.Text

            Dim sql As String = "select odate,osno from placematorder where id=@id and slipno=@slipno"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", cmbName.Text)
            cmd.Parameters.AddWithValue("@slipno", cmbChallan.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            Try


                ' If several rows match, each one overwrites E4 and E5, so the values of the last
                ' row read stay on the sheet.
                While dr.Read = True

                    XLSht.Cells(4, 5) = "Order Date: " & dr.GetValue(0)
                    XLSht.Cells(5, 5) = "OSNO: " & dr.GetValue(1)

                End While
                dr.Close()
            Catch ex As Exception
            End Try


            ' This uses the same id and slip filter as the header query, so the lines belong to
            ' the same order.
            sql = "select material,submaterial,lotno,qunatity,type,remarks2,remarks1 from placematorder where id=@id and slipno=@slipno"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", cmbName.Text)
            cmd.Parameters.AddWithValue("@slipno", cmbChallan.Text)
            dr = cmd.ExecuteReader
            Try
                While dr.Read = True
                    ' The leading apostrophe stores the value as text, so a code like 007 keeps
                    ' its zeros.
                    XLSht.Cells(count, 1) = "'" & dr.GetString(0)
                    XLSht.Cells(count, 2) = "'" & dr.GetString(1)
                    XLSht.Cells(count, 3) = dr.GetString(2)
                    ' Multiplying the string by 1 forces a numeric conversion so Format can pad to
                    ' three decimals, e.g. "12.5" becomes "12.500". The leading apostrophe keeps
                    ' Excel from turning it back into a number and dropping the zeros. A
                    ' non-numeric quantity throws here and stops the report before it is saved.
                    XLSht.Cells(count, 4) = "'" & Format(dr.GetString(3) * 1, "0.000")
                    XLSht.Cells(count, 5) = dr.GetString(4)
                    XLSht.Cells(count, 6) = dr.GetString(5)
                    XLSht.Cells(count, 7) = dr.GetString(6)

                    ' With three matching lines, the data fills rows 7, 8 and 9.
                    count = count + 1
                End While
            Finally
                dr.Close()
            End Try
            Try
                ' The name is stamped to the second, so each print gets its own file name.
                xlWb.SaveAs(Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\material_order_" & Format(Now, "d_M_yyyy H_m_s"))
                ' These calls only release the COM references, so the saved workbook stays open in
                ' the visible Excel window.
                releaseObject(xlApp)
                releaseObject(xlWb)
                releaseObject(XLSht)


            Catch ex As Exception
                MsgBox("Report could not be saved: " & ex.Message, MsgBoxStyle.Information, "Error")
            End Try

        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try

    End Function

    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' The collection runs after every release call, whether or not the release succeeded.
            GC.Collect()
        End Try
    End Sub

End Class
