' Lists in-stock rows from a chosen stock table, loads bale numbers into two combo boxes, and
' resolves a carpet's size and finishing rate. stockTables takes the table from the listFin
' selection and the filter values from four combo boxes. It then fills lishMain with one row per
' stock record and keeps column 11 of each record in dat. ras looks up a bale first in rawstock
' and then in finishedstock, maps its size through sizesetting, and reads a rate for the current
' fi_type, asking the user for one when none is stored. The methods share the form-level
' connection con and fields such as tablName, ksz, rt, fill_rate and rate_found.
Imports System.Data.OleDb
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components


Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    Public Function stockTables() As Boolean
        Dim qr As String
        Dim ord As Boolean
        Dim i As Integer

        lishMain.Items.Clear()

        dat.Clear()
        ' When several entries are selected, the last recognised one sets tablName. If no entry
        ' text matches, tablName keeps whatever value it held before.
        index = listFin.SelectedIndices

        For Each ind In index


            If listFin.Items(ind).Text = "Raw Stock" Then
                tablName = "rawstock"
            ElseIf listFin.Items(ind).Text = "Temp Stock" Then
                tablName = "tempstock"
            ElseIf listFin.Items(ind).Text = "Finished Stock" Then
                tablName = "finishedstock"
            ElseIf listFin.Items(ind).Text = "Finishing Stock" Then
                tablName = "finishingstock"

            End If

        Next
        ' The connection is closed before it is opened, so it is always freshly opened here
        ' whatever state an earlier call left it in.
        con.Close()
        con.Open()

        ' RadioButton7 turns on filtered mode. Otherwise every in-stock row of the table is
        ' listed.
        If RadioButton7.Checked = True Then


            Try
                ' ComboBox9, ComboBox12, ComboBox11 and ComboBox10 feed @quality, @design, @color
                ' and @siz. Each of the 16 filled/empty combinations has its own branch, and only
                ' the non-empty boxes become conditions. For example, quality "Q1" and a size with
                ' design and color blank selects the quality-and-size query.
                If ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where quality=@quality and design=@design and color=@color and siz=@siz and instock=1"

                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where quality=@quality and design=@design and color=@color and instock=1"

                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where quality=@quality and design=@design  and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where quality=@quality and design=@design and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where quality=@quality and color=@color and instock=1"
                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where design=@design and color=@color and siz=@siz and instock=1"

                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where color=@color and siz=@siz and instock=1"

                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where design=@design and color=@color and instock=1"


                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where design=@design and siz=@siz and instock=1"
                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where quality=@quality and color=@color and siz=@siz and instock=1"

                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where quality=@quality and siz=@siz and instock=1"


                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text <> "" Then


                    qr = "select * from " & tablName & " where  siz=@siz and instock=1"


                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text <> "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where color=@color and instock=1"


                ElseIf ComboBox9.Text = "" And ComboBox12.Text <> "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where design=@design and instock=1"


                ElseIf ComboBox9.Text <> "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then


                    qr = "select * from " & tablName & " where quality=@quality and instock=1"


                ElseIf ComboBox9.Text = "" And ComboBox12.Text = "" And ComboBox11.Text = "" And ComboBox10.Text = "" Then


                    ' With all four filter boxes blank, the rows are filtered by the order sheet
                    ' number instead.
                    qr = "select * from " & tablName & " where osno=@osno and instock=1"



                End If

            Catch ex As Exception

                MsgBox("Please Select Quality,Design,Color,Size or Only Quality or Only Design or Only Color or Only Size ")

            End Try

        Else

            ' Unfiltered mode compares instock with the string '1' rather than the number used in
            ' the filtered queries.
            qr = "select * from " & tablName & " where instock='1'"

        End If


        Dim cmd1_1 As MySqlCommand
        Dim dr1_1 As MySqlDataReader

        ' All five parameters are bound every time, so whichever query shape was built above finds
        ' the placeholders it uses.
        cmd1_1 = New MySqlCommand(qr, con)
        cmd1_1.Parameters.AddWithValue("@quality", ComboBox9.Text)
        cmd1_1.Parameters.AddWithValue("@design", ComboBox12.Text)
        cmd1_1.Parameters.AddWithValue("@color", ComboBox11.Text)
        cmd1_1.Parameters.AddWithValue("@siz", ComboBox10.Text)
        cmd1_1.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        dr1_1 = cmd1_1.ExecuteReader

        Try

            Do While dr1_1.Read
                Dim barea As String

                ' dat receives one entry per listed row in the same order. Because lishMain was
                ' cleared and i starts at 0, dat(i) lines up with lishMain.Items(i).
                dat.Add(dr1_1.GetString(11))
                lishMain.Items.Add(dr1_1.GetString(1))
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(0))
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(2))
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(3))
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(5))


                ' Temp stock rows take their size from rawstock by the same bale number. The loop
                ' exits after the first Read, so only the first matching size is used. If there is
                ' no match, GetString fails and the catch falls back to the row's own column 4.
                If tablName = "tempstock" Then
                    Try
                        con2.Open()
                        Dim s1 = "select distinct(siz) from rawstock where baleno=@baleno"
                        Dim cmd2_2 As New MySqlCommand(s1, con2)
                        cmd2_2.Parameters.AddWithValue("@baleno", dr1_1.GetString(1))
                        Dim dr2_2 As MySqlDataReader
                        dr2_2 = cmd2_2.ExecuteReader
                        Do While dr2_2.Read
                            Exit Do
                        Loop
                        lishMain.Items(i).SubItems.Add(dr2_2.GetString(0))
                        dr2_2.Close()
                        con2.Close()

                    Catch ex As Exception
                        lishMain.Items(i).SubItems.Add(dr1_1.GetString(4))
                        con2.Close()
                    End Try

                Else
                    lishMain.Items(i).SubItems.Add(dr1_1.GetString(4))
                End If


                ' Column 8 holds the unit, given either as a single letter or as a full word.
                ' calculateArea is passed column 4 and the unit name. For an unknown unit, cAREA
                ' is set to Nothing so the previous row's area is not repeated.
                If dr1_1.GetString(8) = "M" Or dr1_1.GetString(8) = "Meter" Then
                    barea = "Meter"
                    calculateArea(dr1_1.GetValue(4), "Meter")

                ElseIf dr1_1.GetString(8) = "F" Or dr1_1.GetString(8) = "Feet" Then
                    barea = "Feet"
                    calculateArea(dr1_1.GetValue(4), "Feet")

                ElseIf dr1_1.GetString(8) = "Y" Or dr1_1.GetString(8) = "Yard" Then
                    barea = "Yard"
                    calculateArea(dr1_1.GetValue(4), "Yard")

                ElseIf dr1_1.GetString(8) = "I" Or dr1_1.GetString(8) = "Inch" Then
                    barea = "Inch"
                    calculateArea(dr1_1.GetValue(4), "Inch")

                ElseIf dr1_1.GetString(8) = "P" Or dr1_1.GetString(8) = "Piece" Then
                    barea = "Piece"
                    calculateArea(dr1_1.GetValue(4), "Piece")

                Else
                    cAREA = Nothing
                End If

                ' The remaining columns are area, column 10, the raw unit text and column 12. i
                ' advances only after the whole row is built.
                lishMain.Items(i).SubItems.Add(cAREA)
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(10))
                lishMain.Items(i).SubItems.Add(dr1_1.GetString(8))
                lishMain.Items(i).SubItems.Add(dr1_1.GetValue(12))
                barea = ""
                i = i + 1
            Loop
            dr1_1.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dr1_1.Close()
        End Try
        Return ord

    End Function

    ''' <summary>
    ''' Fills ComboBox1 and ComboBox2, and their autocomplete sources, with column 1 of every
    ''' rawstock row. Any failure is silently ignored, leaving the boxes as far as they were filled.
    ''' </summary>
    Function lod_bleno()

        Dim qr As String
        Dim ord As Boolean


        Try


            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            con.Close()
            con.Open()

            qr = "select * from rawstock "

            Dim cmd1 As New MySqlCommand(qr, con)
            Dim dr1 As MySqlDataReader
            dr1 = cmd1.ExecuteReader

            Do While dr1.Read
                ComboBox1.Items.Add(dr1.GetString(1))
                ComboBox1.AutoCompleteCustomSource.Add(dr1.GetString(1))
                ComboBox2.Items.Add(dr1.GetString(1))
                ComboBox2.AutoCompleteCustomSource.Add(dr1.GetString(1))
            Loop
            dr1.Close()

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Returns False when no bale number is entered or a finishing record already exists. Otherwise
    ''' it returns True after setting ksz, TextBox3, rt and txtRate1.
    ''' </summary>
    Public Function ras() As Boolean
        Dim bleno As String
        ' ComboBox2 takes priority over ComboBox1. In VB an empty string equals Nothing, so both
        ' tests check the same thing.
        If ComboBox2.Text <> "" Or ComboBox2.Text <> Nothing Then
            bleno = ComboBox2.Text
        Else
            bleno = ComboBox1.Text
        End If

        If bleno = "" Then

            MsgBox("Please Remove This Carpet No. From List And Again Write Carpet No.")
            ComboBox1.Focus()
            Return False
        End If

        Dim cmd1_1 As New MySqlCommand, cmd10_10 As MySqlCommand
        Dim dr1_1, dr10_10 As MySqlDataReader
        Dim dbr As Boolean = False
        Dim sz, cin, sizz, bl_r As String
        sz = ""
        cin = ""
        bl_r = ""
        Dim qr As String
        Dim e As Integer = 0
        con.Close()
        con.Open()

        qr = "select * from rawstock where baleno= @baleno"
        cmd1_1 = New MySqlCommand(qr, con)
        cmd1_1.Parameters.AddWithValue("@baleno", bleno)
        dr1_1 = cmd1_1.ExecuteReader

        ' If several rawstock rows share the bale number, the last row's size (column 4), quality
        ' (column 2) and column 3 win. e records that rawstock had a match.
        Do While dr1_1.Read
            e = 1
            sz = dr1_1.GetString(4)
            cin = dr1_1.GetString(2)
            bl_r = dr1_1.GetString(3)

        Loop
        dr1_1.Close()
        ' finishedstock is searched only when rawstock had no row. If neither table matches, sz
        ' and cin stay empty.
        If e <> 1 Then
            qr = "select * from finishedstock where baleno= @baleno"
            cmd1_1 = New MySqlCommand(qr, con)
            cmd1_1.Parameters.AddWithValue("@baleno", bleno)
            dr1_1 = cmd1_1.ExecuteReader

            Do While dr1_1.Read
                e = 0
                sz = dr1_1.GetString(4)
                cin = dr1_1.GetString(2)
                bl_r = dr1_1.GetString(3)
            Loop
            dr1_1.Close()
        End If

        Dim qr2 As String = ""
        Dim dbr2 As Boolean = False
        Dim studar As Boolean


        ' With stndsiz checked, the stored size is used as is. Otherwise it is translated through
        ' sizesetting, matched on column khap when Checkbox1 is checked and on ms otherwise.
        If stndsiz.Checked = True Then
            ksz = (sz)
            TextBox3.Text = (sz)

        ElseIf stndsiz.Checked = False Then


            If sz <> Nothing Or sz <> "" Then
                If Checkbox1.Checked = True Then
                    qr2 = "select * from sizesetting where khap = @sz"
                Else
                    qr2 = "select * from sizesetting where ms=@sz"
                End If

                Dim cmd1_2 As New MySqlCommand(qr2, con)
                cmd1_2.Parameters.AddWithValue("@sz", sz)
                Dim dr1_2 As MySqlDataReader
                dr1_2 = cmd1_2.ExecuteReader
                Do While dr1_2.Read

                    ksz = ""
                    ' With CheckBox2 checked, ksz takes sizesetting column 2 and TextBox3 is left
                    ' unchanged. Otherwise both take column 3.
                    If CheckBox2.Checked = True Then
                        ksz = (dr1_2.GetString(2))
                        studar = True
                        If studar <> True Then
                            ksz = (sz)
                            TextBox3.Text = (sz)
                        End If
                    Else

                        ksz = (dr1_2.GetString(3))
                        TextBox3.Text = (dr1_2.GetString(3))
                    End If
                    dbr2 = True
                Loop
                ' When sizesetting has no row for the size, the raw size is used for both ksz and
                ' TextBox3.
                If dbr2 <> True Then
                    TextBox3.Text = (sz)
                    ksz = (sz)
                End If
                dr1_2.Close()
            End If

        End If


        '1135------Rate Reading Code---Start-------
        Dim dbr1 As Boolean = False
        Dim tfin As String = ""


        ' finishingtype maps the finishing name in fi_type to a table suffix, and "finishing" is
        ' prefixed to it. For example, a suffix "x" gives table finishingx. If no row matches,
        ' tfin stays empty.
        Dim qr1_1 As String = "select tablename from finishingtype where finishingname=@fintype"
        Dim cmd10 As New MySqlCommand(qr1_1, con)
        cmd10.Parameters.AddWithValue("@fintype", fi_type)
        Dim dr10 As MySqlDataReader
        dr10 = cmd10.ExecuteReader
        Do While dr10.Read
            tfin = "finishing" & (dr10.GetString(0))
        Loop
        dr10.Close()




        Dim qr11 As String


        Dim cmd100 As MySqlCommand = Nothing
        Dim dr101 As MySqlDataReader = Nothing

        ' Rate lookup runs only when CheckBox2 is unchecked. With it checked, the method returns
        ' True and leaves rt untouched.
        If CheckBox2.Checked = False Then
            Dim cms As Object = "select * from " & tfin & " where baleno=@baleno and id=@id "
            cmd10_10 = New MySqlCommand(cms, con)
            cmd10_10.Parameters.AddWithValue("@baleno", bleno)
            cmd10_10.Parameters.AddWithValue("@id", cmbFinId.Text)
            dr10_10 = cmd10_10.ExecuteReader

            ' Any existing row for this bale and finisher id in the finishing table counts as
            ' already finished. The rate is then zeroed and False is returned.
            Do While dr10_10.Read
                dbr1 = True
            Loop
            dr10_10.Close()

            If dbr1 = True Then
                rt = "0.00"
                fill_rate = "0.00"
                txtRate1.Text = "0.00"

                Return False

            Else
                rt = "0.00"

                ' FinsrRat switches between the general rate for the quality and finishing type
                ' (column 4) and the finisher-specific rate that also matches fid (column 3). If
                ' several rows match, the last one wins.
                If FinsrRat.Checked = False Then
                    qr11 = "select * from finishingrate where qulty=@quality and fintype=@fintype"
                Else

                    qr11 = "select * from finisherrate where quality=@quality and fid=@fid and fintype=@fintype"
                End If

                cmd100 = New MySqlCommand(qr11, con)
                cmd100.Parameters.AddWithValue("@quality", cin)
                cmd100.Parameters.AddWithValue("@fid", cmbFinId.Text)
                cmd100.Parameters.AddWithValue("@fintype", fi_type)
                dr101 = cmd100.ExecuteReader
                Do While dr101.Read
                    If FinsrRat.Checked = False Then
                        rt = dr101.GetString(4)
                        fill_rate = "0.00"
                        txtRate1.Text = dr101.GetString(4)
                    Else
                        rt = dr101.GetString(3)
                        fill_rate = "0.00"
                        txtRate1.Text = dr101.GetString(3)
                    End If

                    dbr1 = True

                Loop

                ' When no rate row exists, the user is prompted only the first time. After a valid
                ' entry, rate_found is set and later calls reuse fill_rate without asking.
                If dbr1 <> True Then
                    If rate_found <> True Then
                        MsgBox("Rate is not Set For This Quality", MsgBoxStyle.Information)

                        Dim check_rate As Decimal
                        Try
                            ' InputBox returns text that is converted to Decimal. A non-numeric or
                            ' empty reply, including Cancel, throws and falls back to 0.00. An
                            ' entry of 12.5 is stored as "12.50".
                            check_rate = InputBox("Enter rate", "Rate Required", "0")
                            txtRate1.Text = Format(check_rate, "0.00")
                            rt = Format(check_rate, "0.00")
                            fill_rate = Format(check_rate, "0.00")
                            rate_found = True

                        Catch ex As Exception
                            txtRate1.Text = "0.00"
                            rt = "0.00"
                            txtRate1.Focus()
                        End Try
                    Else
                        txtRate1.Text = fill_rate
                        rt = fill_rate

                    End If
                End If

                dr101.Close()
                TextBox3.Focus()
            End If

        End If
        '1135------Rate Reading Code---End-------
        ComboBox1.Focus()
        ' Reached when a rate was found, prompted for, or skipped because CheckBox2 is checked.
        Return True

    End Function

End Class
