' Lists each distinct slip number from issueorder in lv, with the id and date of one matching row,
' and fills ComboBox1 with the distinct ids for picking and autocomplete. On load, load_id fills
' the combo box, then loaddata counts slips with CountData to size ProgressBar1 and walks the
' slips again, advancing the bar for each row added. The shared field cnt carries that count, so
' CountData must run before the bar is sized.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Dim wp As Decimal
    Dim cnt As Integer
    Private Sub Form67_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_id()
        Me.DoubleBuffered = True
        wp = 2
        ' loaddata fills lv and ProgressBar1, so it runs here on the form's thread, not on BackgroundWorker1.
        loaddata()
    End Sub
    Function load_id()
        ' Both the item list and the autocomplete source are cleared before refilling, so repeated
        ' calls from the load handler and from loaddata do not duplicate ids.
        ComboBox1.Items.Clear()
        ComboBox1.AutoCompleteCustomSource.Clear()
        Dim sel As String = "select distinct(id) from issueorder order by id"
        Dim cmd As New MySqlCommand(sel, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            Do While dr.Read
                Me.ComboBox1.Items.Add(dr.GetString(0))
                Me.ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()
        Catch ex As Exception
            dr.Close()
            MessageBox.Show(ex.Message)
            Exit Function
        End Try
    End Function
    Function CountData() As Boolean
        ' Counts every row of the same distinct-slipno query that loaddata walks, so cnt equals
        ' the most rows loaddata can add; three distinct slips give cnt 3.
        cnt = 0
        Dim sel As String = "select distinct(slipno) from issueorder order by slipno"
        Dim cmd As New MySqlCommand(sel, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Do While (dr.Read)
            cnt = cnt + 1
        Loop
        dr.Close()
    End Function
    Function loaddata() As Boolean
        CountData()
        load_id()
        Dim sel As String = "select distinct(slipno) from issueorder order by slipno "
        Dim cmd As New MySqlCommand(sel, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim rowIndex As Integer = 0
        ProgressBar1.Maximum = cnt
        Try
            Do While (dr.Read)
                ' Each slip's lookup runs on con1 because con still holds the open outer reader,
                ' and a MySQL connection allows only one open reader at a time.
                con1.Open()
                Try
                    sel = "select id,dat from issueorder where slipno=@slipno "
                    cmd = New MySqlCommand(sel, con1)
                    cmd.Parameters.AddWithValue("@slipno", dr.GetString(0))
                    Dim dr1 As MySqlDataReader = cmd.ExecuteReader
                    Try
                        ' Only the first matching row's id and date are used; rowIndex matches the
                        ' item just added only while lv starts empty.
                        If (dr1.Read) Then
                            lv.Items.Add(dr1.GetString(0))
                            lv.Items(rowIndex).SubItems.Add(dr.GetString(0))
                            lv.Items(rowIndex).SubItems.Add(dr1.GetString(1))
                            rowIndex = rowIndex + 1
                            ' Value stays within Maximum because at most one item is added per
                            ' slip that CountData counted; with 3 slips it steps 1, 2, 3.
                            ProgressBar1.Value = rowIndex
                        End If
                    Finally
                        dr1.Close()
                    End Try
                Finally
                    con1.Close()
                End Try
            Loop
        Finally
            dr.Close()
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Me.Invoke(New MethodInvoker(Sub() loaddata()))
    End Sub

    Private Sub lv_KeyDown(sender As Object, e As KeyEventArgs) Handles lv.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub
End Class
