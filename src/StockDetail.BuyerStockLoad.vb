' Fills the lst list view with in-stock carpets for one order (cmbosno) or for every order of the
' buyer in cmbbyrcod. Each row shown is also copied into the sortcarpetstring table, falling back
' to sortcarpetint when that insert fails. show_buyerdata first empties both tables. For each
' order it then reads finishedstock through con, while size lookups and inserts go through con1,
' because a MySQL connection allows only one open data reader at a time. With CheckBox4 set,
' finishingstock rows are appended the same way, read through con1 and inserted through con2, and
' every row's area from calculateArea is summed into Label4.
Imports MySql.Data.MySqlClient

Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lst and both sort tables from scratch on each call, and expects con to be open
    ''' already, since its commands run here without it being opened.
    ''' </summary>
    Public Function show_buyerdata()

        Dim str, sizespec, tempsz As String
        Dim cmd, cmd2 As New MySqlCommand, dr As MySqlDataReader
        Dim totarea, totalstd As Decimal
        Dim c1 As Integer
        Dim c, c2 As Integer
        ' Order numbers to process, filled once and then walked in order by the outer loop.
        Dim al_oscode As New List(Of String)

        lst.Items.Clear()

        ' An empty order box means every order of the buyer, taken distinct and sorted by osno;
        ' otherwise only the typed order number is used.
        If cmbosno.Text = "" Then
            Dim strtemp As String
            strtemp = "select distinct(osno) from ordersheet where buyercode=@buyercode order by osno "
            cmd = New MySqlCommand(strtemp, con)
            cmd.Parameters.AddWithValue("@buyercode", cmbbyrcod.Text)
            dr = cmd.ExecuteReader
            While (dr.Read())
                al_oscode.Add(dr.GetString(0))
            End While
            dr.Close()
        Else
            al_oscode.Add(cmbosno.Text)
        End If

        ' Both staging tables are emptied before any reading, so rows from a previous call never
        ' mix with this run.
        str = "delete from sortcarpetstring"
        cmd2 = New MySqlCommand(str, con)
        cmd2.ExecuteNonQuery()
        str = "delete from sortcarpetint"
        cmd2 = New MySqlCommand(str, con)
        cmd2.ExecuteNonQuery()

        ' con1 is closed here so each later con1.Open() starts from a closed connection; opening
        ' an already open connection throws.
        con1.Close()
        Label15.Text = "Starting Data Transfer..."

        Dim mainmaterial As String
        sizespec = ""
        totarea = 0
        totalstd = 0

        For p = 0 To al_oscode.Count - 1
            str = "select * from finishedstock where instock='1' and osno=@osno order by quality"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@osno", al_oscode(p))
            dr = cmd.ExecuteReader
            Try
            While (dr.Read)

                ' With sbd checked, the row's column 11 must pass CheckGreaterMonth against both
                ' dfrm and dto. Otherwise the row is skipped entirely: no insert, no list line and
                ' no area.
                If sbd.Checked = True Then
                    Dim checkdate As String
                    checkdate = dr.GetValue(11)
                    If (CheckGreaterMonth(dfrm.Text, checkdate) And CheckGreaterMonth(checkdate, dto.Text)) = False Then
                        Continue While
                    End If
                End If

                mainmaterial = ""

                ' With CheckBox1, the size shown and stored is the finishing value from
                ' sizesetting for this row's column 4. The loop keeps the last row returned, and
                ' column 4 itself is used when nothing comes back or the lookup throws.
                If CheckBox1.Checked = True Then
                    Dim dr1 As MySqlDataReader
                    Try
                        sizespec = Nothing
                        Dim cmd4 As MySqlCommand, scmd As String
                        con1.Open()
                        scmd = "Select distinct(finishing) from sizesetting where ms=@ms"
                        cmd4 = New MySqlCommand(scmd, con1)
                        cmd4.Parameters.AddWithValue("@ms", dr.GetString(4))
                        dr1 = cmd4.ExecuteReader
                        While dr1.Read()
                            sizespec = dr1.GetString(0)
                        End While
                        dr1.Close()
                        con1.Close()
                    Catch ex As Exception
                        If dr1 IsNot Nothing Then dr1.Close()
                        con1.Close()
                        sizespec = dr.GetString(4)
                    End Try
                    If sizespec = Nothing Then
                        sizespec = dr.GetString(4)
                    End If
                End If
                ' mainmaterial takes the first msize (when CheckBox2 or radfeet is checked) or the
                ' first ysize from sizescale for column 4. It falls back to column 4 when nothing
                ' matches or any step throws.
                Try
                    mainmaterial = Nothing
                    Dim cmd1 As MySqlCommand, dr1 As MySqlDataReader, str1 As String
                    con1.Open()
                    If CheckBox2.Checked = True Then
                        str1 = "Select distinct(msize) from sizescale where fsize=@fsize"
                    ElseIf radfeet.Checked = True Then
                        str1 = "Select distinct(msize) from sizescale where fsize=@fsize"
                    Else
                        str1 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                    End If

                    cmd1 = New MySqlCommand(str1, con1)
                    cmd1.Parameters.AddWithValue("@fsize", dr.GetString(4))
                    dr1 = cmd1.ExecuteReader
                    While dr1.Read()
                        mainmaterial = dr1.GetString(0)
                        Exit While
                    End While
                    dr1.Close()
                    con1.Close()
                    ' With CheckBox2, the leading number of the found size decides whether to swap
                    ' in the ysize. For example, "9.0x12.0" gives c = 9, so with radfeet nothing
                    ' changes, while without radfeet 9 <= 28 triggers the ysize lookup.
                    If CheckBox2.Checked = True Then
                        If mainmaterial <> "" Then
                            tempsz = mainmaterial

                            ' If the string has no '.', 'X' or 'x', c keeps its value from an
                            ' earlier row, which is 0 before any row sets it.
                            For c1 = 1 To tempsz.Length
                                If Mid(tempsz, c1, 1) = "." Or Mid(tempsz, c1, 1) = "X" Or Mid(tempsz, c1, 1) = "x" Then
                                    c = Trim(Mid(tempsz, 1, (c1 - 1)))
                                    Exit For
                                End If
                            Next
                            tempsz = ""
                            If radfeet.Checked Then
                                If c >= 28 Then
                                    con1.Open()
                                    Dim cmd3 As MySqlCommand, dr2 As MySqlDataReader, str3 As String
                                    str3 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                    cmd3 = New MySqlCommand(str3, con1)
                                    cmd3.Parameters.AddWithValue("@fsize", dr.GetString(4))
                                    dr2 = cmd3.ExecuteReader
                                    While dr2.Read()
                                        tempsz = dr2.GetString(0)
                                        Exit While
                                    End While
                                    dr2.Close()
                                    con1.Close()
                                End If
                            Else
                                If c <= 28 Then
                                    con1.Open()
                                    Dim cmd3 As MySqlCommand, dr2 As MySqlDataReader, str3 As String
                                    str3 = "Select distinct(ysize) from sizescale where fsize=@fsize"
                                    cmd3 = New MySqlCommand(str3, con1)
                                    cmd3.Parameters.AddWithValue("@fsize", dr.GetString(4))
                                    dr2 = cmd3.ExecuteReader
                                    While dr2.Read()
                                        tempsz = dr2.GetString(0)
                                        Exit While
                                    End While
                                    dr2.Close()
                                    con1.Close()
                                End If
                            End If
                        End If
                        ' An empty or missing ysize keeps the msize already found.
                        If tempsz <> "" Then
                            mainmaterial = tempsz
                        End If
                    End If

                    If mainmaterial = Nothing Then
                        mainmaterial = dr.GetString(4)
                    End If
                Catch ex As Exception
                    con1.Close()
                    mainmaterial = dr.GetString(4)
                End Try
                con1.Open()

                Try
                    ' Written through con1 because the reader on con is still open. @v0..@v8 hold,
                    ' in order: column 1, the size (sizespec or column 4), columns 2, 3, 5 and 0,
                    ' a "-", column 11 and mainmaterial.
                    str = "insert into sortcarpetstring values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8)"
                    cmd2 = New MySqlCommand(str, con1)
                    If CheckBox1.Checked = True Then
                        AddValueParams(cmd2, dr.GetValue(1), sizespec, dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), mainmaterial)
                    Else
                        AddValueParams(cmd2, dr.GetValue(1), dr.GetValue(4), dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), mainmaterial)
                    End If

                    cmd2.ExecuteNonQuery()
                Catch ex As Exception
                    ' Any failure of the sortcarpetstring insert retries the same nine values into
                    ' sortcarpetint on a reopened con1. A failure there ends the method, with the
                    ' outer Finally closing the reader and con1.
                    con1.Close()
                    con1.Open()
                    str = "insert into sortcarpetint values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8)"
                    cmd2 = New MySqlCommand(str, con1)
                    If CheckBox1.Checked = True Then
                        AddValueParams(cmd2, dr.GetValue(1), sizespec, dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), mainmaterial)
                    Else
                        AddValueParams(cmd2, dr.GetValue(1), dr.GetValue(4), dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), mainmaterial)
                    End If

                    cmd2.ExecuteNonQuery()
                End Try
                con1.Close()

                ' Each list row has ten cells: column 1, columns 2, 3 and 5, the size, the area,
                ' column 0, column 11, "-" and mainmaterial. Every even-numbered row is shaded
                ' WhiteSmoke.
                lst.Items.Add(dr.GetValue(1))
                If lst.Items.Count Mod 2 = 0 Then
                    lst.Items(lst.Items.Count - 1).BackColor = Color.WhiteSmoke
                Else
                    lst.Items(lst.Items.Count - 1).BackColor = Color.White
                End If
                lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(2))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(3))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(5))
                If CheckBox1.Checked = True Then
                    lst.Items(lst.Items.Count - 1).SubItems.Add(sizespec)
                Else
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(4))
                End If

                tempsz = ""

                If CheckBox1.Checked = True Then
                    tempsz = sizespec
                Else
                    tempsz = dr.GetValue(4)
                End If
                ' The number before the first '.', 'X' or 'x' picks the unit: "5x8" gives 5, so
                ' "Feet", and "170x240" gives 170, so "Meter". Without a separator, c2 keeps the
                ' previous row's value, and a non-numeric prefix throws on the Integer conversion.
                For y = 1 To tempsz.Length
                    If Mid(tempsz, y, 1) = "." Or Mid(tempsz, y, 1) = "X" Or Mid(tempsz, y, 1) = "x" Then
                        c2 = Trim(Mid(tempsz, 1, (y - 1)))
                        Exit For
                    End If
                Next

                If c2 <= 28 Then
                    calculateArea(tempsz, "Feet")
                Else
                    calculateArea(tempsz, "Meter")
                End If

                ' calculateArea leaves its result in cAREA. It is shown, added to totarea and
                ' reset to 0 so the next row starts from zero.
                lst.Items(lst.Items.Count - 1).SubItems.Add(cAREA)


                lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(0))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(11))
                lst.Items(lst.Items.Count - 1).SubItems.Add("-")
                lst.Items(lst.Items.Count - 1).SubItems.Add(mainmaterial)

                totarea = totarea + cAREA
                cAREA = 0

                Label15.Text = "Transfering Data... " & lst.Items.Count
                Label4.Text = "Total Pcs. : " & lst.Items.Count & ",     Actual Area : " & Format(totarea, "0.00") & "&(), " & "    Standerd Area : " & Format(totalstd, "0.00") & " ()"

            End While
            Finally
            ' Runs even when a row throws; closing dr frees con for the next order's query.
            dr.Close()
            con1.Close()
            End Try
            Dim strfin As String

            ' CheckBox4 appends finishingstock rows for the same order after the finished ones.
            ' They are read on con1, which is closed and free at this point, so each of their
            ' inserts opens con2 instead.
            If CheckBox4.Checked = True Then
                con1.Open()


                strfin = "select * from finishingstock where instock='1' and osno=@osno order by quality"
                cmd2 = New MySqlCommand(strfin, con1)
                cmd2.Parameters.AddWithValue("@osno", al_oscode(p))
                dr = cmd2.ExecuteReader
                Try
                While (dr.Read)
                    ' Same ten cells as for finished stock, but size and material both come
                    ' straight from column 4 with no lookups, and even rows are LightBlue rather
                    ' than WhiteSmoke.
                    lst.Items.Add(dr.GetValue(1))
                    If lst.Items.Count Mod 2 = 0 Then
                        lst.Items(lst.Items.Count - 1).BackColor = Color.LightBlue
                    Else
                        lst.Items(lst.Items.Count - 1).BackColor = Color.White
                    End If
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(2))
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(3))
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(5))
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(4))

                    Dim addsizespec As String
                    addsizespec = ""
                    addsizespec = dr.GetValue(4)
                    ' newnumber has no initializer, so in VB it keeps the previous iteration's
                    ' value when a size has no separator.
                    Dim newnumber As Integer
                    For y = 1 To addsizespec.Length
                        If Mid(addsizespec, y, 1) = "." Or Mid(addsizespec, y, 1) = "X" Or Mid(addsizespec, y, 1) = "x" Then
                            newnumber = Trim(Mid(addsizespec, 1, (y - 1)))
                            Exit For
                        End If
                    Next

                    If newnumber <= 28 Then
                        calculateArea(addsizespec, "Feet")
                    Else
                        calculateArea(addsizespec, "Meter")
                    End If

                    lst.Items(lst.Items.Count - 1).SubItems.Add(cAREA)


                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(0))
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(11))
                    lst.Items(lst.Items.Count - 1).SubItems.Add("-")
                    lst.Items(lst.Items.Count - 1).SubItems.Add(dr.GetValue(4))

                    ' Both branches pass column 4 as size and material. If the insert fails, con2
                    ' is closed and the loop goes on; nothing is written to sortcarpetint, while
                    ' the row stays in the list and in the totals.
                    con2.Open()
                    Try
                        Dim str2 As String

                        str2 = "insert into sortcarpetstring values(@v0,@v1,@v2,@v3,@v4,@v5,@v6,@v7,@v8)"
                        Dim cmd3 As New MySqlCommand(str2, con2)
                        If CheckBox1.Checked = True Then
                            AddValueParams(cmd3, dr.GetValue(1), dr.GetValue(4), dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), dr.GetValue(4))
                        Else
                            AddValueParams(cmd3, dr.GetValue(1), dr.GetValue(4), dr.GetValue(2), dr.GetValue(3), dr.GetValue(5), dr.GetValue(0), "-", dr.GetValue(11), dr.GetValue(4))
                        End If

                        cmd3.ExecuteNonQuery()
                        con2.Close()
                    Catch ex As Exception
                        con2.Close()
                    End Try

                    totarea = totarea + cAREA
                    cAREA = 0
                    Label4.Text = "Total Pcs. : " & lst.Items.Count & ",     Actual Area : " & Format(totarea, "0.00") & "&(), " & "    Standerd Area : " & Format(totalstd, "0.00") & " ()"
                End While
                Finally
                dr.Close()
                con1.Close()
                End Try
            End If

        Next

        ' The status label is hidden and the list shown only after every order has been processed.
        Label15.Text = ""
        Label15.Visible = False
        lst.Visible = True

    End Function

    Private Sub AddValueParams(ByVal command As MySqlCommand, ByVal ParamArray values() As Object)
        For i As Integer = 0 To values.Length - 1
            command.Parameters.AddWithValue("@v" & i, "" & values(i))
        Next
    End Sub

End Class
