' Builds the issue list for a finishing form. fin_issue looks up the piece number typed in
' ComboBox1 in rawstock, then finishedstock, then tempstock, and appends a row with sizes, area,
' rate, unit and source table to ListView1. It then applies a finishing rate to that row and
' totals every row's area into Label36. sortdata reloads lishMain from the table named in
' tablName, ordered by the column picked in sb. Both methods rely on form-level state: the
' connection con, the size override ksz, the rate rt, and cAREA, which calculateArea fills and the
' callers read right after each call.
Imports MySql.Data.MySqlClient


Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name spliced directly into the sortdata query, so it must hold a valid table name
    ''' before sortdata runs.
    ''' </summary>
    Private tablName As String

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Returns True only when a row was appended and the total refreshed; validation failures, a
    ''' piece already listed, a failed ras() call or a piece found nowhere return False. Every
    ''' append writes fourteen cells per row, and later code reads cells 2, 6, 7 and 10 by position,
    ''' so the column order must stay the same in all three stock branches.
    ''' </summary>
    Public Function fin_issue() As Boolean

        Dim rstmp As Boolean = False
        fin_issue = False
        Dim tr As Integer = 0

        ' Compares trimmed text, so " 101" and "101" count as the same piece and the second is
        ' rejected before any query runs.
        For i As Integer = 0 To ListView1.Items.Count - 1
            If Trim(ComboBox1.Text) = Trim(ListView1.Items(i).Text) Then
                MsgBox("This Carpet already selected !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Selection Error")
                ComboBox1.Focus()
                Return False
            End If
        Next
        ' With CheckBox2 checked, the finishing type and finisher id are not required, and empty
        ' values then reach the rate query.
        If Not CheckBox2.Checked Then
            If fi_type = "" Or fi_type = Nothing Then
                MsgBox("Please Select Finishing Type", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, Nothing)
                listIssue.Focus()
                Return False
            End If
            If cmbFinId.Text = "" Or cmbFinId.Text = Nothing Then
                MsgBox("Please Select Finisher Id", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, Nothing)
                cmbFinId.Focus()
                Return False
            End If
        End If
        ' Cleared here and set inside each read loop to the table that supplied the row, so it
        ' stays empty when no table matches.
        stor_tbl = ""
        If Not ras() Then Return False

        Dim u As Integer
        ' u starts at the current item count, which is the index the next added item will get; the
        ' loops use it to address the row they just added.
        u = ListView1.Items.Count

        Dim usum As Decimal = 0

        ' Closing first means Open does not fail when the shared connection was left open by
        ' earlier code.
        con.Close()
        con.Open()

        Dim bleno As String
        bleno = ComboBox1.Text
        Dim st1 As Object
        st1 = "select * from rawstock where instock='1' and baleno= @baleno"
        Dim sw As MySqlCommand
        sw = New MySqlCommand(st1, con)
        sw.Parameters.AddWithValue("@baleno", bleno)
        Dim ck As Integer = 0
        Dim reader As MySqlDataReader

        reader = sw.ExecuteReader
        Try
            ' Cell layout per row: 0 = column 1, 1 = column 0, 2 = column 2 (quality, used for the
            ' rate lookup), 3 = column 3, 4 = column 5, 5 = column 4 (stock size), 6 = issue size,
            ' 7 = area, 8 = rt, 9 = column 10, 10 = unit from column 8, 11 = source table, 12 =
            ' "-", 13 = column 12.
            While reader.Read
                stor_tbl = "rawstock"
                rstmp = True
                ListView1.Items.Add(reader.GetString(1))
                ListView1.Items(u).SubItems.Add(reader.GetString(0))
                ListView1.Items(u).SubItems.Add(reader.GetString(2))
                ListView1.Items(u).SubItems.Add(reader.GetString(3))
                ListView1.Items(u).SubItems.Add(reader.GetString(5))
                ListView1.Items(u).SubItems.Add(reader.GetString(4))
                ' VB compares a Nothing string as "", so both tests reduce to "ksz is not empty".
                ' A non-empty ksz overrides the stock size in cell 6. Otherwise cell 6 copies
                ' column 4, and TextBox3 shows that size only when stndsiz is checked.
                If ksz <> Nothing Or ksz <> "" Then
                    ListView1.Items(u).SubItems.Add(ksz)
                    TextBox3.Text = ksz
                Else
                    If stndsiz.Checked Then
                        TextBox3.Text = reader.GetString(4)
                    End If
                    ListView1.Items(u).SubItems.Add(reader.GetString(4))
                End If
                '' area calculation ''
                Dim siztyp As String
                ' Column 8 holds the unit either spelled out or as its initial. The area written
                ' to cell 7 is whatever calculateArea last left in cAREA.
                If reader.GetValue(8) = "M" Or reader.GetValue(8) = "Meter" Then
                    siztyp = "Meter"
                    calculateArea(ksz, "Meter")
                ElseIf reader.GetValue(8) = "F" Or reader.GetValue(8) = "Feet" Then
                    siztyp = "Feet"
                    calculateArea(ksz, "Feet")
                ElseIf reader.GetValue(8) = "Y" Or reader.GetValue(8) = "Yard" Then
                    siztyp = "Yard"
                    calculateArea(ksz, "Yard")
                End If
                '' area calculation ''
                ListView1.Items(u).SubItems.Add(Format(cAREA, "0.00"))
                ListView1.Items(u).SubItems.Add(rt)
                ListView1.Items(u).SubItems.Add(reader.GetString(10))

                If Not CheckBox2.Checked Then
                    ListView1.Items(u).SubItems.Add(reader.GetString(8))
                Else
                    ListView1.Items(u).SubItems.Add(reader.GetString(8))
                End If
                ' Cell 11 records which stock table the row came from, so the row can be traced
                ' back to its source later.
                ListView1.Items(u).SubItems.Add("rawstock")
                ListView1.Items(u).SubItems.Add("-")
                ListView1.Items(u).SubItems.Add(reader.GetValue(12))
                siztyp = ""
                tr = 1
                ' Advancing u keeps Items(u) pointing at the next new row; Label31 shows the
                ' running row count.
                u = u + 1
                ck = ck + 1
                Label31.Text = u
            End While
            reader.Close()
        Catch ex As Exception
        Finally
            reader.Close()
        End Try

        ' finishedstock is searched only when rawstock returned no row, so a piece held in both
        ' tables is taken from rawstock.
        If Not rstmp Then
            Dim objfs As Object
            objfs = "select * from finishedstock where baleno= @baleno and instock='1'"

            Dim swf As MySqlCommand
            swf = New MySqlCommand(objfs, con)
            swf.Parameters.AddWithValue("@baleno", bleno)
            ck = 0
            Dim reader16 As MySqlDataReader
            reader16 = swf.ExecuteReader
            Try
                While reader16.Read
                    stor_tbl = "finishedstock"
                    rstmp = True
                    ListView1.Items.Add(reader16.GetString(1))
                    ListView1.Items(u).SubItems.Add(reader16.GetString(0))
                    ListView1.Items(u).SubItems.Add(reader16.GetString(2))
                    ListView1.Items(u).SubItems.Add(reader16.GetString(3))
                    ListView1.Items(u).SubItems.Add(reader16.GetString(5))
                    ListView1.Items(u).SubItems.Add(reader16.GetString(4))
                    If ksz <> Nothing Or ksz <> "" Then
                        ' Unlike the rawstock branch, TextBox3 shows ksz here only when Checkbox1
                        ' is checked.
                        If Checkbox1.Checked Then
                            TextBox3.Text = ksz
                        End If
                        ListView1.Items(u).SubItems.Add(ksz)
                    Else
                        If stndsiz.Checked Then
                            TextBox3.Text = reader16.GetString(4)
                        End If
                        ListView1.Items(u).SubItems.Add(reader16.GetString(4))
                    End If
                    '' area calculation ''
                    Dim siztyp1 As String
                    If reader16.GetValue(8) = "Meter" Or reader16.GetValue(8) = "M" Then
                        siztyp1 = "Meter"
                        calculateArea(ksz, "Meter")
                    ElseIf reader16.GetValue(8) = "Feet" Or reader16.GetValue(8) = "F" Then
                        siztyp1 = "Feet"
                        calculateArea(ksz, "Feet")
                    ElseIf reader16.GetValue(8) = "Yard" Or reader16.GetValue(8) = "Y" Then
                        siztyp1 = "Yard"
                        calculateArea(ksz, "Yard")
                    End If
                    '' area calculation ''
                    ListView1.Items(u).SubItems.Add(Format(cAREA, "0.00"))
                    ListView1.Items(u).SubItems.Add(rt)
                    ListView1.Items(u).SubItems.Add(reader16.GetString(10))

                    If Not CheckBox2.Checked Then
                        ListView1.Items(u).SubItems.Add(reader16.GetString(8))
                    Else
                        ListView1.Items(u).SubItems.Add(reader16.GetString(8))
                    End If
                    ListView1.Items(u).SubItems.Add("finishedstock")
                    ListView1.Items(u).SubItems.Add("-")
                    ListView1.Items(u).SubItems.Add(reader16.GetValue(12))
                    siztyp1 = ""
                    tr = 1
                    u = u + 1
                    ck = ck + 1
                    Label31.Text = u
                End While
                reader16.Close()
            Catch ex As Exception
            Finally
                reader16.Close()
            End Try

        End If

        ' ck is non-zero when rawstock or finishedstock supplied at least one row; otherwise the
        ' piece is looked up in tempstock below.
        If ck <> 0 Then
            Dim srate As String
            Try

                Dim v As Integer = ListView1.Items.Count
                Dim rstr As String
                ' This branch picks the rate table by FinsrRat and reads the ratein unit from
                ' column 3 or 4. The tempstock branch picks it by CheckBox2 and reads the ratein
                ' column too. If several rate rows match, the last one read wins.
                If Not FinsrRat.Checked Then
                    rstr = "select * from finishingrate where qulty=@qulty and fintype=@fintype "
                Else
                    rstr = "select * from finisherrate where quality=@qulty and fid=@fid and fintype=@fintype "
                End If


                Dim sq As MySqlCommand
                sq = New MySqlCommand(rstr, con)
                ' u - 1 is the last added row, so only that row's quality (cell 2) selects the
                ' rate and only that row is rate-adjusted; v - 1 below is the same row.
                sq.Parameters.AddWithValue("@qulty", ListView1.Items(u - 1).SubItems(2).Text)
                sq.Parameters.AddWithValue("@fid", cmbFinId.Text)
                ' When fi_type is Nothing, an empty string is passed instead, so the query still
                ' runs but matches only rows with an empty fintype.
                sq.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                Dim reader2 As MySqlDataReader
                reader2 = sq.ExecuteReader
                While reader2.Read
                    If Not FinsrRat.Checked Then
                        srate = reader2.GetString(3)
                    Else
                        srate = reader2.GetString(4)
                    End If
                End While
                reader2.Close()
                If srate <> Nothing Or srate <> "" Then
                    ' When a rate is found, the area is computed again from the size in column 6
                    ' in the rate's unit and replaces the value in column 7 of the last row.
                    calculateArea(ListView1.Items(u - 1).SubItems(6).Text, unitName(srate)) ''area calculation here''
                    ListView1.Items(v - 1).SubItems(7).Text = Format(cAREA, "0.00")

                    If Not CheckBox2.Checked Then
                        ListView1.Items(v - 1).SubItems(10).Text = srate
                    Else
                        ListView1.Items(v - 1).SubItems(10).Text = srate
                    End If

                End If
            Catch ex As Exception

            End Try
            ' Any failure in the rate lookup is swallowed, and the row keeps the area and unit it
            ' was added with. The total is then rebuilt over every row, not only the new one.
            For i As Integer = 0 To ListView1.Items.Count - 1

                ' Each cell 7 text is implicitly converted to Decimal, so every row must hold a
                ' numeric area. For example, "12.50" + "3.00" gives 15.5, which this branch shows
                ' unformatted.
                usum = usum + ListView1.Items(i).SubItems(7).Text

            Next
            Label36.Text = usum
            ' Clearing ksz and resetting rt keeps the next piece from inheriting this piece's size
            ' override and rate.
            ksz = ""
            rt = "0.00"
            Return True
        Else
            ' Last resort: tempstock rows. ry records whether any row was read, and t8, t10 and
            ' t12 carry the unit, column 10 and column 12 of the last row past the loop.
            Dim ry As Boolean = False
            Dim objfs As Object
            objfs = "select * from tempstock where instock='1' and baleno=@baleno"

            Dim swf As MySqlCommand
            swf = New MySqlCommand(objfs, con)
            swf.Parameters.AddWithValue("@baleno", bleno)
            ck = 0

            Dim reader16 As MySqlDataReader
            Dim t8 As String = ""
            Dim t10 As String = ""
            Dim t12 As Object = Nothing
            reader16 = swf.ExecuteReader
            Try
            While reader16.Read
                stor_tbl = "tempstock"
                ry = True
                t8 = reader16.GetString(8)
                t10 = reader16.GetString(10)
                t12 = reader16.GetValue(12)
                ListView1.Items.Add(reader16.GetString(1))
                ListView1.Items(u).SubItems.Add(reader16.GetString(0))
                ListView1.Items(u).SubItems.Add(reader16.GetString(2))
                ListView1.Items(u).SubItems.Add(reader16.GetString(3))
                ListView1.Items(u).SubItems.Add(reader16.GetString(5))
                ''''stamdard size kept here for selected piece and extracted in the fin issue , if else filed ----
                Dim stdr As MySqlDataReader
                Try
                    ' The standard size comes from rawstock over the second connection con1, so
                    ' con's open tempstock reader is not disturbed.
                    con1.Open()
                    Dim stdsz As Object
                    stdsz = "select distinct(siz) from rawstock where baleno=@baleno"
                    Dim std As MySqlCommand
                    std = New MySqlCommand(stdsz, con1)
                    std.Parameters.AddWithValue("@baleno", bleno)
                    stdr = std.ExecuteReader


                    ' The loop exits after the first read, so the first distinct siz is used. When
                    ' rawstock has no such piece, GetString throws, and the Catch puts tempstock
                    ' column 4 in cell 5 instead.
                    While stdr.Read
                        Exit While
                    End While
                    ListView1.Items(u).SubItems.Add(stdr.GetString(0))
                    stdr.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView1.Items(u).SubItems.Add(reader16.GetString(4))
                    stdr.Close()
                    con1.Close()

                End Try
                If ksz <> Nothing Or ksz <> "" Then
                    If Checkbox1.Checked Then
                        TextBox3.Text = ksz
                    End If
                    ListView1.Items(u).SubItems.Add(ksz)
                Else
                    If stndsiz.Checked Then
                        TextBox3.Text = reader16.GetString(4)
                    End If
                    ListView1.Items(u).SubItems.Add(reader16.GetString(4))
                End If
            End While
            ' The area, rate, column 10, unit, source and column 12 cells are added once after the
            ' loop, to item u, using the last row's values; u advances by one however many rows
            ' were read.
            If ry Then
                Dim siztyp As String
                siztyp = ""
                siztyp = t8
                siztyp = Trim(siztyp)
                If siztyp = "Meter" Or siztyp = "M" Then
                    siztyp = "Meter"
                    calculateArea(ksz, "Meter") ''Area Calculation func()
                ElseIf siztyp = "Feet" Or siztyp = "F" Then
                    siztyp = "Feet"
                    calculateArea(ksz, "Feet")
                ElseIf siztyp = "Yard" Or siztyp = "Y" Then
                    siztyp = "Yard"
                    calculateArea(ksz, "Yard")
                End If
                ListView1.Items(u).SubItems.Add(Format(cAREA, "0.00"))
                ListView1.Items(u).SubItems.Add(rt)
                ListView1.Items(u).SubItems.Add(t10)

                If Not CheckBox2.Checked Then
                    ListView1.Items(u).SubItems.Add(t8)
                Else
                    ListView1.Items(u).SubItems.Add(t8)
                End If
                ListView1.Items(u).SubItems.Add("tempstock")
                ListView1.Items(u).SubItems.Add("-")
                ListView1.Items(u).SubItems.Add(t12)


                siztyp = ""
                ck = ck + 1
                u = u + 1
                tr = 1
                Label31.Text = u
            End If
            Finally
            ' This Try has no Catch, so an error while reading tempstock leaves fin_issue after
            ' the reader is closed.
            reader16.Close()
            End Try

            If ck <> 0 Then
                Dim srate As String
                Try
                    Dim v As Integer = ListView1.Items.Count
                    Dim rstr As String
                    If Not CheckBox2.Checked Then
                        rstr = "select ratein from finishingrate where qulty=@qulty and fintype=@fintype "
                    Else
                        rstr = "select * from finisherrate where quality=@qulty and fid=@fid and fintype=@fintype "
                    End If


                    Dim sq As MySqlCommand
                    sq = New MySqlCommand(rstr, con)
                    sq.Parameters.AddWithValue("@qulty", ListView1.Items(u - 1).SubItems(2).Text)
                    sq.Parameters.AddWithValue("@fid", cmbFinId.Text)
                    sq.Parameters.AddWithValue("@fintype", If(fi_type, ""))
                    Dim reader2 As MySqlDataReader
                    reader2 = sq.ExecuteReader
                    While reader2.Read
                        If Not CheckBox2.Checked Then
                            srate = reader2.GetString(0)
                        Else
                            srate = reader2.GetString(4)
                        End If
                    End While
                    reader2.Close()
                    ' Here an empty or missing rate skips the adjustment, and the total below is
                    ' formatted to two decimals.
                    If srate <> "" Then
                        calculateArea(ListView1.Items(u - 1).SubItems(6).Text, unitName(srate)) ''area calculation here''
                        ListView1.Items(v - 1).SubItems(7).Text = Format(cAREA, "0.00")
                        ListView1.Items(v - 1).SubItems(10).Text = srate
                    End If
                Catch ex As Exception

                End Try

                For i As Integer = 0 To ListView1.Items.Count - 1

                    usum = usum + ListView1.Items(i).SubItems(7).Text

                Next
                Label36.Text = Format(usum, "0.00")
                ksz = ""
                rt = "0.00"
                Return True
            Else
                ' tr stays 0 only when no table produced a row. Otherwise the function ends
                ' without an explicit Return and yields the False set at the start.
                If tr = 0 Then
                    MsgBox("This Carpet No.Does Not Exists !", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, Nothing)
                    ComboBox1.Focus()
                    Return False
                Else

                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' Normalises a unit code or name for calculateArea. For example, " F " gives "Feet" and "I"
    ''' gives "Inch", while anything else comes back trimmed, unchanged.
    ''' </summary>
    Private Function unitName(ByVal s As String) As String
        Select Case Trim(s)
            Case "M", "Meter" : Return "Meter"
            Case "F", "Feet" : Return "Feet"
            Case "Y", "Yard" : Return "Yard"
            Case "P", "Piece" : Return "Piece"
            Case "I", "Inch" : Return "Inch"
        End Select
        Return Trim(s)
    End Function

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Returns False on every path, because it never assigns a result. Its only effect is to refill
    ''' lishMain or to hand off to sort_data_listview.
    ''' </summary>
    Public Function sortdata() As Boolean
        Dim fi As New List(Of String)
        Dim sdat As MySqlDataReader
        '''''
        If sb.Text = "Date" Then
            ''apply sort accoding to ''
            sort_data_listview()
            ' A "Date" choice never reaches the recdat mapping below, because it leaves here
            ' first.
            Exit Function
        End If
        lishMain.Items.Clear()
        Dim tmp As String
        Dim ij As Integer

        ' Maps the display choice in sb to a column name. Identifiers cannot be bound as
        ' parameters, so the name is spliced into the SQL text.
        If sb.Text = "Quality" Then
            tmp = "quality"
        ElseIf sb.Text = "Colour" Then
            tmp = "color"
        ElseIf sb.Text = "Design" Then
            tmp = "design"
        ElseIf sb.Text = "Size" Then
            tmp = "siz"
        ElseIf sb.Text = "OS No" Then
            tmp = "osno"
        ElseIf sb.Text = "Date" Then
            tmp = "recdat"
        ElseIf sb.Text = "C.No" Then
            tmp = "baleno"
        End If
        con.Close()
        con.Open()
        Dim str As Object
        Try
            Dim ddy As MySqlCommand
            ' If sb holds none of the listed choices, tmp stays Nothing and the ORDER BY clause is
            ' empty. The query then fails, the exception is swallowed, and lishMain stays cleared.
            str = "select * from " & tablName & " where instock='1' order by " & tmp & " "
            ddy = New MySqlCommand(str, con)
            sdat = ddy.ExecuteReader
            Dim siztyp As String
            Dim tmp1 As String
            While sdat.Read
                ' Only single-letter unit codes are recognised here, unlike fin_issue, which also
                ' accepts full names such as "Meter".
                tmp1 = CStr(sdat.GetValue(8))
                tmp1 = tmp1.Trim()

                lishMain.Items.Add(sdat.GetString(1))
                ' ij starts at 0 and rises with each added item, so it always indexes the row just
                ' added.
                lishMain.Items(ij).SubItems.Add(sdat.GetString(0))
                lishMain.Items(ij).SubItems.Add(sdat.GetString(2))
                lishMain.Items(ij).SubItems.Add(sdat.GetString(3))
                lishMain.Items(ij).SubItems.Add(sdat.GetString(5))
                lishMain.Items(ij).SubItems.Add(sdat.GetString(4))
                If tmp1 = "M" Then
                    siztyp = "Meter"
                    calculateArea(sdat.GetValue(4), "Meter")
                ElseIf tmp1 = "F" Then
                    siztyp = "Feet"
                    calculateArea(sdat.GetValue(4), "Feet")
                ElseIf tmp1 = "I" Then
                    siztyp = "Inch"
                    calculateArea(sdat.GetValue(4), "Inch")
                ElseIf tmp1 = "P" Then
                    siztyp = "Piece"
                    calculateArea(sdat.GetValue(4), "Piece")
                ElseIf tmp1 = "Y" Then
                    siztyp = "Yard"
                    calculateArea(sdat.GetValue(4), "Yard")
                Else
                    ' An unrecognised unit blanks cAREA, so the row does not show the area
                    ' computed for the previous row.
                    cAREA = Nothing
                End If
                ' Row layout here is 0 = column 1, 1 = column 0, 2 to 4 = columns 2, 3, 5, 5 =
                ' size, 6 = area, 7 = column 10, 8 = unit code.
                lishMain.Items(ij).SubItems.Add(cAREA)
                lishMain.Items(ij).SubItems.Add(sdat.GetString(10))
                lishMain.Items(ij).SubItems.Add(tmp1)
                siztyp = ""
                ij = ij + 1
            End While
            sdat.Close()
        Catch ex As Exception

        Finally

        End Try
    End Function

End Class
