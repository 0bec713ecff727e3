' Fills ListView3 with a finishing report for the type chosen in ComboBox4, optionally narrowed to
' the ComboBox5 value, limited to issue dates between Datfrom and Datto. Button30_Click picks the
' loader from which of cmbodrno, ComboBox4 and ComboBox5 hold text. Each loader resolves the
' finishing table from finishingtype and collects the distinct issuedat values inside the range,
' ordering them with CheckGreaterMonth. It then reads each date's rows on con and looks up the
' bale in rawstock, falling back to finishedstock, on con1. Rows are written by index through a
' running counter, and a highlighted total row closes the list.
Imports MySql.Data.MySqlClient

Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Datto.Text is compared as the upper bound of the issue-date filter.
    ''' </summary>
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Datfrom.Text is compared as the lower bound of the issue-date filter.
    ''' </summary>
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Builds the report for every record of the selected finishing type in the date range,
    ''' whatever its id, and appends a total row. ListView3 is cleared first, so repeated clicks
    ''' replace the list rather than extend it.
    ''' </summary>
    Public Function lod_by_type()
        ListView3.Items.Clear()
        Dim str As String
        Dim cmd1 As New MySqlCommand
        Dim cmd4, cmd As MySqlCommand
        Dim rs4, rs5 As MySqlDataReader
        Dim lstFrnostk As New List(Of String)
        Dim tmp, baleNo, ftabl As String
        Dim cnt, cnt1 As Integer
        Dim pchk As Boolean = False
        cmd4 = New MySqlCommand
        cnt = 0
        ftabl = ""
        ' The finishing table is looked up by the ComboBox4 name; if several rows match, the loop
        ' keeps the last one read, and the result is prefixed with "finishing".
        str = "select tablename from finishingtype where finishingname=@finishingname"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@finishingname", ComboBox4.Text)
        rs4 = cmd.ExecuteReader
        While rs4.Read
            ftabl = "finishing" + rs4.GetString(0)
        End While
        rs4.Close()

        Dim query As String

        ' The table name is concatenated into the SQL because an identifier cannot be passed as a
        ' parameter; only values such as issuedat go through parameters.
        query = "select distinct(issuedat) from " & ftabl & " order by issuedat"
        cmd1 = New MySqlCommand(query, con)
        rs4 = cmd1.ExecuteReader
        While rs4.Read
            ' A date is kept only when CheckGreaterMonth returns True both for (Datfrom, date) and
            ' for (date, Datto), so the two pickers act as the range bounds.
            If (CheckGreaterMonth(Datfrom.Text, CStr(rs4.GetValue(0))) = True) And (CheckGreaterMonth(CStr(rs4.GetValue(0)), Datto.Text) = True) Then
                lstFrnostk.Add(rs4.GetString(0))
            End If

        End While

        rs4.Close()

        'sort

        For cnt = 1 To lstFrnostk.Count - 1
            For cnt1 = 1 To lstFrnostk.Count - cnt
                ' Bubble sort: neighbours are swapped whenever CheckGreaterMonth(left, right) is
                ' False, so the list ends in the order that function accepts. With three dates the
                ' outer pass runs twice, comparing pairs 0-1 and 1-2, then only 0-1.
                If CheckGreaterMonth(lstFrnostk(cnt1 - 1), lstFrnostk(cnt1)) = False Then
                    tmp = lstFrnostk(cnt1)
                    lstFrnostk(cnt1) = lstFrnostk(cnt1 - 1)
                    lstFrnostk(cnt1 - 1) = tmp
                End If
            Next
        Next

        ' cnt was the sort's loop variable and must return to 0 here, because from now on it is
        ' the ListView3 row index. Since ListView3 was cleared, row cnt is always the item just
        ' added.
        cnt = 0
        cnt1 = 0
        Dim tot As Integer = 0

        For cnt1 = 0 To lstFrnostk.Count - 1
            pchk = False

            ' All rows for one issue date are read together, so the list is grouped by date in the
            ' sorted order.
            str = "select * from " & ftabl & " where issuedat=@issuedat"


            cmd1 = New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@issuedat", lstFrnostk(cnt1))
            rs4 = cmd1.ExecuteReader
            ' The Finally closes rs4 even if building a row throws, which leaves con free for the
            ' next date's reader.
            Try
            While rs4.Read
                baleNo = ""
                ' Column 6 becomes the item text and column 2, the bale number, its first subitem.
                ' Later cells are appended to Items(cnt) in a fixed order that must match the
                ' ListView3 columns.
                ListView3.Items.Add(rs4.GetString(6))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(2))
                baleNo = rs4.GetString(2)
                Try
                    ' The stock lookup runs on con1 because rs4 is still open on con, and a MySQL
                    ' connection carries only one open reader. Closing first, with any error
                    ' ignored, lets Open run even if con1 was left open.
                    con1.Close()
                Catch ex As Exception

                End Try

                con1.Open()
                tmp = "select * from rawstock where baleno=@baleno"
                cmd4 = New MySqlCommand(tmp, con1)
                cmd4.Parameters.AddWithValue("@baleno", baleNo)
                ' rawstock is tried first; only when it returns no row is the reader closed and
                ' finishedstock queried with the same bale number.
                rs5 = cmd4.ExecuteReader
                If rs5.Read Then
                    pchk = True
                End If
                If pchk = False Then
                    rs5.Close()
                    tmp = "select * from finishedstock where baleno=@baleno"
                    cmd1 = New MySqlCommand(tmp, con1)
                    cmd1.Parameters.AddWithValue("@baleno", baleNo)
                    rs5 = cmd1.ExecuteReader
                    If rs5.Read Then

                    End If
                    pchk = False
                End If
                pchk = False
                Try
                    ' Columns 2 and 5 come from whichever stock reader is current. If neither
                    ' table had the bale, Read returned False, GetString throws, and the catch
                    ' writes "-" for both. Either path closes rs5 and con1.
                    ListView3.Items(cnt).SubItems.Add(rs5.GetString(2))
                    ListView3.Items(cnt).SubItems.Add(rs5.GetString(5))
                    rs5.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(cnt).SubItems.Add("-")
                    ListView3.Items(cnt).SubItems.Add("-")
                    rs5.Close()
                    con1.Close()
                End Try
                ' cAREA is shared with calculateArea, which leaves its result there; resetting it
                ' to 0 keeps a value from the previous row out of this one.
                cAREA = 0
                Try

                    ' BINDING, KHATTI, THOKAI and REPAIR show columns 10 and 11 as stored. Every
                    ' other type shows column 11 and an area derived from it.
                    If (ComboBox4.Text = "BINDING") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "KHATTI") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "THOKAI") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "REPAIR") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    Else
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                        ' Column 4 picks the unit passed to calculateArea: "M" gives Meter, "F"
                        ' gives Feet, and any other value, including an empty one, gives Yard.
                        If (rs4.GetString(4) = "M") Then
                            calculateArea(rs4.GetString(11), "Meter")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf (rs4.GetString(4) = "F") Then
                            calculateArea(rs4.GetString(11), "Feet")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(rs4.GetString(11), "Yard")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                    End If
                Catch exp As Exception
                    ' On any failure in this block, two placeholder cells are still written, so
                    ' the later columns keep their positions.
                    ListView3.Items(cnt).SubItems.Add("")
                    ListView3.Items(cnt).SubItems.Add("-")
                End Try


                ' Columns 14, 12 and 15 follow in that order; column 12 is also the multiplier for
                ' the amount cell below.
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(14))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(12))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(15))
                ' For the four listed types the amount is column 11 times column 12, rounded to
                ' two places: "2.5" and "40" give "100.00". A non-numeric value makes CDbl throw,
                ' which is not caught inside this loop.
                If (ComboBox4.Text = "BINDING") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "KHATTI") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "THOKAI") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "REPAIR") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                Else
                    ' Other types multiply cAREA by column 12 without formatting, so cAREA 3.75
                    ' and column 12 "120" give "450".
                    ListView3.Items(cnt).SubItems.Add(CStr(Convert.ToDouble(cAREA) * CDbl(rs4.GetString(12))))
                End If
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(1))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(7))
                ' cnt and tot rise together, so at the end tot equals the number of data rows and
                ' cnt is the index where the total row lands.
                cnt = cnt + 1
                tot = tot + 1

            End While
            Finally
            rs4.Close()
            End Try
        Next
        ' The total row has a blank first cell, "Tot.Pcs" and the count, then nine empty subitems
        ' to fill the remaining columns; its blue background sets it apart.
        ListView3.Items.Add("")
        ListView3.Items(cnt).BackColor = Color.LightSkyBlue
        ListView3.Items(cnt).SubItems.Add("Tot.Pcs")
        ListView3.Items(cnt).SubItems.Add(CStr(tot))
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")

    End Function

    ''' <summary>
    ''' Same report as lod_by_type, but both the date query and the row query also require id to
    ''' equal ComboBox5.Text.
    ''' </summary>
    Public Function lod_by_type_id()
        ListView3.Items.Clear()
        Dim str As String
        Dim cmd1 As New MySqlCommand
        Dim cmd4, cmd As MySqlCommand
        Dim rs4, rs5 As MySqlDataReader
        Dim lstFrnostk As New List(Of String)
        Dim pchk As Boolean = False
        cmd4 = New MySqlCommand
        Dim tmp, baleNo, ftabl As String
        Dim cnt, cnt1 As Integer
        ftabl = ""
        str = "select tablename from finishingtype where finishingname=@finishingname"
        cmd = New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@finishingname", ComboBox4.Text)
        rs4 = cmd.ExecuteReader
        While rs4.Read
            ftabl = "finishing" + rs4.GetString(0)
        End While
        rs4.Close()
        Dim query As String
        ' Only issue dates that occur for the selected id are collected, so dates with no matching
        ' rows never produce an empty query.
        query = "select distinct(issuedat) from " & ftabl & " where id=@id order by issuedat"
        cmd1 = New MySqlCommand(query, con)
        cmd1.Parameters.AddWithValue("@id", ComboBox5.Text)
        Dim tot As Integer = 0

        rs4 = cmd1.ExecuteReader
        While rs4.Read
            If (CheckGreaterMonth(Datfrom.Text, CStr(rs4.GetValue(0))) = True) And (CheckGreaterMonth(CStr(rs4.GetValue(0)), Datto.Text) = True) Then

                lstFrnostk.Add(rs4.GetString(0))
            End If

        End While

        rs4.Close()

        'sort

        For cnt = 1 To lstFrnostk.Count - 1
            For cnt1 = 1 To lstFrnostk.Count - cnt
                If CheckGreaterMonth(lstFrnostk(cnt1 - 1), lstFrnostk(cnt1)) = False Then
                    tmp = lstFrnostk(cnt1)
                    lstFrnostk(cnt1) = lstFrnostk(cnt1 - 1)
                    lstFrnostk(cnt1 - 1) = tmp
                End If
            Next
        Next

        ' cnt is reset from its use in the sort so it can serve as the ListView3 row index.
        cnt = 0
        cnt1 = 0


        For cnt1 = 0 To lstFrnostk.Count - 1
            pchk = False

            ' Filtering by both id and issuedat returns only that id's rows for the current date.
            str = "select * from " & ftabl & " where id=@id and issuedat=@issuedat"


            cmd1 = New MySqlCommand(str, con)
            cmd1.Parameters.AddWithValue("@id", ComboBox5.Text)
            cmd1.Parameters.AddWithValue("@issuedat", lstFrnostk(cnt1))
            rs4 = cmd1.ExecuteReader
            Try
            While rs4.Read
                baleNo = ""
                ListView3.Items.Add(rs4.GetString(6))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(2))
                baleNo = rs4.GetString(2)
                ' Unlike lod_by_type, con1 is opened without first being closed, so it must be
                ' closed on entry. Each row closes it again in both branches below, so the
                ' following rows can reopen it.
                con1.Open()
                tmp = "select * from rawstock where baleno=@baleno"
                cmd4 = New MySqlCommand(tmp, con1)
                cmd4.Parameters.AddWithValue("@baleno", baleNo)
                rs5 = cmd4.ExecuteReader
                If rs5.Read Then
                    pchk = True
                End If
                If pchk = False Then
                    rs5.Close()
                    tmp = "select * from finishedstock where baleno=@baleno"
                    cmd1 = New MySqlCommand(tmp, con1)
                    cmd1.Parameters.AddWithValue("@baleno", baleNo)
                    rs5 = cmd1.ExecuteReader
                    If rs5.Read Then

                    End If
                    pchk = False
                End If
                pchk = False
                Try
                    ListView3.Items(cnt).SubItems.Add(rs5.GetString(2))
                    ListView3.Items(cnt).SubItems.Add(rs5.GetString(5))
                    rs5.Close()
                    con1.Close()
                Catch ex As Exception
                    ListView3.Items(cnt).SubItems.Add("-")
                    ListView3.Items(cnt).SubItems.Add("-")
                    rs5.Close()
                    con1.Close()
                End Try
                cAREA = 0
                Try

                    If (ComboBox4.Text = "BINDING") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "KHATTI") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "THOKAI") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    ElseIf (ComboBox4.Text = "REPAIR") Then
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(10))
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                    Else
                        ListView3.Items(cnt).SubItems.Add(rs4.GetString(11))
                        If (rs4.GetString(4) = "M") Then
                            calculateArea(rs4.GetString(11), "Meter")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        ElseIf (rs4.GetString(4) = "F") Then
                            calculateArea(rs4.GetString(11), "Feet")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        Else
                            calculateArea(rs4.GetString(11), "Yard")
                            ListView3.Items(cnt).SubItems.Add(Format(cAREA, "0.00"))
                        End If
                    End If
                Catch exp As Exception
                    ListView3.Items(cnt).SubItems.Add("")
                    ListView3.Items(cnt).SubItems.Add("-")
                End Try


                ListView3.Items(cnt).SubItems.Add(rs4.GetString(14))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(12))
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(15))
                If (ComboBox4.Text = "BINDING") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "KHATTI") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "THOKAI") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                ElseIf (ComboBox4.Text = "REPAIR") Then
                    ListView3.Items(cnt).SubItems.Add(Format((CDbl(rs4.GetString(11)) * CDbl(rs4.GetString(12))), "0.00"))
                Else
                    ListView3.Items(cnt).SubItems.Add(CStr(Convert.ToDouble(cAREA) * CDbl(rs4.GetString(12))))
                End If
                ' The selected ComboBox5 value is written where lod_by_type writes column 1.
                ListView3.Items(cnt).SubItems.Add(ComboBox5.Text)
                ListView3.Items(cnt).SubItems.Add(rs4.GetString(7))
                cnt = cnt + 1
                tot = tot + 1
            End While
            Finally
            rs4.Close()
            End Try
        Next
        ' The total row is built as in lod_by_type; tot counts only rows for the selected id.
        ListView3.Items.Add("")
        ListView3.Items(cnt).BackColor = Color.LightSkyBlue
        ListView3.Items(cnt).SubItems.Add("Tot.Pcs")
        ListView3.Items(cnt).SubItems.Add(CStr(tot))
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")
        ListView3.Items(cnt).SubItems.Add("")

    End Function

    ''' <summary>
    ''' The loader depends on which filters have text. An order number in cmbodrno routes to the
    ''' order-based loaders, otherwise the type loaders run, each with the id variant when ComboBox5
    ''' is set. When ComboBox4 is empty, nothing is loaded.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button30.Click
        If (cmbodrno.Text <> "" And ComboBox4.Text <> "" And ComboBox5.Text = "") Then
            lod_by_odr_type()
        ElseIf (cmbodrno.Text <> "" And ComboBox4.Text <> "" And ComboBox5.Text <> "") Then
            lod_by_odr_type_id()
        ElseIf (cmbodrno.Text = "" And ComboBox4.Text <> "" And ComboBox5.Text = "") Then
            lod_by_type()
        ElseIf (cmbodrno.Text = "" And ComboBox4.Text <> "" And ComboBox5.Text <> "") Then
            lod_by_type_id()
        End If
    End Sub
End Class
