' Lists every in-stock finished item as one row per quality, design, size, colour and shape group,
' with its piece count, its per-piece area and the group's total area, and can copy that list into
' an Excel template. Loading opens con1 before loadData runs, because the outer reader keeps con
' busy while each group is counted on con1. The Excel export reads back the ListView's text, so it
' depends on the column order loadData builds.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Public Class AllStockReport
    ''' <summary>
    ''' Piece count of the group being read, set by the inner count and used by calArea.
    ''' </summary>
    Dim qnty As Integer = 0
    Dim totarea As Double
    Private Sub AllStockReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        con1.Open()
        loadData()
    End Sub
    ''' <summary>
    ''' Row i of ListView2 is addressed by index, so the list is assumed empty on entry. Errors are
    ''' swallowed, leaving whatever rows were already added.
    ''' </summary>
    Function loadData() As Boolean
        Dim i As Integer = 0
        Dim MyReader As MySqlDataReader = Nothing
        Dim MyReader1 As MySqlDataReader = Nothing
        Try
            Dim SQL As String = "select quality, design, siz, color, shape, len from finishedstock where instock='1' order by quality, design, siz, color, shape"
            Dim MyCommand As New MySqlCommand(SQL, con)
            MyReader = MyCommand.ExecuteReader()
            Do While MyReader.Read()
                qnty = 0
                Dim k As Integer = 0
                SQL = "select instock from finishedstock where quality=@quality and design=@design and siz=@siz and color=@color and shape=@shape and instock='1'"
                Dim MyCommand1 As New MySqlCommand(SQL, con1)
                MyCommand1.Parameters.AddWithValue("@quality", MyReader.GetValue(0))
                MyCommand1.Parameters.AddWithValue("@design", MyReader.GetValue(1))
                MyCommand1.Parameters.AddWithValue("@siz", MyReader.GetValue(2))
                MyCommand1.Parameters.AddWithValue("@color", MyReader.GetValue(3))
                MyCommand1.Parameters.AddWithValue("@shape", MyReader.GetValue(4))
                MyReader1 = MyCommand1.ExecuteReader()
                ' Counts the in-stock rows with this quality, design, size, colour and shape; the
                ' outer rows are ordered so, and the group's rows are skipped below.
                Do While MyReader1.Read
                    qnty = qnty + 1
                    k = k + 1
                Loop
                MyReader1.Close()
                ' Subitems are added as colour, then size. So the visible columns are quality,
                ' design, colour, size, shape, quantity, area and total area, not the query's
                ' order.
                ListView2.Items.Add(MyReader.GetValue(0))
                ListView2.Items(i).SubItems.Add(MyReader.GetValue(1))
                ListView2.Items(i).SubItems.Add(MyReader.GetValue(3))
                ListView2.Items(i).SubItems.Add(MyReader.GetValue(2))
                ListView2.Items(i).SubItems.Add(MyReader.GetValue(4))
                ListView2.Items(i).SubItems.Add(qnty)
                ' The len code picks the unit passed with the size. For any code other than M, F
                ' or Y, calculateArea is not called and cAREA keeps its value from the previous
                ' row.
                If MyReader.GetValue(5) = "M" Then
                    calculateArea(MyReader.GetValue(2), "Meter")
                ElseIf MyReader.GetValue(5) = "F" Then
                    calculateArea(MyReader.GetValue(2), "Feet")
                ElseIf MyReader.GetValue(5) = "Y" Then
                    calculateArea(MyReader.GetValue(2), "Yard")
                End If
                ListView2.Items(i).SubItems.Add(cAREA)
                calArea()
                ListView2.Items(i).SubItems.Add(totarea)
                i = i + 1
                ' The group's first row is already read, so its other k - 1 rows are skipped.
                For j As Integer = 0 To k - 2
                    MyReader.Read()
                Next
            Loop
            MyReader.Close()
        Catch ex As Exception
        Finally
            If MyReader IsNot Nothing Then MyReader.Close()
            If MyReader1 IsNot Nothing Then MyReader1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Multiplies the current cAREA by the group count. For example, cAREA 6 with qnty 3 gives
    ''' totarea 18.
    ''' </summary>
    Function calArea() As Boolean
        totarea = Convert.ToDouble(cAREA * qnty)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' con1 was opened on load and is closed here, before the form fades out.
        con1.Close()
        FadeClose(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        printToExcel()
    End Sub
    ''' <summary>
    ''' Writes each ListView row to the template from row 5 down, while summing quantity and total
    ''' area from the row text. Any failure shows one message box.
    ''' </summary>
    Function printToExcel() As Boolean
        Try
            Dim oXL As Excel.Application
            Dim oWB As Excel.Workbook
            Dim oSheet As Excel.Worksheet
            oXL = New Excel.ApplicationClass
            oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\allstock.xls")
            oSheet = oWB.Worksheets("sheet1")
            oXL.Application.Visible = True
            Dim rw As Integer = 5
            Dim tqty As Integer = 0
            Dim tarea As Double = 0.0
            For i As Integer = 0 To ListView2.Items.Count - 1
                ' The leading apostrophe makes Excel keep quality and design as text, so codes
                ' such as leading-zero numbers stay unchanged.
                oSheet.cells(rw, 1) = "'" & ListView2.Items(i).Text
                oSheet.cells(rw, 2) = "'" & ListView2.Items(i).SubItems(1).Text
                oSheet.cells(rw, 3) = ListView2.Items(i).SubItems(2).Text
                oSheet.cells(rw, 4) = ListView2.Items(i).SubItems(3).Text
                oSheet.cells(rw, 5) = ListView2.Items(i).SubItems(4).Text
                oSheet.cells(rw, 6) = ListView2.Items(i).SubItems(5).Text
                ' Implicit string-to-number conversion. A non-numeric cell throws and ends the
                ' export through the outer Catch.
                tqty = tqty + ListView2.Items(i).SubItems(5).Text
                oSheet.cells(rw, 7) = ListView2.Items(i).SubItems(6).Text
                oSheet.cells(rw, 8) = ListView2.Items(i).SubItems(7).Text
                tarea = tarea + ListView2.Items(i).SubItems(7).Text
                rw += 1
            Next
            ' rw is one past the last data row, so a blank row is left before the separator. With
            ' three items, data fills rows 5 to 7, the separator goes on row 9 and the totals on
            ' row 10.
            oSheet.cells(rw + 1, 1) = "---------------"
            oSheet.cells(rw + 1, 2) = "---------------"
            oSheet.cells(rw + 1, 3) = "---------------"
            oSheet.cells(rw + 1, 4) = "-----------------"
            oSheet.cells(rw + 1, 5) = "---------------"
            oSheet.cells(rw + 1, 6) = "---------------"
            oSheet.cells(rw + 1, 7) = "---------------"
            oSheet.cells(rw + 1, 8) = "-----------------"
            oSheet.cells(rw + 2, 1) = "Total"
            oSheet.cells(rw + 2, 5) = "Quantity:"
            oSheet.cells(rw + 2, 6) = tqty
            oSheet.cells(rw + 2, 7) = "Area:"
            oSheet.cells(rw + 2, 8) = tarea
            Try
                ' The file name is Label1.Text plus the current time to the minute. A failed save
                ' is ignored and skips the COM releases that follow.
                oWB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label1.Text & "_" & Format(Date.Now, "d_M_yyyy H_m"))
                releaseObject(oXL)
                releaseObject(oWB)
                releaseObject(oSheet)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Drops the runtime's reference to the Excel COM object and forces a collection, so the object
    ''' can be freed while the form is still open.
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
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
