' Fills pairs of list boxes with the distinct in-stock quality, design, size and color values from
' finishedstock, and lets the user move values between an available list and a selected list.
' prinqultyReport then opens the quality.xls template in Excel and writes one row per quality,
' holding its piece count and the sum of the area values calculateArea leaves in cAREA, followed
' by a grand total, and saves a timestamped copy. Outer rows come from connection con while
' per-quality rows are read over con1, since two readers are open at once. The radio buttons pick
' between all in-stock qualities and only the qualities the user moved into the selected list.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Quality picker: ListBox1 holds available qualities and ListBox2 the chosen ones, moved by
    ''' Buttons 12 to 15; ListBox4 (available) and ListBox3 (chosen) do the same for design with
    ''' Buttons 16 to 19.
    ''' </summary>
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clears both quality lists, so any earlier picks are dropped, then fills only ListBox1 with
    ''' each distinct in-stock quality in sort order. An exception is caught silently and the list
    ''' keeps whatever rows were added before it.
    ''' </summary>
    Public Function loadquality() As Boolean
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        Dim dr As MySqlDataReader
        Try
            Dim sm As String = "select distinct(quality) from finishedstock where instock=1 order by quality"
            Dim cmd1 As MySqlCommand

            cmd1 = New MySqlCommand(sm, con)
            dr = cmd1.ExecuteReader
            Do While dr.Read()
                Me.ListBox1.Items.Add(dr.GetValue(0))
            Loop
            dr.Close()
        Catch ex As Exception

        Finally
            ' dr has no initializer, so it is still Nothing if ExecuteReader threw; this covers
            ' the path where an exception skipped the Close inside the Try.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as loadquality for design: ListBox4 gets the distinct in-stock designs and the
    ''' chosen list ListBox3 is emptied.
    ''' </summary>
    Public Function loadDesign() As Boolean
        ListBox4.Items.Clear()
        ListBox3.Items.Clear()
        Dim dr As MySqlDataReader
        Try
            Dim sm As String = "select distinct(design) from finishedstock where instock=1 order by design"
            Dim cmd1 As MySqlCommand

            cmd1 = New MySqlCommand(sm, con)
            dr = cmd1.ExecuteReader
            Do While dr.Read()
                Me.ListBox4.Items.Add(dr.GetValue(0))
            Loop
            dr.Close()
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for size (column siz): ListBox8 is filled and ListBox7 is emptied.
    ''' </summary>
    Public Function loadSize() As Boolean
        ListBox8.Items.Clear()
        ListBox7.Items.Clear()
        Dim dr As MySqlDataReader
        Try
            Dim sm As String = "select distinct(siz) from finishedstock where instock=1 order by siz"
            Dim cmd1 As MySqlCommand

            cmd1 = New MySqlCommand(sm, con)
            dr = cmd1.ExecuteReader
            Do While dr.Read()
                Me.ListBox8.Items.Add(dr.GetValue(0))
            Loop
            dr.Close()
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for color: ListBox6 is filled and ListBox5 is emptied.
    ''' </summary>
    Public Function loadColor() As Boolean
        ListBox6.Items.Clear()
        ListBox5.Items.Clear()
        Dim dr As MySqlDataReader
        Try
            Dim sm As String = "select distinct(color) from finishedstock where instock=1 order by color"
            Dim cmd1 As MySqlCommand

            cmd1 = New MySqlCommand(sm, con)
            dr = cmd1.ExecuteReader
            Do While dr.Read()
                Me.ListBox6.Items.Add(dr.GetValue(0))
            Loop
            dr.Close()
        Catch ex As Exception

        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function


    ''' <summary>
    ''' All-qualities mode: the picker is locked and the lists reloaded. CheckedChanged also fires
    ''' when this button is unchecked, so leaving this option runs it too.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ListBox1.Enabled = False
        ListBox2.Enabled = False
        Button12.Enabled = False
        Button13.Enabled = False
        Button14.Enabled = False
        Button15.Enabled = False
        loadquality()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        prinqultyReport()
    End Sub
    ''' <summary>
    ''' Builds the quality report in Excel. Each quality gets a row from row 7 down: column 5 holds
    ''' the name, 6 the piece count, 7 the summed area, and 8 the order number when filtering by
    ''' order. Any error closes the workbook unsaved, quits Excel, shows the message and returns
    ''' False.
    ''' </summary>
    Public Function prinqultyReport() As Boolean

        Dim res As Integer = 0
        ' i is the next sheet row to write; rows above 7 are left to the template, apart from the
        ' Order No heading in row 6.
        Dim i = 7
        Dim mtr As Double = 0
        Dim d, tmtr As Integer
        Dim temp As Integer
        Dim gtr As Double = 0
        Dim gd As Integer
        tmtr = 0
        d = 0


        Dim app As New Excel.ApplicationClass
        Dim wb As Excel.Workbook = app.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\quality.xls")
        Dim ws As Excel.Worksheet = wb.Worksheets("sheet1")
        ws.Cells(1, 1) = ""
        ws.Cells(2, 1) = ""
        Try
        If RadioButton4.Checked = True Then
            ' Set to Nothing up front so the Catch below can test which readers were opened before
            ' closing them.
            Dim dr As MySqlDataReader = Nothing
            Dim dr1 As MySqlDataReader = Nothing
            Try
                Dim sm As String
                ' CheckBox20 limits the report to the order number typed or picked in ComboBox6.
                If CheckBox20.Checked = True Then
                    sm = "select distinct(quality) from finishedstock where instock=1 and osno=@osno"
                Else
                    sm = "select distinct(quality) from finishedstock where instock=1 "
                End If
                Dim cmd1 As MySqlCommand

                cmd1 = New MySqlCommand(sm, con)
                cmd1.Parameters.AddWithValue("@osno", ComboBox6.Text)
                dr = cmd1.ExecuteReader
                ' con is busy with the open reader dr, and a MySQL connection allows only one open
                ' reader at a time. So each quality's rows are read over con1, which is opened
                ' here and closed again for every quality.
                Do While dr.Read()
                    con1.Open()
                    If CheckBox20.Checked = True Then
                        sm = "select * from finishedstock where quality=@quality and instock=1 and osno=@osno"
                    Else
                        sm = "select * from finishedstock where quality=@quality and instock=1 "
                    End If
                    Dim cmd2 As MySqlCommand
                    cmd2 = New MySqlCommand(sm, con1)
                    cmd2.Parameters.AddWithValue("@quality", dr.GetValue(0).ToString())
                    cmd2.Parameters.AddWithValue("@osno", ComboBox6.Text)
                    dr1 = cmd2.ExecuteReader
                    Do While dr1.Read()
                        ' Columns are read by position from select *, so column 8 must stay the
                        ' unit code and column 4 the value passed to calculateArea.
                        d = d + 1

                        If Trim(dr1.GetValue(8)) = "M" Then
                            Call calculateArea(dr1.GetValue(4), "Meter")
                        ElseIf Trim(dr1.GetValue(8)) = "F" Then
                            Call calculateArea(dr1.GetValue(4), "Yard")
                        ElseIf Trim(dr1.GetValue(8)) = "Y" Then
                            Call calculateArea(dr1.GetValue(4), "Yard")
                        ElseIf Trim(dr1.GetValue(8)) = "I" Then
                            Call calculateArea(dr1.GetValue(4), "Inch")
                        ElseIf Trim(dr1.GetValue(8)) = "P" Then
                            Call calculateArea(dr1.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If
                        ' For example, two rows leaving cAREA at 3.5 and 4 give d = 2 and mtr =
                        ' 7.5 for that quality.
                        mtr = mtr + cAREA
                    Loop

                    If CheckBox20.Checked = True Then
                        ws.Cells(6, 8) = "Order No"
                        ' The leading apostrophe makes Excel store the quality name as text, even
                        ' when it looks like a number.
                        ws.Cells(i, 5) = "'" & dr.GetValue(0) ' quality name
                        ws.Cells(i, 6) = d 'total number of quality
                        ws.Cells(i, 7) = mtr 'total meter for the quality 
                        ws.Cells(i, 8) = dr1.GetValue(0) ' order number
                    Else
                        ws.Cells(i, 5) = "'" & dr.GetValue(0) ' quality name
                        ws.Cells(i, 6) = d 'total number of quality
                        ws.Cells(i, 7) = mtr 'total meter for the quality 
                    End If

                    dr1.Close()
                    con1.Close()
                    ' Per-quality counters roll into the grand totals and then reset; without the
                    ' reset, each row would show running totals instead.
                    gtr = gtr + mtr
                    gd = gd + d
                    d = 0
                    mtr = 0
                    i = i + 1
                Loop
                dr.Close()

            Catch ex As Exception
                ' Closes whatever is open and rethrows, so the outer Catch reports the error and
                ' shuts down Excel.
                If dr1 IsNot Nothing Then dr1.Close()
                If dr IsNot Nothing Then dr.Close()
                con1.Close()
                Throw
            End Try
        ElseIf RadioButton5.Checked = True Then

            ' Selected-qualities mode: each entry in ListBox2 is checked again against stock and
            ' the order filter. An entry that no longer matches yields no row and does not advance
            ' i.
            For z = 0 To ListBox2.Items.Count - 1
                Dim sm As String
                If CheckBox20.Checked = True Then
                    sm = "select distinct(quality) from finishedstock where instock=1 and quality= @quality and osno=@osno"
                Else
                    sm = "select distinct(quality) from finishedstock where instock=1 and quality= @quality"
                End If
                Dim cmd1 As MySqlCommand
                cmd1 = New MySqlCommand(sm, con)
                cmd1.Parameters.AddWithValue("@quality", ListBox2.Items.Item(z).ToString())
                cmd1.Parameters.AddWithValue("@osno", ComboBox6.Text)
                Dim dr As MySqlDataReader
                dr = cmd1.ExecuteReader
                Do While dr.Read()
                    con1.Open()
                    If CheckBox20.Checked = True Then
                        sm = "select * from finishedstock where quality=@quality and instock=1 and osno=@osno"
                    Else
                        sm = "select * from finishedstock where quality=@quality and instock=1 "
                    End If
                    Dim cmd2 As MySqlCommand
                    cmd2 = New MySqlCommand(sm, con1)
                    cmd2.Parameters.AddWithValue("@quality", dr.GetValue(0).ToString())
                    cmd2.Parameters.AddWithValue("@osno", ComboBox6.Text)
                    Dim dr1 As MySqlDataReader
                    dr1 = cmd2.ExecuteReader
                    Do While dr1.Read()
                        d = d + 1

                        If Trim(dr1.GetValue(8)) = "M" Then
                            Call calculateArea(dr1.GetValue(4), "Meter")
                        ElseIf Trim(dr1.GetValue(8)) = "F" Then
                            Call calculateArea(dr1.GetValue(4), "Yard")
                        ElseIf Trim(dr1.GetValue(8)) = "Y" Then
                            Call calculateArea(dr1.GetValue(4), "Yard")
                        ElseIf Trim(dr1.GetValue(8)) = "I" Then
                            Call calculateArea(dr1.GetValue(4), "Inch")
                        ElseIf Trim(dr1.GetValue(8)) = "P" Then
                            Call calculateArea(dr1.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If
                        mtr = mtr + cAREA
                    Loop

                    If CheckBox20.Checked = True Then
                        ws.Cells(6, 8) = "Order No"
                        ws.Cells(i, 5) = "'" & dr.GetValue(0) ' quality name
                        ws.Cells(i, 6) = d 'total number of quality
                        ws.Cells(i, 7) = mtr 'total meter for the quality 
                        ws.Cells(i, 8) = dr1.GetValue(0) ' order number
                    Else
                        ws.Cells(i, 5) = "'" & dr.GetValue(0) ' quality name
                        ws.Cells(i, 6) = d 'total number of quality
                        ws.Cells(i, 7) = mtr 'total meter for the quality 
                    End If

                    dr1.Close()
                    con1.Close()
                    gtr = gtr + mtr
                    gd = gd + d
                    d = 0
                    mtr = 0
                    i = i + 1
                Loop
                dr.Close()
            Next

        End If
        ' The grand total sits two rows below the last data row, leaving one blank row. With three
        ' qualities written to rows 7 to 9, i ends at 10 and the total goes on row 12.
        ws.Cells(i + 2, 5) = "Grand Total:"
        ws.Cells(i + 2, 6) = gd 'total number of quality
        ws.Cells(i + 2, 7) = gtr
        ' Excel is shown before the save, so the user sees the report even if SaveAs fails; that
        ' failure is swallowed below.
        app.Application.Visible = True
        Try
            ' File name is Label7.Text plus day_month_year hour_minute_second with no zero
            ' padding. Underscores keep slashes and colons out of the file name.
            wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label7.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception

        End Try
        Catch ex As Exception
            ' Closes without saving changes so the template is not altered.
            wb.Close(False)
            app.Quit()
            MsgBox(ex.Message, vbCritical, "Report Error")
            Return False
        Finally
            ' Runs on every path, including after Return False, so the COM references are handed
            ' to releaseObject each time.
            releaseObject(app)
            releaseObject(wb)
            releaseObject(ws)
        End Try
    End Function

    ''' <summary>
    ''' On load, finshing runs first and then lodosno.
    ''' </summary>
    Private Sub StockReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        finshing()
        lodosno()
    End Sub

    ''' <summary>
    ''' Moves the highlighted quality from available to chosen. Items.Remove removes the first item
    ''' equal to it.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Quality", vbInformation, "Selection Error")
        Else
            ListBox2.Items.Add(ListBox1.SelectedItem)
            ListBox1.Items.Remove(ListBox1.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Copies every available item across and then clears the source in one step, since removing
    ''' inside the loop would shift the indices it walks.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        For z = 0 To ListBox1.Items.Count - 1
            ListBox2.Items.Add(ListBox1.Items.Item(z))
        Next
        ListBox1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Reverse of Button12: returns the highlighted chosen quality to the available list.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If ListBox2.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Quality", vbInformation, "Selection Error")
        Else
            ListBox1.Items.Add(ListBox2.SelectedItem)
            ListBox2.Items.Remove(ListBox2.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Reverse of Button13: returns every chosen quality to the available list.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        For z = 0 To ListBox2.Items.Count - 1
            ListBox1.Items.Add(ListBox2.Items.Item(z))
        Next
        ListBox2.Items.Clear()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

    End Sub

    ''' <summary>
    ''' Turns on the picker for selected-qualities mode; the reload empties ListBox2, so the user
    ''' picks again from scratch.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ListBox1.Enabled = True
        ListBox2.Enabled = True
        Button12.Enabled = True
        Button13.Enabled = True
        Button14.Enabled = True
        Button15.Enabled = True
        loadquality()
    End Sub

    ''' <summary>
    ''' Design counterpart of Button12: moves the highlighted item from ListBox4 to ListBox3.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If ListBox4.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Design", vbInformation, "Selection Error")
        Else
            ListBox3.Items.Add(ListBox4.SelectedItem)
            ListBox4.Items.Remove(ListBox4.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Moves every available design into the chosen list, then clears the source.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        For z = 0 To ListBox4.Items.Count - 1
            ListBox3.Items.Add(ListBox4.Items.Item(z))
        Next
        ListBox4.Items.Clear()
    End Sub

    ''' <summary>
    ''' Returns the highlighted chosen design from ListBox3 to ListBox4.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If ListBox3.SelectedItem = Nothing Then
            MsgBox("Please Select One Value in Selected Design", vbInformation, "Selection Error")
        Else
            ListBox4.Items.Add(ListBox3.SelectedItem)
            ListBox3.Items.Remove(ListBox3.SelectedItem)

        End If
    End Sub

    ''' <summary>
    ''' Returns every chosen design to ListBox4 and empties ListBox3.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        For z = 0 To ListBox3.Items.Count - 1
            ListBox4.Items.Add(ListBox3.Items.Item(z))
        Next
        ListBox3.Items.Clear()
    End Sub

    ''' <summary>
    ''' Design picker on; loadDesign empties the chosen list ListBox3.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ListBox4.Enabled = True
        ListBox3.Enabled = True
        Button19.Enabled = True
        Button18.Enabled = True
        Button17.Enabled = True
        Button16.Enabled = True
        loadDesign()
    End Sub

    ''' <summary>
    ''' Design picker off, matching RadioButton4 for quality; it also reloads the design lists.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ListBox4.Enabled = False
        ListBox3.Enabled = False
        Button19.Enabled = False
        Button18.Enabled = False
        Button17.Enabled = False
        Button16.Enabled = False
        loadDesign()
    End Sub

    ''' <summary>
    ''' Design report button; it hands off to printDesign.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        printDesign()
    End Sub
End Class
