' Builds a standard-size stock chart in Excel from the rows shown in the stock list, and fills the
' filter drop-downs on the stock detail form. The chart routine copies the list into the
' sortcarpetstring work table, then queries that table for distinct sizes, designs, qualities and
' colours. It writes one sheet row per design/quality/colour combination, with a piece count under
' each size column, followed by piece and area formula rows. The v1 to v4 handlers turn the chosen
' field label into a column name and list that column's distinct values in the matching h box.
' Button6_Click runs the report chosen by the radio buttons.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Options read by Button6_Click; the first checked one, in the order prntmtr, prntact, rbpc,
    ''' RadioButton3, decides which report is produced.
    ''' </summary>
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents prntact As System.Windows.Forms.RadioButton
    Friend WithEvents prntmtr As System.Windows.Forms.RadioButton
    Friend WithEvents rbpc As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Works only when the list has rows; otherwise it shows a message and returns without touching
    ''' the database or Excel.
    ''' </summary>
    Function std_chartprnt_chk()
        If lst.Items.Count = 0 Then
            MsgBox("Nothing To Print!", MsgBoxStyle.Information, "Empty List")
        Else
            Dim tot_sizs As Integer = 0
            lblLoad.Text = "Clearing Temp Data..."
            ' Both work tables are emptied first so the chart reflects only the current list; a
            ' failure here is ignored and the inserts go ahead.
            Try
                Dim qr As String = "delete  from sortcarpetstring"
                Dim cmd As New MySqlCommand(qr, con)
                cmd.ExecuteNonQuery()
                qr = "delete  from sortcarpetint"
                cmd = New MySqlCommand(qr, con)
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try


            Dim i As Integer
            lblLoad.Text = "Generating Temp Data..."
            For i = 0 To lst.Items.Count - 1
                ' Each list row becomes one work-table row. The parameters follow the table's
                ' column order, not the list's, so subitem 4 goes in second place and subitems 6,
                ' 8 and 7 fill the sixth to eighth places. Rows with fewer than ten subitems get
                ' an empty string for the last value.
                Dim cmd As New MySqlCommand("insert into sortcarpetstring values(@a0, @a1, @a2, @a3, @a4, @a5, @a6, @a7, @a8)", con)
                cmd.Parameters.AddWithValue("@a0", lst.Items(i).SubItems(0).Text)
                cmd.Parameters.AddWithValue("@a1", lst.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@a2", lst.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@a3", lst.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@a4", lst.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@a5", lst.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@a6", lst.Items(i).SubItems(8).Text)
                cmd.Parameters.AddWithValue("@a7", lst.Items(i).SubItems(7).Text)
                cmd.Parameters.AddWithValue("@a8", If(lst.Items(i).SubItems.Count > 9, lst.Items(i).SubItems(9).Text, ""))
                cmd.ExecuteNonQuery()
            Next

            ' This first pass only counts distinct sizes; the count bounds the header loop below
            ' and must match the number of entries the second, identical query reads into size.
            Dim cmdd As New MySqlCommand("select distinct(ssize) from sortcarpetstring", con)
            Dim rd As MySqlDataReader = cmdd.ExecuteReader
            While rd.Read
                tot_sizs += 1
            End While
            rd.Close()


            Dim size As New List(Of String)
            Dim pcs As New List(Of Integer)

            size.Clear()
            pcs.Clear()
            Dim itm As Integer = 0

            Dim cmdc As New MySqlCommand("select distinct(ssize) from sortcarpetstring", con)
            Dim rdd As MySqlDataReader = cmdc.ExecuteReader

            While rdd.Read
                size.Add(rdd.GetString(0))
                itm += 1
            End While
            itm = 0
            rdd.Close()
            Dim cl As String = "A5"

            Label2.Text = "Exporting Chart Data To Excel..."

            ' Opens the chart template and shows Excel so the sheet is visible while it fills;
            ' Open throws if the template is not under the startup folder.
            Dim app As New Excel.ApplicationClass
            Dim wb As Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
            Dim usedSheet As Excel.Worksheet = CType(wb.Worksheets("sheet1"), Excel.Worksheet)

            app.Visible = True

            usedSheet.Cells(2, 6) = CompanyNam
            usedSheet.Cells(3, 11) = "Print Date : " + Format(Date.Today, "d/M/yyyy")

            ' Size headers start at column 4 (D): SeperateSize sets Len and Bre, which go to rows
            ' 4 and 5, one column per size in the order the sizes were read.
            Dim ch As Int16 = 4
            Dim itms As Integer = 0
            For itms = 0 To tot_sizs - 1
                SeperateSize(size(itms))
                usedSheet.Cells(4, ch) = Len
                usedSheet.Cells(5, ch) = Bre
                ch += 1
            Next

            ' Data rows start at row 7, and rr moves down one row per design/quality/colour
            ' combination.
            Dim rr As Int16 = 7 'row index number
            Dim west As Integer = 0 'sizes found check
            Dim rds As MySqlDataReader
            Dim cmdas As New MySqlCommand("select distinct(design) from sortcarpetstring", con)
            ' Each nested reader uses its own connection (con, con1, con2, con3) because a MySQL
            ' connection serves only one open reader at a time. The inner connections are opened
            ' and closed on every pass of their outer loop.
            Try
            rds = cmdas.ExecuteReader
            While rds.Read
                con1.Open()
                Dim des As String = rds.GetString(0)

                Dim qua As String

                Dim cmdaz As New MySqlCommand("Select distinct(quality) from sortcarpetstring where design=@design", con1)
                cmdaz.Parameters.AddWithValue("@design", rds.GetString(0))
                Dim rdus As MySqlDataReader = cmdaz.ExecuteReader
                While rdus.Read
                    qua = rdus.GetString(0)
                    Dim col As String
                    con2.Open()
                    Dim cmdaa As New MySqlCommand("select distinct(color) from sortcarpetstring where design=@design and quality=@quality", con2)
                    cmdaa.Parameters.AddWithValue("@design", rds.GetString(0))
                    cmdaa.Parameters.AddWithValue("@quality", rdus.GetString(0))
                    Dim rdusv As MySqlDataReader = cmdaa.ExecuteReader
                    While rdusv.Read
                        col = rdusv.GetString(0)
                        usedSheet.Cells(rr, 1) = "" & qua
                        usedSheet.Cells(rr, 2) = des
                        usedSheet.Cells(rr, 3) = col

                        ' Bales are counted for each size in header order. A zero count leaves the
                        ' cell blank and adds nothing to pcs; a nonzero count goes in column itm +
                        ' 4, under that size's header.
                        For itm = 0 To size.Count - 1
                            west = 0
                            con3.Open()
                            Dim cmda As New MySqlCommand("select baleno from sortcarpetstring where design=@design and quality=@quality and color=@color and ssize=@ssize", con3)
                            cmda.Parameters.AddWithValue("@design", rds.GetString(0))
                            cmda.Parameters.AddWithValue("@quality", rdus.GetString(0))
                            cmda.Parameters.AddWithValue("@color", rdusv.GetString(0))
                            cmda.Parameters.AddWithValue("@ssize", size(itm))
                            Dim rddd As MySqlDataReader = cmda.ExecuteReader
                            While rddd.Read
                                west += 1
                            End While
                            If west = 0 Then
                            Else
                                usedSheet.Cells(rr, itm + 4) = west
                                pcs.Add(west)

                                Dim cou As Integer = 4
                                Dim co As Integer = 0
                                Dim ft, inc As Decimal

                            End If
                            rddd.Close()
                            con3.Close()
                            west = 0
                            cAREA = Nothing
                        Next

                        rr += 1
                    End While
                    rdusv.Close()
                    con2.Close()
                End While
                rdus.Close()
                con1.Close()
            End While
            rds.Close()
            Finally
                ' Runs even when a query throws partway through the nesting, so no reader or inner
                ' connection is left open for the next run.
                If rds IsNot Nothing AndAlso Not rds.IsClosed Then rds.Close()
                If con3.State <> ConnectionState.Closed Then con3.Close()
                If con2.State <> ConnectionState.Closed Then con2.Close()
                If con1.State <> ConnectionState.Closed Then con1.Close()
            End Try

            Dim Tot_area As Decimal = 0
            ' Summary rows follow the last data row, with piece totals at rr and area at rr + 1.
            usedSheet.Cells(rr, 3) = "Pcs."
            usedSheet.Cells(rr + 1, 3) = "Area"
            'Code For Pcs.
            Dim l As New List(Of String)
            Dim num_2_alph As New Num2Aplha.Num2Alpha
            ' l holds one column letter per size from column 4 onward, and the formulas below are
            ' built from these letters.
            l = num_2_alph.Num2Alpha(4, 4 + (size.Count - 1))

            Dim siz As String
            For ital As Integer = 0 To size.Count - 1
                siz = size(ital)
                ' Column sum from row 6 to the last data row; for example, with data ending at row
                ' 10, column D gets =sum(D6:D10).
                usedSheet.Cells(rr, ital + 4) = "=sum(" + l(ital) + "6:" + l(ital) + (rr - 1).ToString + ")"

                Dim ft, dp As Integer
                ' ft is the whole number before the first '.', 'X' or 'x' in the size text; for
                ' example, '5.3x7.6' gives 5 and '160x230' gives 160.
                For dp = 1 To siz.Length
                    If Mid(siz, dp, 1) = "." Or Mid(siz, dp, 1) = "X" Or Mid(siz, dp, 1) = "x" Then
                        ft = Trim(Mid(siz, 1, dp - 1))
                        Exit For
                    End If
                Next
                ' Sizes up to 28 go to calculateArea as Yard and larger ones as Meter; the result
                ' is read back from cAREA.
                If ft <= 28 Then
                    calculateArea(siz, "Yard")
                Else
                    calculateArea(siz, "Meter")
                End If
                ' The area cell is a formula that multiplies cAREA by the piece total in the row
                ' above; for example, a cAREA of 2.5 with pieces in row 11 gives =2.5*D11.
                usedSheet.Cells(rr + 1, ital + 4) = "=" & cAREA & "*" & l(ital) & rr
                Tot_area += cAREA
                Tot_pcs += pcs(ital)

            Next
            ' Grand totals sit two rows below the area row. With pieces in row 11 and area in row
            ' 12, Total Pcs. goes in row 14 and sums row 11, and Total Area goes in row 15 and
            ' sums row 12, each across the first to last size column.
            rr += 3
            usedSheet.Cells(rr, 1) = "Total Pcs."
            usedSheet.Cells(rr, 2) = "=sum(" + l(0) + (rr - 3).ToString + ":" + l(l.Count - 1) + (rr - 3).ToString + ")"
            rr += 1
            usedSheet.Cells(rr, 1) = "Total Area"
            usedSheet.Cells(rr, 2) = "=sum(" + l(0) + (rr - 3).ToString + ":" + l(l.Count - 1) + (rr - 3).ToString + ")"


            Label2.Text = "Done."
            Try
                ' Saves under a name carrying today's date. If that fails, a fixed fallback name
                ' is tried, and a second failure is ignored.
                wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chart_Report_" + Format(DateTime.Now, "dd_MM_yyyy"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
            Catch Ex As Exception
                Try
                    wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Chrt_B", , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
                Catch ax As Exception
                End Try
            End Try
            Try
                ' Releases the COM references held for the application, workbook and sheet; no
                ' Quit is called, so the visible Excel window stays open.
                releaseObject(app)
                releaseObject(wb)
                releaseObject(usedSheet)
            Catch ex As Exception
            End Try
        End If

    End Function
    ''' <summary>
    ''' Drops the runtime's reference to a COM object, swallowing any failure, and forces a garbage
    ''' collection on every call.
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
    ''' Maps the chosen field label to a work-table column: Order No. to osno, Size to siz,
    ''' CarpetName to baleno, Std Size to ssize, and any other label used as is. It then loads that
    ''' column's distinct values into h1 and its autocomplete list.
    ''' </summary>
    Private Sub v1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v1.SelectedIndexChanged
        Dim col_area As String
        lblLoad.Visible = True
        h1.Items.Clear()

        If v1.Text = "Order No." Then
            col_area = "osno"
        ElseIf v1.Text = "Size" Then
            col_area = "siz"
        ElseIf v1.Text = CarpetName Then
            col_area = "baleno"
        ElseIf v1.Text = "Std Size" Then
            col_area = "ssize"
        Else
            col_area = v1.Text
        End If
        ' Collection No. is skipped here; h1_GotFocus fills h1 from load_colno instead.
        If col_area = "Collection No." Then
        Else

            Dim cmd As MySqlCommand
            ' The column name is wrapped in backticks with any embedded backtick doubled, so the
            ' label text is read only as an identifier. The shape field comes from in-stock rows
            ' of finishedstock rather than from the work table.
            If v1.Text <> "shape" Then
                cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM sortcarpetstring", con)
            Else
                cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM finishedstock where instock=1", con)
            End If
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            Me.UseWaitCursor = True
            While dr.Read
                h1.Items.Add(dr.GetString(0))
                h1.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            Me.UseWaitCursor = False
            dr.Close()
        End If


    End Sub

    ''' <summary>
    ''' Same mapping and lookup as v1, but it fills h2 only, has no Collection No. skip and adds no
    ''' autocomplete entries.
    ''' </summary>
    Private Sub v2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v2.SelectedIndexChanged
        Dim col_area As String
        lblLoad.Visible = True
        h2.Items.Clear()


        If v2.Text = "Order No." Then
            col_area = "osno"
        ElseIf v2.Text = "Size" Then
            col_area = "siz"
        ElseIf v2.Text = CarpetName Then
            col_area = "baleno"
        ElseIf v2.Text = "Std Size" Then
            col_area = "ssize"
        Else
            col_area = v2.Text

        End If


        Dim cmd As MySqlCommand
        If v2.Text <> "shape" Then
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM sortcarpetstring", con)
        Else
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM finishedstock where instock=1", con)

        End If


        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Me.UseWaitCursor = True
        While dr.Read
            h2.Items.Add(dr.GetString(0))
        End While
        Me.UseWaitCursor = False
        dr.Close()

    End Sub

    ''' <summary>
    ''' Same lookup as v2, filling h3.
    ''' </summary>
    Private Sub v3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v3.SelectedIndexChanged
        Dim col_area As String
        lblLoad.Visible = True
        h3.Items.Clear()


        If v3.Text = "Order No." Then
            col_area = "osno"
        ElseIf v3.Text = "Size" Then
            col_area = "siz"
        ElseIf v3.Text = CarpetName Then
            col_area = "baleno"
        ElseIf v3.Text = "Std Size" Then
            col_area = "ssize"
        Else
            col_area = v3.Text

        End If


        Dim cmd As MySqlCommand

        If v3.Text <> "shape" Then
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM sortcarpetstring", con)
        Else
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM finishedstock where instock=1", con)

        End If


        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Me.UseWaitCursor = True
        While dr.Read
            h3.Items.Add(dr.GetString(0))
        End While
        Me.UseWaitCursor = False
        dr.Close()
    End Sub

    ''' <summary>
    ''' Same lookup as v2, filling h4.
    ''' </summary>
    Private Sub v4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles v4.SelectedIndexChanged
        Dim col_area As String
        lblLoad.Visible = True
        h4.Items.Clear()


        If v4.Text = "Order No." Then
            col_area = "osno"
        ElseIf v4.Text = "Size" Then
            col_area = "siz"
        ElseIf v4.Text = CarpetName Then
            col_area = "baleno"
        ElseIf v4.Text = "Std Size" Then
            col_area = "ssize"
        Else
            col_area = v4.Text

        End If


        Dim cmd As MySqlCommand
        If v4.Text <> "shape" Then
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM sortcarpetstring", con)
        Else
            cmd = New MySqlCommand("SELECT distinct(`" & col_area.Replace("`", "``") & "`) FROM finishedstock where instock=1", con)

        End If


        Dim dr As MySqlDataReader
        dr = cmd.ExecuteReader
        Me.UseWaitCursor = True
        While dr.Read
            h4.Items.Add(dr.GetString(0))
        End While
        Me.UseWaitCursor = False
        dr.Close()
    End Sub

    Private Sub btnPanelPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' For Collection No., the list is rebuilt every time h1 gains focus, because the v1 handler
    ''' leaves it empty for that field.
    ''' </summary>
    Private Sub h1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h1.GotFocus
        If v1.Text = "Collection No." Then
            h1.Items.Clear()
            load_colno()
        End If
    End Sub

    Private Sub h1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h1.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Only the first checked option runs; Panel9 is hidden afterwards even if no option was
    ''' checked.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If prntmtr.Checked = True Then
            prntcno_Mtr()
        ElseIf prntact.Checked = True Then
            actual_chartprnt_chk()
        ElseIf rbpc.Checked = True Then
            std_chartprnt_chk()
        ElseIf RadioButton3.Checked = True Then
            print_std_n_actsiz()
        End If

        Panel9.Visible = False
    End Sub



End Class
