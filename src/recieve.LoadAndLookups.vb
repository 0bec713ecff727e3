' Loads lookup data for the receiving form from MySQL. Challan, remark, slip, order sheet and
' contractor id values fill combo boxes and autocomplete lists, and the chosen id, order sheet and
' slip become grid rows in listOrdersheet and ListView1. recieve_Load runs the lookups in a fixed
' order and, when purchno is set, opens on that challan. Connector/NET allows one open reader per
' connection, so readers on con are closed before the next query, and loadOrdersheet runs its
' inner query on con1. The class field i is the loop counter for both loadOrdersheet and chn_sz.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared loop counter: loadOrdersheet and chn_sz both assign it in their For loops, so neither
    ''' can be called from inside the other's loop.
    ''' </summary>
    Dim i As Integer

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents txtOrderSheet As System.Windows.Forms.ComboBox
    Friend WithEvents panelOrdersheet As System.Windows.Forms.Panel
    Friend WithEvents listOrdersheet As System.Windows.Forms.ListView
    Friend WithEvents rdbtnpnlt As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtSlipNo As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Appends every distinct challan from recieved to txtChallanNo's autocomplete list. Any
    ''' exception, such as GetString on a NULL challan, ends the fill silently and keeps the values
    ''' already added.
    ''' </summary>
    Public Function cmplt_chln()
        Dim cmd As MySqlCommand
        Try
            Dim chksql As String = "select distinct(challan) from recieved"
            cmd = New MySqlCommand(chksql, con)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Do While dr.Read = True
                txtChallanNo.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Order matters: loadId fills the contractor ids before lodSlipno_new, which clears txtId.Text
    ''' and rebuilds the slip and order sheet lists from the current slip text.
    ''' </summary>
    Private Sub recieve_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Call checkOSName()
        Call loadId()
        Call loadAll()
        Call lodSlipno_new()

        panelID.Visible = False
        panelOrdersheet.Visible = False

        Call auto_crptno()

        Call remark_auto()

        ' Default state: rdbtnpnlt and RadioButton1 selected, and Button3 disabled and hidden.
        rdbtnpnlt.Checked = True
        RadioButton1.Checked = True
        Button3.Enabled = False
        Button3.Visible = False
        ' When purchno holds a challan number the form opens on it; a failure in show_chnodata is
        ' ignored and leaves the form as loaded.
        If purchno <> "" Then
            Try
                txtChallanNo.Text = purchno
                show_chnodata()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Function remark_auto() As Boolean
        Dim cmd As MySqlCommand
        Try
            ' A NULL remark is offered as empty text, so the reader always reaches Close.
            Dim chksql As String = "select distinct(remarks) from recieved"
            cmd = New MySqlCommand(chksql, con)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            Do While dr.Read = True
                txtRemarks.AutoCompleteCustomSource.Add(dr.GetValue(0).ToString)
            Loop
            dr.Close()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Proposes the next challan number: the text box gets one more than the last value read in the
    ''' ascending order, e.g. challans 3, 7, 12 give 13. An empty table leaves max at 0 and gives 1.
    ''' </summary>
    Public Function chno() As Boolean
        Dim max As Long
        Dim cmd As MySqlCommand
        Dim sql = "select distinct(challan) from recieved order by challan "
        cmd = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        Try

            dr = cmd.ExecuteReader
            Dim maxsl As Double = 0
            Do While dr.Read = True
                max = dr.GetValue(0)
                If max > maxsl Then
                    maxsl = max
                End If
            Loop
            dr.Close()
            txtChallanNo.Text = max + 1
        Catch ex As Exception
            ' A value that cannot convert to Long, or a failed query, clears the text box; dr is
            ' still Nothing if ExecuteReader itself failed, hence the checks.
            If dr IsNot Nothing Then dr.Close()
            txtChallanNo.Text = ""
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try


    End Function
    ''' <summary>
    ''' isOSName picks the label text: POName when true, OSName otherwise.
    ''' </summary>
    Public Function checkOSName() As Boolean
        If isOSName Then
            lblOsNo.Text = POName
        Else
            lblOsNo.Text = OSName
        End If
    End Function

    ''' <summary>
    ''' Works in two passes. First, all distinct slip numbers from issueorder fill txtSlipNo's items
    ''' and autocomplete. Then the order sheets for whatever text txtSlipNo currently holds fill
    ''' txtOrderSheet.
    ''' </summary>
    Public Function lodSlipno_new()
        Dim sql As String
        Dim cmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Try
            sql = "select distinct(slipno) from issueorder order by slipno asc"
            cmd = New MySqlCommand(sql, con)
            dr = cmd.ExecuteReader
            txtSlipNo.Items.Clear()
            Do While dr.Read = True
                txtSlipNo.Items.Add(dr.GetString(0))
                txtSlipNo.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception
            ' A failed first pass still lets the second pass run.
            If dr IsNot Nothing Then dr.Close()
        End Try

        Try
            ' DISTINCT covers the (osno, id) pair, so an order sheet issued under two ids is
            ' listed twice.
            sql = "select distinct(osno),id from issueorder where slipno=@slipno order by osno asc"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            dr = cmd.ExecuteReader
            txtId.Text = ""
            txtOrderSheet.Items.Clear()
            Do While dr.Read = True

                txtOrderSheet.Items.Add(dr.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(dr.GetString(0))

            Loop
            txtId.Text = dr.GetString(1)
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the contractor id combo from distinct cid values and empties listID. Autocomplete
    ''' entries are appended, not cleared, so each call adds another copy. A failure shows an error
    ''' box.
    ''' </summary>
    Public Function loadId() As Boolean
        Dim id As Integer

        Dim c1 As New List(Of String)
        id = 0
        listID.Items.Clear()
        Try
            Dim sql = "select distinct(cid) from contractor order by cid"
            Dim cmd As New MySqlCommand(sql, con)
            Dim dr As MySqlDataReader
            dr = cmd.ExecuteReader
            txtId.Items.Clear()
            While dr.Read

                txtId.AutoCompleteCustomSource.Add(dr.GetString(0))
                txtId.Items.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox("Error in retriving Contractr's id from database.", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Lists the order sheets issued to the selected contractor. For each of the id's slip numbers,
    ''' it walks the issueorder rows and writes listOrdersheet rows holding date, slip, order sheet,
    ''' row count and dd. There is no exception handling, so a database error reaches the caller.
    ''' </summary>
    Public Function loadOrdersheet() As Boolean
        listOrdersheet.Items.Clear()
        If txtId.Text = "" Then
            MsgBox("Please select id before selecting slip no.", MsgBoxStyle.Information, "No Id found")
            Exit Function
        End If
        Dim slipn As List(Of String)
        slipn = New List(Of String)
        Dim qnty As List(Of String)
        qnty = New List(Of String)
        Dim issueDate As List(Of String)
        issueDate = New List(Of String)
        Dim os As List(Of String)
        os = New List(Of String)
        Dim rcvd As Integer

        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader

        rcvd = 0
        'load slip numbers of the selected id
        Dim sqlSlipno = "select distinct(slipno) from issueorder where id=@id"
        cmd = New MySqlCommand(sqlSlipno, con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        dr = cmd.ExecuteReader
        slipn.Clear()
        Do While dr.Read
            slipn.Add(dr.GetString(0))
        Loop
        dr.Close()
        ' Uses the class field i as its counter.
        For i = 0 To slipn.Count - 1
            Dim sql As String
            sql = "select quantity, dat, osno, dd from issueorder where slipno=@slipno and id=@id"
            cmd = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@slipno", slipn(i))
            cmd.Parameters.AddWithValue("@id", txtId.Text)
            dr = cmd.ExecuteReader
            Dim k As Integer
            k = 0
            Do While dr.Read
                Dim pull As Integer
                rcvd = 0
                ' The outer reader keeps con busy, so the count query runs on con1, which is
                ' opened and closed once per outer row; con1 must be closed on entry or Open
                ' throws.
                con1.Open()
                Dim sql1 As String
                sql1 = "select quantity from issueorder where slipno=@slipno and id=@id and osno=@osno"
                Dim cmd1 As MySqlCommand
                cmd1 = New MySqlCommand(sql1, con1)
                cmd1.Parameters.AddWithValue("@slipno", slipn(i))
                cmd1.Parameters.AddWithValue("@id", txtId.Text)
                cmd1.Parameters.AddWithValue("@osno", dr.GetValue(2).ToString())
                Dim dr1 As MySqlDataReader
                dr1 = cmd1.ExecuteReader
                Do While dr1.Read
                    ' rcvd counts the issueorder rows for this slip, id and order sheet. With rows
                    ' A, A, B, the first A lists A with 2 and one Read skips the second A; the
                    ' next pass lists B with 1.
                    rcvd = rcvd + 1
                    k = k + 1
                Loop
                dr1.Close()


                con1.Close()
                ' pull is the index the next Add will get, so the SubItems calls address the new
                ' row.
                pull = listOrdersheet.Items.Count
                listOrdersheet.Items.Add(dr.GetValue(1))
                listOrdersheet.Items(pull).SubItems.Add(slipn(i))
                listOrdersheet.Items(pull).SubItems.Add(dr.GetValue(2))
                listOrdersheet.Items(pull).SubItems.Add(rcvd)
                listOrdersheet.Items(pull).SubItems.Add(dr.GetValue(3))
                ' The row just read is the first of its order sheet's rcvd rows, so the other
                ' rcvd - 1 are skipped.
                For a As Integer = 1 To rcvd - 1
                    dr.Read()
                Next

            Loop
            dr.Close()
        Next

    End Function
    ''' <summary>
    ''' Switches from the id panel to the order sheet panel, but only once a contractor id is
    ''' chosen.
    ''' </summary>
    Private Sub txtSlipNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If txtId.Text <> "" Then
            panelOrdersheet.Visible = True
            panelID.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Builds ListView1 with one row per distinct tno issued under the chosen id, order sheet and
    ''' slip. It then fills each row's columns from sheetdetails, sizesetting and collection, and
    ''' calls updateQnty. It runs only when chk_found is False. Errors not caught inside show a
    ''' reload message and empty the grid.
    ''' </summary>
    Public Function chn_sz()

        i = 0
        ListView1.Items.Clear()
        Dim tno As List(Of Integer) = New List(Of Integer)
        Dim fetch As Boolean = False
        Dim no As Integer = 0
        Dim dheadcolor As String
        Dim dheadqty As String

        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        ' strsz is refilled on each call; its index must match the ListView1 rows for the khap
        ' step.
        strsz.Clear()

        If chk_found = False Then
            Dim slnoTno As String = "select distinct(tno) from issueorder where id=@id and osno=@osno and slipno=@slipno"
            Try
                Dim cmd3s As New MySqlCommand(slnoTno, con)
                cmd3s.Parameters.AddWithValue("@id", txtId.Text)
                cmd3s.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmd3s.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                Dim sdr As MySqlDataReader = cmd3s.ExecuteReader
                Do While sdr.Read
                    tno.Add(sdr.GetValue(0))
                Loop
                sdr.Close()


                ' For each tno, no counts its issueorder rows. dheadqty comes from column 7 of the
                ' first row and dheadcolor from column 8 of the last, e.g. three rows give a count
                ' of 3.
                For i = 0 To tno.Count - 1
                    no = 0
                    fetch = False
                    Dim sqlrecieve As String = "select * from issueorder where id=@id and osno=@osno and slipno=@slipno and tno=@tno"
                    Dim cmd As New MySqlCommand(sqlrecieve, con)
                    cmd.Parameters.AddWithValue("@id", txtId.Text)
                    cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                    cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                    cmd.Parameters.AddWithValue("@tno", tno(i).ToString())
                    Dim dr As MySqlDataReader = cmd.ExecuteReader
                    Do While dr.Read
                        no = no + 1
                        If fetch = False Then
                            dheadqty = dr.GetValue(7)
                            fetch = True
                        End If
                        dheadcolor = dr.GetValue(8)
                    Loop
                    dtpDD.Text = dr.GetValue(9)
                    lblIssueDate.Text = dr.GetValue(2)
                    ' Row layout by subitem: 0 count, 1 qty-color, 2-6 placeholders later filled
                    ' with quality, design, color, khap and shape, 7 column 6, 8 and 9 "0.00", 10
                    ' "---", 11 tno, 12 qty-color again, 13 collection number, 14 blank, 15 order
                    ' sheet, 16 column 2, 17 column 9. Items(i) is this row because the list was
                    ' cleared at the start.
                    ListView1.Items.Add(no)
                    ListView1.Items(i).SubItems.Add(dheadqty & "-" & dheadcolor)
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(dr.GetValue(6))
                    ListView1.Items(i).SubItems.Add("0.00")
                    ListView1.Items(i).SubItems.Add("0.00")
                    ListView1.Items(i).SubItems.Add("---")
                    ListView1.Items(i).SubItems.Add(tno(i))
                    ListView1.Items(i).SubItems.Add(dheadqty & "-" & dheadcolor)
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(" ")
                    ListView1.Items(i).SubItems.Add(txtOrderSheet.Text)
                    ListView1.Items(i).SubItems.Add(dr.GetValue(2))
                    ListView1.Items(i).SubItems.Add(dr.GetValue(9))
                    dr.Close()
                Next
                ' k moves per sheetdetails row, not per tno. Row k and strsz(i) match tno i only
                ' while each tno has exactly one sheetdetails row; two rows for the first tno
                ' would put the second onto row 1.
                Dim k As Integer = 0
                For i = 0 To tno.Count - 1
                    Dim sqlrecievesize As String = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
                    Dim cmd4s As New MySqlCommand(sqlrecievesize, con)
                    cmd4s.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                    cmd4s.Parameters.AddWithValue("@tno", tno(i).ToString())
                    Dim dr23s As MySqlDataReader = cmd4s.ExecuteReader
                    Do While dr23s.Read
                        strsz.Add(dr23s.GetString(3))
                        ListView1.Items(k).SubItems(2).Text = dr23s.GetValue(0)
                        ListView1.Items(k).SubItems(3).Text = dr23s.GetValue(1)
                        ListView1.Items(k).SubItems(4).Text = dr23s.GetString(2)
                        ListView1.Items(k).SubItems(6).Text = dr23s.GetString(4)
                        k = k + 1
                    Loop
                    dr23s.Close()
                Next

                ' When a size has several khap values, the last one read stays in subitem 5. An
                ' error for one tno, such as a missing strsz entry, is skipped and the loop goes
                ' on.
                For i = 0 To tno.Count - 1
                    Dim dr As MySqlDataReader = Nothing
                    Try
                        Dim sql As String = "select  distinct(khap) from sizesetting where ms=@ms"
                        Dim cmd57s As New MySqlCommand(sql, con)
                        cmd57s.Parameters.AddWithValue("@ms", strsz(i))
                        dr = cmd57s.ExecuteReader
                        Do While dr.Read
                            ListView1.Items(i).SubItems(5).Text = dr.GetString(0)
                        Loop
                        dr.Close()
                    Catch ex As Exception
                        If dr IsNot Nothing Then dr.Close()
                    End Try
                Next

                ' Looks up the collection number from the quality, design and color just written
                ' into the row.
                For i = 0 To tno.Count - 1
                    Dim sql_collection As String = "select collectionno from collection where quality=@quality and design=@design and color=@color"
                    Dim cmd_collection As New MySqlCommand(sql_collection, con)
                    cmd_collection.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
                    cmd_collection.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
                    cmd_collection.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
                    Dim dr_collection As MySqlDataReader = cmd_collection.ExecuteReader
                    dr_collection.Read()
                    ' With no matching collection, Read returns False and GetValue throws, so the
                    ' catch leaves subitem 13 empty.
                    Try
                        ListView1.Items(i).SubItems(13).Text = dr_collection.GetValue(0)
                    Catch ex As Exception
                        ListView1.Items(i).SubItems(13).Text = ""
                    End Try
                    dr_collection.Close()
                Next
                ' updateQnty runs only after every column has been set.
                Call updateQnty()

            Catch ex As Exception
                MsgBox("Error in loading data, please reload data.", MsgBoxStyle.Critical, "Error")
                ListView1.Items.Clear()
            End Try

        End If

    End Function
End Class
