' Fills the form's lookup controls from table issueorder. It fills the order-sheet list for the id
' in txtId, the id combo for the slip in cmbchallan, and the slip combo for the id in cmbid.
' Queries run on con, which must already be open. The per-order-sheet count runs on con1, opened
' and closed around each count. loadOrdersheet, Setid and load_SlipNo never set a return value, so
' each returns False.
Imports MySql.Data.MySqlClient
Partial Public Class recieve2
    Inherits System.Windows.Forms.Form

    Private strsz As New List(Of String)
    Dim firstBal As String

    ''' <summary>
    ''' Lists the slips issued to txtId (date, slip, order sheet, count, dd), as recieve does.
    ''' </summary>
    Public Function loadOrdersheet() As Boolean
        listOrdersheet.Items.Clear()
        ' With no id the list stays empty and the function returns before touching the database.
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
        ' Slips are handled one at a time, so list rows come out grouped by slip in the order the
        ' distinct query returned them.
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
                ' A second connection is needed because dr still holds an open reader on con, and
                ' a MySQL connection allows only one open reader at a time.
                con1.Open()
                Dim sql1 As String
                ' Counts the rows sharing this slip, id and order sheet; that count is shown as
                ' the fourth column.
                sql1 = "select quantity from issueorder where slipno=@slipno and id=@id and osno=@osno"
                Dim cmd1 As MySqlCommand
                cmd1 = New MySqlCommand(sql1, con1)
                cmd1.Parameters.AddWithValue("@slipno", slipn(i))
                cmd1.Parameters.AddWithValue("@id", txtId.Text)
                cmd1.Parameters.AddWithValue("@osno", dr.GetValue(2).ToString())
                Dim dr1 As MySqlDataReader
                dr1 = cmd1.ExecuteReader
                Do While dr1.Read
                    rcvd = rcvd + 1
                    k = k + 1
                Loop
                dr1.Close()


                con1.Close()
                ' pull is the index of the item about to be added, so the sub-items attach to it:
                ' date, slip, order sheet, count, dd.
                pull = listOrdersheet.Items.Count
                listOrdersheet.Items.Add(dr.GetValue(1))
                listOrdersheet.Items(pull).SubItems.Add(slipn(i))
                listOrdersheet.Items(pull).SubItems.Add(dr.GetValue(2))
                listOrdersheet.Items(pull).SubItems.Add(rcvd)
                listOrdersheet.Items(pull).SubItems.Add(dr.GetValue(3))
                ' The row just read is the first of its order sheet's rcvd rows, so the other
                ' rcvd - 1 are skipped.
                For a As Integer = 1 To rcvd - 1
                    ' For example, rows for sheets 5, 5, 7 on one slip give two items: sheet 5
                    ' with count 2 (one row skipped) and sheet 7 with count 1 (no skip).
                    dr.Read()
                Next

            Loop
            dr.Close()
        Next

    End Function

    Function loadData_id() As Boolean
        Return loadData()
    End Function

    ''' <summary>
    ''' The id that the slip in cmbchallan was issued to.
    ''' </summary>
    Function Setid() As Boolean
        Dim cmd As New MySqlCommand("select distinct(id) from issueorder where slipno=@slipno", con)
        cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        cmbid.Items.Clear()
        ' Each read overwrites cmbid.Text, so with several ids the last one read stays shown; with
        ' none, the text keeps its old value.
        While dr.Read
            cmbid.Items.Add(dr.GetString(0))
            cmbid.Text = dr.GetString(0)
        End While
        dr.Close()
    End Function

    ''' <summary>
    ''' The slips issued to the id in cmbid.
    ''' </summary>
    Function load_SlipNo() As Boolean
        Dim cmd As New MySqlCommand("select distinct(slipno) from issueorder where id=@id", con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' Cleared first so repeated calls replace the entries rather than append to them.
        cmbchallan.Items.Clear()
        While dr.Read
            cmbchallan.Items.Add(dr.GetString(0))
        End While
        dr.Close()
    End Function
End Class
