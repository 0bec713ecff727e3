' Fills an Excel invoice template from the MySQL packing list named by Pac_No and saves a copy.
' new_invoice opens the template and copies the packinginfo header into fixed cells, putting each
' line of a multi-line field on its own row. It then queries packingdetail several times: for the
' first and last bale and carpet numbers, for counts, and for one row per quality/design pair with
' its piece count and summed area. A second pass over the same pairs reads buyerrate to write
' amounts, the grand total and its word form from TextNumber. Every query shares con and closes
' its reader before the next one opens, because a MySQL connection allows only one open reader.
Imports MySql.Data.MySqlClient
Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#Region "new_invoice"

    ''' <summary>
    ''' Declared with no return type and no Return, so callers get Nothing; the visible workbook and
    ''' the saved file are the only output.
    ''' </summary>
    Public Function new_invoice()
        Dim cmd, cmd1 As New MySqlCommand
        Dim read, read1 As MySqlDataReader
        Dim icpl As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oRange As Microsoft.Office.Interop.Excel.Range
        ' Open throws here if the template file is missing, and no query has run at that point.
        oBook = icpl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice_2.xls")
        oSheet = oBook.Worksheets("sheet1")
        ' Excel is shown from this point, so cells appear as they are written.
        icpl.Application.Visible = True 'Visible Excel  
        Dim str, sp_str As String
        Dim ij_dat(), outCarpet() As String
        Dim ij As Integer
        Dim Baleno As Integer
        Dim bale, qty, cnt1, cnt2, puroto As Integer
        Dim total_area As Decimal
        Dim total_rate As Decimal
        Dim area1 As Decimal
        Dim cntrow As Integer
        Dim cntqty As String
        Dim rate1, tot_Amt As Decimal
        Dim qty_ As New List(Of String)
        Dim qlt_typ1 As New List(Of String)
        Dim design1 As New List(Of String)
        Dim c_rate1 As New List(Of String)
        Dim sqnt1 As New List(Of String)
        Dim area2 As Decimal
        Dim selected_data As String
        str = "select * from packinginfo where PackingListNo=@pac"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        read = cmd.ExecuteReader
        Try
        ' Each matching header row writes the same cells, so if several rows match, the last one
        ' read wins.
        While read.Read
            oSheet.Cells(3, 5) = Inv_No
            oSheet.Cells(5, 6) = odrno_dat
            oSheet.Cells(7, 6) = read.GetString(5)
            ' The multiline TextBox only splits stored text into lines through its Lines array;
            ' for example, text "A", CR/LF, "B" puts A in row 9 and B in row 10 of column 2.
            Dim TextBox1 As New System.Windows.Forms.TextBox
            TextBox1.Multiline = True

            TextBox1.Text = (read.GetString(4))
            For puroto = 0 To TextBox1.Lines.Length - 1
                oSheet.Cells(9 + puroto, 2) = TextBox1.Lines(puroto).ToString()
            Next
            TextBox1.Text = (read.GetString(3))
            For puroto = 0 To TextBox1.Lines.Length - 1
                oSheet.Cells(9 + puroto, 6) = TextBox1.Lines(puroto).ToString()
            Next
            oSheet.Cells(15, 6) = read.GetString(9)
            oSheet.Cells(15, 8) = read.GetString(14)
            oSheet.Cells(20, 1) = read.GetString(7)
            oSheet.Cells(20, 3) = read.GetString(8)
            oSheet.Cells(22, 1) = read.GetString(11)
            oSheet.Cells(22, 3) = read.GetString(12)
            oSheet.Cells(22, 6) = read.GetString(11)
            oSheet.Cells(24, 1) = read.GetString(13)
            oSheet.Cells(24, 3) = read.GetString(14)

            ' Columns 16, 17 and 18 go side by side from row 27 in sheet columns 1, 2 and 3, one
            ' text line per row.
            TextBox1.Text = (read.GetString(16))
            For puroto = 0 To TextBox1.Lines.Length - 1
                oSheet.Cells(27 + puroto, 1) = TextBox1.Lines(puroto).ToString()
            Next
            TextBox1.Text = (read.GetString(17))
            For puroto = 0 To TextBox1.Lines.Length - 1
                oSheet.Cells(27 + puroto, 2) = TextBox1.Lines(puroto).ToString()
            Next
            TextBox1.Text = (read.GetString(18))
            For puroto = 0 To TextBox1.Lines.Length - 1
                oSheet.Cells(27 + puroto, 3) = TextBox1.Lines(puroto).ToString()
            Next

        End While
        Finally
            read.Close()
        End Try
        Dim lbl As Short
        Dim bale1 As Integer
        ' cnt2 works as a first-row flag: bale1 keeps the first BaleNo, Baleno is overwritten on
        ' every row and ends with the last, and qty counts the distinct bales. With bales 3, 4 and
        ' 7 this gives 3, 7 and 3.
        cnt2 = 0
        str = "select distinct(BaleNo) from packingdetail where PackingListNo=@pac order by  baleno"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        read = cmd.ExecuteReader
        Try
        While read.Read
            If cnt2 = 0 Then
                cnt2 = cnt2 + 1
                ' The string is converted to Integer implicitly, so a non-numeric BaleNo throws
                ' here.
                bale1 = read.GetString(0)
            End If
            qty = qty + 1
            Baleno = read.GetString(0)
        End While
        Finally
            read.Close()
        End Try
        oSheet.Cells(32, 1) = bale1
        oSheet.Cells(34, 1) = Baleno
        Dim CarpetNo, carpet1 As String
        bale = 0
        cnt2 = 0
        ' Uses the same first/last pattern for carpet numbers, but keeps them as strings with no
        ' conversion.
        str = "select distinct(CarpetNo) from packingdetail where PackingListNo=@pac order by  CarpetNo"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        read = cmd.ExecuteReader
        While read.Read
            If cnt2 = 0 Then
                cnt2 = cnt2 + 1
                carpet1 = read.GetString(0)
            End If
            CarpetNo = read.GetString(0)
        End While
        read.Close()
        oSheet.Cells(36, 1) = carpet1
        oSheet.Cells(38, 1) = CarpetNo
        cnt2 = 0
        ' bale, reset to 0 above, ends as the count of all detail rows and is written at row 43.
        str = "select * from packingdetail where PackingListNo=@pac"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        read = cmd.ExecuteReader
        While read.Read
            bale = bale + 1
        End While
        read.Close()
        ReDim ij_dat(2000)
        ReDim outCarpet(2000)
        ij = 0
        area2 = 0
        rate1 = 0
        cnt1 = 0
        cntrow = 0
        cnt2 = 0
        tot_Amt = 0
        ' qlt_typ1 and design1 grow in step in the loop below, so index i in both names one
        ' quality/design pair.
        str = "select distinct(quality) from packingdetail where packingListNo=@pac"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@pac", Pac_No)
        read = cmd.ExecuteReader
        While read.Read
            qty_.Add(read.GetString(0))

        End While
        read.Close()

        For cnt2 = 0 To qty_.Count - 1
            str = "select distinct(design) from packingdetail where packinglistno=@pac and quality=@quality"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", qty_(cnt2))
            read = cmd.ExecuteReader
            While read.Read
                qlt_typ1.Add(qty_(cnt2))
                design1.Add(read.GetString(0))
            End While
            read.Close()
        Next

        Dim Arer_1 As New List(Of String)
        Dim area_2 As Decimal
        Dim bale_do As Integer

        area_2 = 0
        bale_do = 0
        area1 = 0
        ' For each pair, lbl counts the pieces and area_2 sums their area. A unit of exactly "M"
        ' counts as meters and any other value as feet. Pair i goes on row 33+i.
        For cnt2 = 0 To qlt_typ1.Count - 1
            area_2 = 0
            lbl = 0
            selected_data = ""
            str = "select * from packingdetail where packinglistno=@pac and quality=@quality and design=@design"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@pac", Pac_No)
            cmd.Parameters.AddWithValue("@quality", qlt_typ1(cnt2))
            cmd.Parameters.AddWithValue("@design", design1(cnt2))
            read = cmd.ExecuteReader
            lbl = 0
            While read.Read
                cntqty = read.GetString(6)
                If cntqty = "M" Then
                    cntqty = "Meter"
                Else
                    cntqty = "Feet"
                End If
                selected_data = read.GetString(4)
                ' The size text from column 4 is passed with the unit, and the area is read back
                ' from cAREA, so the addition must follow this call.
                Call calculateArea(selected_data, cntqty)
                area_2 = area_2 + cAREA
                lbl = lbl + 1
            End While
            read.Close()
            sqnt1.Add(lbl)
            area1 = area1 + area_2
            bale_do = bale_do + lbl
            oSheet.Cells(33 + cnt2, 2) = lbl
            oSheet.Cells(33 + cnt2, 3) = (qlt_typ1(cnt2) & " " & design1(cnt2))
            oSheet.Cells(33 + cnt2, 7) = area_2
            ' Arer_1 keeps each pair's area at the same index for the rate pass.
            Arer_1.Add(area_2)
            area_2 = 0
        Next
        ' After the loop cnt2 equals qlt_typ1.Count, so the totals land just below the last pair.
        ' With two pairs, row 35 gets the total area in column 7 and the total pieces in column 2.
        oSheet.Cells(33 + cnt2, 7) = area1
        oSheet.Cells(33 + cnt2, 2) = bale_do
        total_area = 0
        total_rate = 0
        ' If buyerrate has several rows for a pair, the last one wins. With no rows, or with an
        ' error while reading, the rate stays 0.
        For cnt2 = 0 To qlt_typ1.Count - 1
            str = "select rate from buyerrate where quality=@quality and design=@design"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@quality", qlt_typ1(cnt2))
            cmd.Parameters.AddWithValue("@design", design1(cnt2))
            read = cmd.ExecuteReader
            Dim rate As Decimal = 0
            Try
                While read.Read
                    rate = read.GetValue(0)
                End While
            Catch ex As Exception
                rate = 0
            End Try
            read.Close()
            oSheet.Cells(33 + cnt2, 8) = rate
            ' Rate 12.5 times area 40.25 is 503.125, written as "503.13". The unrounded product
            ' goes into total_rate.
            oSheet.Cells(33 + cnt2, 9) = Format(rate * Arer_1(cnt2), "0.00")
            total_rate = total_rate + (rate * Arer_1(cnt2))
        Next
        ' Format gives a two-place string that converts back to Decimal. That rounded total goes
        ' to row 47 and, as text, into TextNumber for the words on row 48.
        total_rate = Format(total_rate, "0.00")
        oSheet.Cells(47, 9) = total_rate
        Dim number1 As String
        Dim numto As String
        number1 = total_rate
        numto = TextNumber(number1)
        oSheet.Cells(42, 4) = qty
        oSheet.Cells(43, 4) = bale
        oSheet.Cells(44, 4) = area1
        oSheet.Cells(45, 4) = TextBox8.Text
        oSheet.Cells(46, 4) = TextBox7.Text
        oSheet.Cells(48, 2) = numto
        ' The file name carries the current date in d_M_yyyy form, so invoices saved on the same
        ' day get the same name. If SaveAs throws, a fixed name is tried, and a second failure is
        ' ignored.
        Try
            oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                oBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\ inv2_A ")
            Catch ex1 As Exception
            End Try
        End Try
        icpl.Application.Visible = True
        ' Quit is never called, so Excel stays open for the user while the references are
        ' released.
        releaseObject(icpl)
        releaseObject(oBook)
        releaseObject(oSheet)
    End Function

    ''' <summary>
    ''' Setting obj to Nothing clears only the ByVal copy. Exceptions from ReleaseComObject are
    ''' swallowed, and a full collection always runs.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object) 'releases the memory of the resources used in above task

        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Checking shows a pair of text boxes and sets one of them to 0. Unchecking only hides them
    ''' and keeps their text. CheckBox2 and CheckBox3 below follow the same pattern.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox1.Visible = True
            TextBox6.Visible = True
            TextBox1.Text = 0
        Else
            TextBox1.Visible = False
            TextBox6.Visible = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            TextBox5.Visible = True
            TextBox2.Visible = True
            TextBox2.Text = 0
        Else
            TextBox5.Visible = False
            TextBox2.Visible = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            TextBox4.Visible = True
            TextBox3.Visible = True
            TextBox3.Text = 0
        Else
            TextBox4.Visible = False
            TextBox3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides Panel1 without changing any of its contents.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
End Class
