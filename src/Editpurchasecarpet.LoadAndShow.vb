' Builds the form for editing carpet purchase records that are stored in the MySQL purchase table.
' Combo boxes for supplier id, challan and bale number drive queries whose rows are written into
' ListView1. Selecting a row copies its columns into the edit text boxes, and update_Data opens
' Paneltype once the required fields are filled. All queries share the form-level connection con,
' and each query uses the current Text of a combo box, so that text must be set before the
' matching loader runs.
Imports MySql.Data.MySqlClient

Partial Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the challan and supplier boxes from purnam and purchno first, so that show_Datalist1
    ''' and Carpet_NO query the preset challan. The boxes' drop-down items are reloaded only after
    ''' that, and both panels start hidden.
    ''' </summary>
    Private Sub Editpurchasecarpet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmbnam.Text = purnam
            cmbchallan.Text = purchno
        Catch ex As Exception

        End Try
        show_Datalist1()
        Carpet_NO()
        laod_Challan()
        laod_nam()
        Paneltype.Visible = False
        Paneldeletetype.Visible = False
    End Sub
    ''' <summary>
    ''' Fills the challan drop-down with each distinct challan value in purchase, sorted. A read
    ''' failure shows a "No data" message and leaves the list empty.
    ''' </summary>
    Function laod_Challan() As Boolean
        cmbchallan.Items.Clear()
        Try
            Dim sql As String = "select distinct (challan) from purchase order by challan"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            While dr.Read()
                cmbchallan.Items.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            MsgBox("No data prsent in data base", MsgBoxStyle.Information, "NO Data")
        End Try
    End Function
    ''' <summary>
    ''' Fills the supplier drop-down with each distinct sid value, in the same way as laod_Challan.
    ''' </summary>
    Function laod_nam() As Boolean
        cmbnam.Items.Clear()
        Try
            Dim sql As String = "select distinct (sid) from purchase order by sid"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            While dr.Read()
                cmbnam.Items.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            MsgBox("No data prsent in data base", MsgBoxStyle.Information, "NO Data")
        End Try
    End Function
    ''' <summary>
    ''' Unticks every filter check box before the fade-out. Setting chkall to False also runs its
    ''' handler, which unticks chkfinished.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        chkall.Checked = False
        chktemp.Checked = False
        chkfinished.Checked = False
        chkraw.Checked = False
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' Lists the bale numbers of one supplier (sid = cmbnam.Text) in cmbcarpetno. It is the
    ''' per-supplier counterpart of Carpet_NO.
    ''' </summary>
    Function Carpet_NOid() As Boolean
        cmbcarpetno.Items.Clear()
        Try
            Dim sql As String = "select baleno from purchase where sid=@sid"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            While dr.Read()
                cmbcarpetno.Items.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            MsgBox("No data prsent in data base", MsgBoxStyle.Information, "NO Data")
        End Try
    End Function
    ''' <summary>
    ''' Lists the bale numbers under the challan in cmbchallan.Text, in table order. An empty
    ''' challan text gives an empty list, unless rows with an empty challan exist.
    ''' </summary>
    Function Carpet_NO() As Boolean
        cmbcarpetno.Items.Clear()
        Try
            Dim sql As String = "select baleno from purchase where challan=@challan"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            While dr.Read()
                cmbcarpetno.Items.Add(dr.GetString(0))
            End While

            dr.Close()
        Catch ex As Exception
            MsgBox("No data prsent in data base", MsgBoxStyle.Information, "NO Data")
        End Try
    End Function
    ''' <summary>
    ''' Shows every purchase row of the current challan, sorted by bale number. The row's column 1
    ''' becomes the item text, and subitems 1 to 13 take columns 3, 0, 4, 5, 6, 7, 8, 9, 10, 11, 14,
    ''' 2 and 15 in that order. ListView1_SelectedIndexChanged relies on this order, so for example
    ''' SubItems(12) holds column 2 (challan).
    ''' </summary>
    Function show_Datalist1() As Boolean
        ListView1.Items.Clear()
        Try
            Dim sql As String = "select * from purchase where challan=@challan order by baleno"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            ' i follows the index of the item just added, because Items.Add appends at the end of
            ' a list that was cleared above.
            Dim i As Integer = 0
            While dr.Read()
                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))
                ' Column 8 is read with GetValue instead of GetString, so a non-text value is
                ' still added.
                ListView1.Items(i).SubItems.Add(dr.GetValue(8))
                ListView1.Items(i).SubItems.Add(dr.GetString(9))
                ListView1.Items(i).SubItems.Add(dr.GetString(10))
                ListView1.Items(i).SubItems.Add(dr.GetString(11))
                ' If column 14 cannot be read, no subitem is added. Column 2 then lands at index
                ' 11 instead of 12 for that row.
                Try
                    ListView1.Items(i).SubItems.Add(dr.GetValue(14))
                Catch ex As Exception

                End Try
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                ' A row whose column 15 cannot be read just has one subitem fewer. Any other
                ' column read with GetString that fails (for example a NULL) stops the whole loop
                ' in the outer Catch, so only the rows before it are shown.
                Try
                    ListView1.Items(i).SubItems.Add(dr.GetString(15))
                Catch ex As Exception

                End Try
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Filters by supplier, and also by challan when cmbchallan holds text. With an empty challan,
    ''' every row of that supplier is shown.
    ''' </summary>
    Function show_Datalist2() As Boolean
        ListView1.Items.Clear()
        Try
            Dim sql As String
            If cmbchallan.Text = "" Then
                sql = "select * from purchase where sid=@sid order by baleno"
            Else
                sql = "select * from purchase where sid=@sid and challan=@challan order by baleno"
            End If
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            ' @challan is always supplied. The sid-only query does not reference it, so it has no
            ' effect there.
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            Dim i As Integer = 0
            While dr.Read()
                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))
                ListView1.Items(i).SubItems.Add(dr.GetValue(8))
                ListView1.Items(i).SubItems.Add(dr.GetString(9))
                ListView1.Items(i).SubItems.Add(dr.GetString(10))
                ListView1.Items(i).SubItems.Add(dr.GetString(11))
                ' Unlike show_Datalist1, column 14 has no inner Try here. A failed read aborts the
                ' listing through the outer Catch.
                ListView1.Items(i).SubItems.Add(dr.GetValue(14))
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                Try
                    ListView1.Items(i).SubItems.Add(dr.GetString(15))
                Catch ex As Exception

                End Try
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Lists the whole purchase table by bale number, with the same column layout as
    ''' show_Datalist1.
    ''' </summary>
    Function show_Datalistall() As Boolean
        ListView1.Items.Clear()
        Try
            Dim sql As String = "select * from purchase order by baleno"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            Dim i As Integer = 0
            While dr.Read()
                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))
                ListView1.Items(i).SubItems.Add(dr.GetValue(8))
                ListView1.Items(i).SubItems.Add(dr.GetString(9))
                ListView1.Items(i).SubItems.Add(dr.GetString(10))
                ListView1.Items(i).SubItems.Add(dr.GetString(11))
                ListView1.Items(i).SubItems.Add(dr.GetValue(14))
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                Try
                    ListView1.Items(i).SubItems.Add(dr.GetString(15))
                Catch ex As Exception

                End Try
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' A new challan clears the chosen bale, then reloads both the row list and the bale list for
    ''' that challan.
    ''' </summary>
    Private Sub cmbchallan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchallan.SelectedIndexChanged
        cmbcarpetno.Text = ""
        show_Datalist1()
        Carpet_NO()
    End Sub
    ''' <summary>
    ''' Shows only the rows whose baleno equals cmbcarpetno.Text. The result is not sorted, unlike
    ''' the challan and supplier listings.
    ''' </summary>
    Function show_Datalist() As Boolean
        ListView1.Items.Clear()
        Try
            Dim sql As String = "select * from purchase where baleno=@baleno"
            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@baleno", cmbcarpetno.Text)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader()
            Dim i As Integer = 0
            While dr.Read()
                ListView1.Items.Add(dr.GetString(1))
                ListView1.Items(i).SubItems.Add(dr.GetString(3))
                ListView1.Items(i).SubItems.Add(dr.GetString(0))
                ListView1.Items(i).SubItems.Add(dr.GetString(4))
                ListView1.Items(i).SubItems.Add(dr.GetString(5))
                ListView1.Items(i).SubItems.Add(dr.GetString(6))
                ListView1.Items(i).SubItems.Add(dr.GetString(7))
                ListView1.Items(i).SubItems.Add(dr.GetValue(8))
                ListView1.Items(i).SubItems.Add(dr.GetString(9))
                ListView1.Items(i).SubItems.Add(dr.GetString(10))
                ListView1.Items(i).SubItems.Add(dr.GetString(11))
                ListView1.Items(i).SubItems.Add(dr.GetValue(14))
                ListView1.Items(i).SubItems.Add(dr.GetString(2))
                Try
                    ' Column 15 is read with GetValue here, while the other listings use
                    ' GetString.
                    ListView1.Items(i).SubItems.Add(dr.GetValue(15))
                Catch ex As Exception

                End Try
                i = i + 1
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub cmbcarpetno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcarpetno.SelectedIndexChanged
        show_Datalist()
    End Sub


    ''' <summary>
    ''' The loop leaves ind at the last selected index. That row's supplier (SubItems(3)) and
    ''' challan (SubItems(12)) are then written back into the combo boxes, and the list is reloaded
    ''' for that challan.
    ''' </summary>
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        index = ListView1.SelectedIndices
        For Each ind In index
        Next
        cmbnam.Text = ListView1.Items(ind).SubItems(3).Text
        cmbchallan.Text = ListView1.Items(ind).SubItems(12).Text
        show_Datalist1()
        Carpet_NO()
    End Sub

    ''' <summary>
    ''' Copies each column of the selected row into its edit box, using the subitem order set by the
    ''' listing functions. With several rows selected, the last one wins.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        For Each ind In index
            txtdat.Text = ListView1.Items(ind).Text
            txtcarpno.Text = ListView1.Items(ind).SubItems(1).Text
            txtosno.Text = ListView1.Items(ind).SubItems(2).Text
            ' The supplier value goes into both cmbnam and txtsid. update_Data checks txtsid when
            ' it validates.
            Try
                cmbnam.Text = ListView1.Items(ind).SubItems(3).Text
            Catch ex As Exception

            End Try
            Try
                txtsid.Text = ListView1.Items(ind).SubItems(3).Text
            Catch ex As Exception

            End Try

            txtquality.Text = ListView1.Items(ind).SubItems(4).Text
            txtdesign.Text = ListView1.Items(ind).SubItems(5).Text
            txtsiz.Text = ListView1.Items(ind).SubItems(6).Text
            ' showarea runs right after txtsiz is set, so it sees the new size.
            showarea()
            txtcolor.Text = ListView1.Items(ind).SubItems(7).Text
            txtrate.Text = ListView1.Items(ind).SubItems(8).Text
            txtlen.Text = ListView1.Items(ind).SubItems(9).Text
            txtpenalty.Text = ListView1.Items(ind).SubItems(10).Text
            ' The row's first column is copied into TextBox2 only while CheckBox2 is ticked.
            If CheckBox2.Checked = True Then
                TextBox2.Text = ListView1.Items(ind).Text
            End If
            ' The fields from amount onward are guarded, because rows built without column 14 or
            ' 15 have fewer subitems. A missing one leaves the old box text in place.
            Try
                Txtamt.Text = ListView1.Items(ind).SubItems(11).Text
            Catch ex As Exception

            End Try
            Try
                txtchno.Text = ListView1.Items(ind).SubItems(12).Text
            Catch ex As Exception

            End Try
            Try
                txtlup.Text = ListView1.Items(ind).SubItems(13).Text
            Catch ex As Exception

            End Try


        Next
    End Sub

    ''' <summary>
    ''' Ticking chkall ticks only chkfinished, and unticking it clears chkfinished.
    ''' </summary>
    Private Sub chkall_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkall.CheckedChanged
        If chkall.Checked = True Then
            chkfinished.Checked = True
        ElseIf chkall.Checked = False Then
            chkfinished.Checked = False
        ElseIf chkfinished.Checked = False Or chktemp.Checked = False Or chkraw.Checked = False Then
            chkall.Checked = False
        End If
    End Sub

    Private Sub btnpanelcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpanelcancel.Click
        Paneltype.Visible = False
    End Sub

    ''' <summary>
    ''' Unticking a single filter while chkall is on turns chkall off. Through chkall's handler,
    ''' that also unticks chkfinished.
    ''' </summary>
    Private Sub chktemp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chktemp.CheckedChanged
        If chktemp.Checked = False And chkall.Checked = True Then
            chkall.Checked = False
        End If
    End Sub

    Private Sub chkraw_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkraw.CheckedChanged
        If chkraw.Checked = False And chkall.Checked = True Then
            chkall.Checked = False
        End If
    End Sub

    Private Sub chkfinished_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkfinished.CheckedChanged
        If chkfinished.Checked = False And chkall.Checked = True Then
            chkall.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shows nothing when the list is empty. Otherwise it requires date, carpet number, supplier,
    ''' quality and design. In VB an empty Text equals Nothing, so a blank box fails the check.
    ''' </summary>
    Function update_Data() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for update!", MsgBoxStyle.Exclamation, "No any data")
        ElseIf txtdat.Text = Nothing Or txtcarpno.Text = Nothing Or txtsid.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fields")
        Else
            ' Passing the checks does not write to the database. It only places Paneltype at a
            ' fixed spot and shows it.
            Paneltype.Location = New Point(258, 49)
            Paneltype.Visible = True
        End If
    End Function

End Class
