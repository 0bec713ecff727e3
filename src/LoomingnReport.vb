' Builds a loom report in Excel for the branch chosen in cmbBuyer, whose list is filled from the
' branch table when the form loads. Printing resolves that branch to its bid values on con and
' reads the matching issueorder rows on con1. For each row inside the chosen month range it
' fetches the buyer code and sheet details on con2 and writes one spreadsheet row. Three
' connections let these readers stay open together, since a MySqlClient connection serves one open
' reader at a time. The filled template is saved under a timestamped name and shown.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop.Excel
Public Class LoomingnReport
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        print()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends every nam value to cmbBuyer without clearing it first, so calling it twice
    ''' duplicates entries; read errors are swallowed and the reader is still closed.
    ''' </summary>
    Function load_Branch() As Boolean
        Dim str As String = "select nam from branch"
        Dim mcmd As MySqlCommand
        Dim mReader As MySqlDataReader
        mcmd = New MySqlCommand(str, con)
        mReader = mcmd.ExecuteReader()
        Try
            While mReader.Read
                cmbBuyer.Items.Add(mReader.GetValue(0))
            End While
            mReader.Close()
        Catch ex As Exception
        Finally
            mReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Expects con to be open already, because only con1 and con2 are opened here before their
    ''' readers are used.
    ''' </summary>
    Public Function print() As Boolean
        con1.Open()
        con2.Open()
        Dim mReader As MySqlDataReader = Nothing
        ' A failed print closes the reader and both connections on its way out, so the next print
        ' can open them again.
        Try
        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim xlwbook As Workbook = xlapp.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\lr.xls")
        Dim xlsheet As Worksheet = xlwbook.Worksheets("sheet1")

        xlsheet.Cells(1, 1) = "Sample Company"
        xlsheet.Cells(2, 1) = "Sample City"
        xlsheet.Cells(3, 1) = "Loom Report"
        ' Data rows start at row 7 below the header cells, and i advances only for orders that
        ' pass the month filter.
        Dim i As Integer = 7
        xlsheet.Cells(4, 8) = "From Month " & DateTimePicker1.Text & " to " & DateTimePicker2.Text
        Dim str As String = "select bid from branch where nam=@nam"
        Dim mcmd As MySqlCommand
        Dim lReader As MySqlDataReader
        Dim sReader As MySqlDataReader
        ' Each bid found for the branch name drives its own issueorder query on con1 while this
        ' reader stays open on con.
        mcmd = New MySqlCommand(str, con)
        mcmd.Parameters.AddWithValue("@nam", cmbBuyer.Text)
        mReader = mcmd.ExecuteReader
        While mReader.Read
            str = "select * from issueorder where id=@id"
            mcmd = New MySqlCommand(str, con1)
            mcmd.Parameters.AddWithValue("@id", mReader.GetValue(0))
            lReader = mcmd.ExecuteReader
            While lReader.Read
                ' The "1/" prefix turns each picker's text into a day-plus-month string for
                ' CheckGreaterMonth, which compares it with the order's column 2 value at both
                ' ends of the range.
                If CheckGreaterMonth("1/" & DateTimePicker1.Text, lReader.GetString(2)) = True And CheckGreaterMonth("1/" & DateTimePicker2.Text, lReader.GetString(2)) = False Then
                    xlsheet.Cells(i, 1) = cmbBuyer.Text
                    xlsheet.Cells(i, 2) = lReader.GetString(2)
                    xlsheet.Cells(i, 3) = lReader.GetString(9)
                    xlsheet.Cells(i, 4) = lReader.GetString(1)
                    str = "select bcode from buyer where bname = @bname "
                    mcmd = New MySqlCommand(str, con2)
                    mcmd.Parameters.AddWithValue("@bname", cmbBuyer.Text)
                    ' This reader must be closed before the sheetdetails command runs, because
                    ' both use con2 within the same row.
                    sReader = mcmd.ExecuteReader
                    sReader.Read()
                    xlsheet.Cells(i, 5) = sReader.GetString(0)
                    sReader.Close()
                    xlsheet.Cells(i, 6) = lReader.GetString(4)
                    Dim qty As String = lReader.GetValue(3)

                    str = "select siz,design,color,quality from sheetdetails where osno=@osno and tno=@tno"
                    mcmd = New MySqlCommand(str, con2)
                    mcmd.Parameters.AddWithValue("@osno", lReader.GetString(1))
                    mcmd.Parameters.AddWithValue("@tno", lReader.GetString(4))
                    sReader = mcmd.ExecuteReader
                    sReader.Read()
                    xlsheet.Cells(i, 7) = sReader.GetString(3)
                    xlsheet.Cells(i, 8) = sReader.GetString(1)
                    xlsheet.Cells(i, 9) = sReader.GetString(2)
                    xlsheet.Cells(i, 10) = sReader.GetString(0)
                    ' The one-letter unit code in column 6 picks the unit that calculateArea gets
                    ' along with the size text.
                    If lReader.GetValue(6) = "M" Then
                        calculateArea(sReader.GetString(0), "Meter")
                    ElseIf lReader.GetValue(6) = "F" Then
                        calculateArea(sReader.GetString(0), "Feet")
                    ElseIf lReader.GetValue(6) = "Y" Then
                        calculateArea(sReader.GetString(0), "yard")
                    End If
                    sReader.Close()
                    xlsheet.Cells(i, 11) = qty
                    ' The quantity string is converted implicitly for the multiplication; for
                    ' example, a cAREA of "12.5" and a qty of "4" write 50.00.
                    xlsheet.Cells(i, 12) = Format(Convert.ToDouble(cAREA) * qty, "0.00")
                    i += 1
                End If
            End While
        End While
        mReader.Close()
        con1.Close()
        con2.Close()
        xlapp.Visible = True
        ' The name ends with date and time parts joined by underscores, so saves made in different
        ' seconds get different files.
        xlwbook.SaveAs(System.Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\LoomReport_" & Format(DateTime.Now, "d_M_yyyy H_m_s"), , , , , , XlSaveAsAccessMode.xlNoChange)
        releaseObject(xlapp)
        releaseObject(xlwbook)
        releaseObject(xlsheet)
        Finally
            If mReader IsNot Nothing Then mReader.Close()
            con1.Close()
            con2.Close()
        End Try
    End Function
    ''' <summary>
    ''' Releases the runtime's COM reference so Excel objects can be freed; any release failure is
    ''' ignored and a collection is forced in both cases.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub LoomingnReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_Branch()
    End Sub
End Class
