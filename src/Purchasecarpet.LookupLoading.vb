' Fills the purchase form's lookup combo boxes and autocomplete lists from MySQL tables, proposes
' the next challan number, and stages carpet entries as rows in ListView1. Every query runs on the
' shared connection con, and each reader is closed before the next command executes, so the
' loaders run strictly one after another. adddata_list checks the entry fields, appends a
' fourteen-column row and advances the shared row index i, while clear_add resets a few fields
' between entries.
Imports MySql.Data.MySqlClient
Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends distinct values from the quality, design, siz and color tables to the matching combo
    ''' boxes, each list sorted by its text. Items are added without clearing, so running this and
    ''' loadOthers on the same form lists each value twice. With no Try block here, a database error
    ''' reaches the caller, and the function returns its default False.
    ''' </summary>
    Public Function loadAll() As Boolean
        Dim sql1 As String = "select distinct(quality) from quality order by quality "
        Dim cmd1 As New MySqlCommand(sql1, con)
        Dim read1 As MySqlDataReader = cmd1.ExecuteReader
        Do While read1.Read
            Me.cmbquality.Items.Add(read1.GetString(0))
        Loop
        ' A MySQL connection allows one open reader at a time, so each reader is closed before the
        ' next ExecuteReader on con.
        read1.Close()
        'load combo design
        Dim sql2 As String = "select distinct(design) from design order by design "
        Dim cmd2 As New MySqlCommand(sql2, con)
        Dim read2 As MySqlDataReader = cmd2.ExecuteReader
        Do While read2.Read
            Me.cmbdesign.Items.Add(read2.GetString(0))
        Loop
        read2.Close()
        'load combo size
        Dim sql3 As String = "select distinct(siz) from siz order by siz "
        Dim cmd3 As New MySqlCommand(sql3, con)
        Dim read3 As MySqlDataReader = cmd3.ExecuteReader
        Do While read3.Read
            Me.cmbsiz.Items.Add(read3.GetString(0))
        Loop
        read3.Close()
        'load combo color
        Dim sql4 As String = "select distinct(color) from color order by color "
        Dim cmd4 As New MySqlCommand(sql4, con)
        Dim read4 As MySqlDataReader = cmd4.ExecuteReader
        Do While read4.Read
            Me.cmbcolor.Items.Add(read4.GetString(0))
        Loop
        read4.Close()
    End Function
    ''' <summary>
    ''' Loads each distinct order sheet number into txtorderno's autocomplete source; read errors
    ''' are swallowed and Finally closes the reader either way.
    ''' </summary>
    Public Function lodosno()
        'order sheet
        Dim sqlos As String = "select distinct(osno) from ordersheet order by osno"
        Dim cmdos As New MySqlCommand(sqlos, con)
        Dim dros As MySqlDataReader = cmdos.ExecuteReader
        Try
            Do While dros.Read = True
                txtorderno.AutoCompleteCustomSource.Add(dros.GetString(0))
            Loop
            dros.Close()
        Catch ex As Exception
        Finally
            dros.Close()
        End Try
    End Function
    Private Sub Purchasecarpet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel12.Visible = False

        Panel12.Enabled = False

        Panelprinttype.Visible = False
        ' The loaders below share con and each closes its own reader, which the next command
        ' needs; the save button starts disabled.
        MaxChallan()
        lbacarpetno.Text = CarpetName
        lodosno()
        aoto_nam()
        loadCollection()
        loadSape()
        loadOthers()
        btnsavedata.Enabled = False
        auto_crptno()
        Dim dr As MySqlDataReader
        Try
            'load size from sizescale

            Dim sqlsizest As String = "select distinct(msize) from sizescale "
            Dim cmdsizest As New MySqlCommand(sqlsizest, con)
            dr = cmdsizest.ExecuteReader()
            ' Only Items is cleared, so the autocomplete source keeps any entries it already had.
            cmbstdsiz.Items.Clear()

            While dr.Read = True
                cmbstdsiz.Items.Add(dr.GetString(0))
                cmbstdsiz.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            dr.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same four lookups as loadAll, but also feeds each combo's AutoCompleteCustomSource.
    ''' Each query has its own Try, so a failure in one table is skipped silently and the next table
    ''' still loads.
    ''' </summary>
    Public Function loadOthers() As Boolean
        'load combo quality
        Dim sql1 As String = "select distinct(quality) from quality order by quality "
        Dim cmd1 As New MySqlCommand(sql1, con)
        Dim read1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            Do While read1.Read()
                Me.cmbquality.Items.Add(read1.GetString(0))
                Me.cmbquality.AutoCompleteCustomSource.Add(read1.GetString(0))
            Loop
            read1.Close()
        Catch ex As Exception
        Finally
            read1.Close()
        End Try

        'load combo design
        Dim sql2 As String = "select distinct(design) from design order by design "
        Dim cmd2 As New MySqlCommand(sql2, con)
        Dim read2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            Do While read2.Read()
                Me.cmbdesign.Items.Add(read2.GetString(0))
                Me.cmbdesign.AutoCompleteCustomSource.Add(read2.GetString(0))
            Loop
            read2.Close()
        Catch ex As Exception
        Finally
            read2.Close()
        End Try
        'load combo size
        Dim sql3 As String = "select distinct(siz) from siz order by siz "
        Dim cmd3 As New MySqlCommand(sql3, con)
        Dim read3 As MySqlDataReader = cmd3.ExecuteReader
        Try

            Do While read3.Read()

                Me.cmbsiz.Items.Add(read3.GetString(0))
                Me.cmbsiz.AutoCompleteCustomSource.Add(read3.GetString(0))
            Loop
            read3.Close()
        Catch ex As Exception
        Finally
            read3.Close()
        End Try
        'load combo color
        Dim sql4 As String = "select distinct(color) from color order by color "
        Dim cmd4 As New MySqlCommand(sql4, con)
        Dim read4 As MySqlDataReader = cmd4.ExecuteReader
        Try
            Do While read4.Read()

                Me.cmbcolor.Items.Add(read4.GetString(0))
                Me.cmbcolor.AutoCompleteCustomSource.Add(read4.GetString(0))
            Loop

        Catch ex As Exception
        Finally
            read4.Close()
        End Try
    End Function
    Public Function loadSape() As Boolean
        'load combo shape
        Dim sql5 As String = "select distinct(shape) from shape order by shape "
        Dim cmd5 As New MySqlCommand(sql5, con)
        Dim read5 As MySqlDataReader = cmd5.ExecuteReader
        Try

            Do While read5.Read()


                Me.cmbShape.Items.Add(read5.GetString(0))
                Me.cmbShape.AutoCompleteCustomSource.Add(read5.GetString(0))
            Loop
            read5.Close()
        Catch ex As Exception
        Finally
            read5.Close()
        End Try
    End Function
    ''' <summary>
    ''' GetValue adds the raw column value as the item, while the autocomplete source takes the
    ''' string from GetString.
    ''' </summary>
    Public Function loadCollection() As Boolean
        'load collection no
        Dim sqlcol As String = "select distinct(collectionno) from collection order by collectionno "
        Dim cmdcol As New MySqlCommand(sqlcol, con)
        Dim drcol As MySqlDataReader = cmdcol.ExecuteReader
        Try
            Do While drcol.Read = True
                Me.cmbCollectionNo.Items.Add(drcol.GetValue(0))
                Me.cmbCollectionNo.AutoCompleteCustomSource.Add(drcol.GetString(0))
            Loop
            drcol.Close()
        Catch ex As Exception
        Finally
            drcol.Close()
        End Try
    End Function
    ''' <summary>
    ''' Proposes one more than the largest challan in purchase, scanning every row on the client.
    ''' Example: stored 3, 7, 5 leaves 7, so txtchallan shows 8; an empty table gives 1. Values
    ''' below zero never replace the starting 0.
    ''' </summary>
    Public Function MaxChallan() As Boolean
        Try
            Dim iNxtChalln As Integer = 0
            Dim newNo As Integer
            Dim sqlchk As String = "select challan from purchase"
            Dim drchk As MySqlDataReader
            Try
                Dim cmdchk As New MySqlCommand(sqlchk, con)
                drchk = cmdchk.ExecuteReader
                Do While drchk.Read()
                    newNo = drchk.GetValue(0)
                    If newNo < iNxtChalln Then
                    Else
                        iNxtChalln = newNo
                    End If
                Loop
                drchk.Close()
                Me.txtchallan.Text = iNxtChalln + 1
            Catch ex As Exception
                ' If reading fails midway, the largest value seen so far is shown without the +1.
                ' If ExecuteReader itself failed, drchk is Nothing, Close throws, and the outer
                ' handler shows the error box.
                drchk.Close()
                Me.txtchallan.Text = iNxtChalln
            End Try
        Catch ex As Exception
            MsgBox("Error in challan number", MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Checks required fields in a fixed order and focuses the first empty one, returning the
    ''' default False. Otherwise it appends one row and returns True, even when the Try below
    ''' swallowed an error.
    ''' </summary>
    Public Function adddata_list() As Boolean


        If txtcarpetno.Text = "" Then
            MsgBox(CarpetName & "Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            txtcarpetno.Focus()
        ElseIf txtnameid.Text = "" Then
            MsgBox("Name or ID Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            txtnameid.Focus()
        ElseIf cmbquality.Text = "" Then
            MsgBox("Quality Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            cmbquality.Focus()
        ElseIf cmbsiz.Text = "" Then
            MsgBox("Size Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            cmbsiz.Focus()
        ElseIf cmbcolor.Text = "" Then
            MsgBox("Color Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            cmbcolor.Focus()
        ElseIf cmbdesign.Text = "" Then
            MsgBox("Design Field is Empty", MsgBoxStyle.Information, "Require Field Exception")
            cmbdesign.Focus()

        Else

            Try
                Dim CarpetVal As String

                ' Text is compared with the number 1 by late-bound conversion: "1" uses the typed
                ' carpet number, any other number uses CarpetNo, and non-numeric text throws,
                ' which the Catch swallows before any row is added.
                If Me.txtqnt.Text = 1 Then
                    CarpetVal = txtcarpetno.Text
                Else
                    CarpetVal = CarpetNo
                End If
                ListView1.Items.Add(CarpetVal)
                ' i must equal the index of the row just added, and it is advanced only after all
                ' fourteen columns are in. The column order is carpet, quality, design, size,
                ' color, area, rate, total, rejected, shape, remarks, balance, rtlp, weight.
                ListView1.Items.Item(i).SubItems.Add(cmbquality.Text)
                ListView1.Items.Item(i).SubItems.Add(cmbdesign.Text)
                ListView1.Items.Item(i).SubItems.Add(cmbsiz.Text)
                ListView1.Items.Item(i).SubItems.Add(cmbcolor.Text)
                ListView1.Items.Item(i).SubItems.Add(txtarea.Text)
                ' Rate and total are parsed as decimals and shown with two places, so 12.5 becomes
                ' 12.50. Non-numeric text throws and leaves the row with only its earlier columns.
                ListView1.Items.Item(i).SubItems.Add(Format(Convert.ToDecimal(txtrate.Text), "0.00"))
                ListView1.Items.Item(i).SubItems.Add(Format(Convert.ToDecimal(txttotal.Text), "0.00"))
                ' Rejected rows get "Yes", the others "No"; shape, remarks, balance, rtlp and
                ' weight follow on every row, where the save routines read them.
                If cbRejected.Checked = True Then
                    ListView1.Items.Item(i).SubItems.Add("Yes")
                Else
                    ListView1.Items.Item(i).SubItems.Add("No")
                End If
                ListView1.Items.Item(i).SubItems.Add(cmbShape.Text)
                ListView1.Items.Item(i).SubItems.Add(txtremarks.Text)
                ListView1.Items.Item(i).SubItems.Add(txtbalance.Text)
                ListView1.Items.Item(i).SubItems.Add(txtrtlp.Text)
                ListView1.Items.Item(i).SubItems.Add(txtweight.Text)

                i = i + 1
            Catch ex As Exception

            End Try
            Return True

        End If
    End Function

    ''' <summary>
    ''' Resets size, remarks, rate and panelty for the next entry, while quality, design, color and
    ''' the other fields keep their values. Returns the default False.
    ''' </summary>
    Public Function clear_add() As Boolean

        Me.cmbsiz.Text = ""
        Me.txtremarks.Text = ""
        Me.txtrate.Text = 0.ToString
        Me.txtpanelty.Text = 0.ToString

    End Function
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        FadeClose(Me)
    End Sub
End Class
