' Loads issue-order rows that have no matching entry in the recieved table into the list view, and
' exports that list to an Excel workbook built from a template. The radio buttons choose whether
' ComboBox1 filters by id, by order number or not at all, and fill it with candidate values.
' Button1 runs load_data, which reads issueorder through con and checks each row against recieved
' and sheetdetails through con1. Button2 calls Print, which copies the list view's ten columns
' into the template and saves a timestamped copy, so it exports whatever the last load left.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Public Class Form9

    ''' <summary>
    ''' load_data clears the list again itself, so the Clear here only repeats that step.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        list.Items.Clear()
        load_data()
    End Sub
    ''' <summary>
    ''' Reads the list view as it stands, with no query of its own, so it should run after load_data
    ''' has filled the list.
    ''' </summary>
    Function Print() As Boolean
        Dim exapp As New Excel.Application
        Dim exbook As Excel.Workbook
        Dim exsheet As Excel.Worksheet
        Dim b As Integer
        Try
            ' The template lives under the application folder. If it cannot be opened, the Excel
            ' instance is shut down and released before returning False, so no hidden Excel
            ' process is left behind.
            exbook = exapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Deldate_rep.xls")
        Catch ex As Exception
            MsgBox("Error in opening the report template.", MsgBoxStyle.Critical, "Error")
            exapp.Quit()
            releaseObject(exapp)
            Return False
        End Try
        exsheet = exbook.Worksheets("sheet1")
        exsheet.Cells(1, 1) = TORVAVIK.components.CompanyNam
        exsheet.Cells(2, 1) = TORVAVIK.components.CompanyAddress1

        ' Rows start at sheet row 6: list item 0 goes to row 6, item 1 to row 7, and so on. Rows 1
        ' and 2 hold the company header, and the template is expected to use rows 3 to 5.
        For b = 0 To list.Items.Count - 1
            ' The leading apostrophe makes Excel store the first four columns as literal text, so
            ' codes such as leading-zero numbers or date-like strings are not converted.
            exsheet.Cells(b + 6, 1) = "'" & list.Items(b).Text
            exsheet.Cells(b + 6, 2) = "'" & list.Items(b).SubItems(1).Text
            exsheet.Cells(b + 6, 3) = "'" & list.Items(b).SubItems(2).Text
            exsheet.Cells(b + 6, 4) = "'" & list.Items(b).SubItems(3).Text
            ' Columns 5 to 10 are written without the apostrophe, so Excel may turn them into
            ' numbers or dates.
            exsheet.Cells(b + 6, 5) = list.Items(b).SubItems(4).Text
            exsheet.Cells(b + 6, 6) = list.Items(b).SubItems(5).Text
            exsheet.Cells(b + 6, 7) = list.Items(b).SubItems(6).Text
            exsheet.Cells(b + 6, 8) = list.Items(b).SubItems(7).Text
            exsheet.Cells(b + 6, 9) = list.Items(b).SubItems(8).Text
            exsheet.Cells(b + 6, 10) = list.Items(b).SubItems(9).Text
        Next
        ' The workbook is shown to the user before saving, so the report stays open in Excel after
        ' this method returns.
        exapp.Application.Visible = True
        Try
            ' The timestamp is appended straight after "Deldate_rep" with no separator. Its fields
            ' are not zero-padded, so each save gets a new file name down to the second.
            exbook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Deldate_rep" & Format(DateTime.Now, "d_M_yyyy_H_m_s"))
        Catch ex As Exception
            MsgBox("Error in saving the report.", MsgBoxStyle.Critical, "Error")
        Finally
            releaseObject(exapp)
            releaseObject(exbook)
            releaseObject(exsheet)
        End Try

    End Function
    ''' <summary>
    ''' Releases the runtime wrapper of a COM object. Errors from the release are swallowed, and a
    ''' full garbage collection runs after every call, even when the release succeeds.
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
    ''' Fills ComboBox1 with each distinct id from issueorder. Any failure is silent: the reader is
    ''' closed and the combo box keeps whatever it held.
    ''' </summary>
    Function loadId()
        Dim cmd As New MySqlCommand
        Dim sql As String
        Dim reader As MySqlDataReader
        Try
            sql = "select distinct(id) from issueorder "
            cmd = New MySqlCommand(sql, con)
            reader = cmd.ExecuteReader

            ComboBox1.Items.Clear()
            ComboBox1.Text = ""
            While (reader.Read())
                ComboBox1.Items.Add(reader.GetString(0))
                ' AutoCompleteCustomSource is never cleared here, so its entries pile up each time
                ' this runs.
                ComboBox1.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same as loadId but for order numbers from ordersheet, sorted. Unlike loadId, this one shows
    ''' an error message on failure.
    ''' </summary>
    Function loadosno()
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        Dim reader As MySqlDataReader = Nothing
        Try
            Dim cmd As MySqlCommand
            Dim query

            query = "select distinct(osno) from ordersheet order by osno"
            cmd = New MySqlCommand(query, con)
            reader = cmd.ExecuteReader()

            While (reader.Read())
                ComboBox1.AutoCompleteCustomSource.Add(reader.GetString(0))
                ComboBox1.Items.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            MsgBox("Error in retriving Contractr's id from database.", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' The date check, the received check and the sheetdetails lookup all run while the issueorder
    ''' reader is still open. They use the second connection con1 because a MySQL connection allows
    ''' only one open reader at a time.
    ''' </summary>
    Function load_data()
        Dim reader As MySqlDataReader
        Dim cmd2 As New MySqlCommand
        list.Items.Clear()
        Dim cmd1 As New MySqlCommand
        Dim reader1 As MySqlDataReader
        Dim k As Integer
        Dim s As String
        Dim query As String
        Dim bb As String
        Dim a As Boolean
        ' k is the index of the next list item to fill. It is refreshed from Count after each
        ' lookup so SubItems are added to the row just inserted.
        k = list.Items.Count
        If (k < 0) Then
            k = 0
        End If
        a = False
        Try
            ' With neither RadioButton1 nor RadioButton2 checked, every issueorder row is read.
            ' The @val parameter is still added but goes unused.
            If (RadioButton1.Checked = True) Then
                s = "select * from  issueorder where id=@val"
            ElseIf (RadioButton2.Checked = True) Then
                s = "select * from  issueorder where osno=@val"
            Else
                s = "select * from  issueorder "
            End If

            cmd2 = New MySqlCommand(s, con)
            cmd2.Parameters.AddWithValue("@val", ComboBox1.Text)
            reader = cmd2.ExecuteReader()


            While (reader.Read())

                ' A row is kept only when CheckGreaterMonth holds for both pairs: dt against
                ' column 9, and column 9 against ddat.
                If (CheckGreaterMonth(dt.Text, reader.GetValue(9)) And CheckGreaterMonth(reader.GetValue(9), ddat.Text)) Then
                    ' Builds the bale number as column 7 and column 8 joined by a hyphen. Together
                    ' with osno, tno and column 9, this is the key looked up in recieved.
                    bb = reader.GetString(7) & "-" & reader.GetString(8)
                    a = False
                    Dim tod As String
                    tod = Format(Date.Today, "dd/MM/yyyy")
                    ' Rows for which CheckGreaterMonth(today, column 9) holds are skipped
                    ' entirely.
                    If (Not CheckGreaterMonth(tod, reader.GetValue(9))) Then
                        Try
                            con1.Open()
                            query = "select * from  recieved where osno=@osno and tno=@tno and ddat=@ddat and baleno=@baleno"
                            cmd1 = New MySqlCommand(query, con1)
                            cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                            cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                            cmd1.Parameters.AddWithValue("@ddat", reader.GetString(9))
                            cmd1.Parameters.AddWithValue("@baleno", bb)
                            reader1 = cmd1.ExecuteReader()
                            ' Only whether a matching row exists matters, so reading stops at the
                            ' first one.
                            While (reader1.Read())
                                a = True
                                Exit While
                            End While
                            reader1.Close()
                            con1.Close()
                            ' Only issue-order rows with no matching recieved entry go on to the
                            ' sheetdetails lookup.
                            If (a = False) Then
                                Try
                                    con1.Open()
                                    query = "select * from  sheetdetails where osno=@osno and tno=@tno"
                                    cmd1 = New MySqlCommand(query, con1)
                                    cmd1.Parameters.AddWithValue("@osno", reader.GetString(1))
                                    cmd1.Parameters.AddWithValue("@tno", reader.GetString(4))
                                    reader1 = cmd1.ExecuteReader()
                                    While (reader1.Read())
                                        a = True
                                        Exit While
                                    End While
                                    ' Only the first sheetdetails row for the osno and tno pair is
                                    ' used. If there is none, the issue-order row is left out of
                                    ' the list.
                                    If (a = True) Then
                                        ' Columns mix the two readers: the first six come from
                                        ' sheetdetails and the last four from issueorder. Print
                                        ' depends on this exact order of ten columns.
                                        list.Items.Add(reader1.GetString(0))
                                        list.Items(k).SubItems.Add(bb)
                                        list.Items(k).SubItems.Add(reader1.GetString(14))
                                        list.Items(k).SubItems.Add(reader1.GetString(2))
                                        list.Items(k).SubItems.Add(reader1.GetString(4))
                                        list.Items(k).SubItems.Add(reader1.GetString(1))
                                        list.Items(k).SubItems.Add(reader.GetString(0))
                                        list.Items(k).SubItems.Add(reader.GetString(2))
                                        list.Items(k).SubItems.Add(reader.GetString(9))
                                        list.Items(k).SubItems.Add(reader.GetString(5))
                                        a = False
                                    End If
                                    reader1.Close()
                                    con1.Close()
                                Catch ex As Exception
                                    reader1.Close()
                                    con1.Close()
                                End Try
                                k = list.Items.Count
                            End If

                        Catch ex As Exception
                            If reader1 IsNot Nothing Then reader1.Close()
                            con1.Close()
                        End Try
                    End If
                End If
            End While
            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            MsgBox("Error in loading the list from database.", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Switches the filter to id and reloads the combo box with the ids from issueorder.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If (RadioButton1.Checked = True) Then


            Label1.Text = "Enter Id."
            loadId()
        End If
    End Sub

    ''' <summary>
    ''' Switches the filter to order number and reloads the combo box from ordersheet.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If (RadioButton2.Checked = True) Then


            Label1.Text = "Order No."
            loadosno()
        End If
    End Sub

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Print()
    End Sub

    ''' <summary>
    ''' Only clears the text, so no id or order number is sent for the unfiltered query that
    ''' load_data runs in this mode.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ComboBox1.Text = ""
    End Sub
End Class
