' Windows form that, when loaded, fills three combo boxes with the distinct id, osno and slipno
' values of the issueorder table, adding each value to both the item list and the autocomplete
' source. The load handler clears ListView3, runs this fill, calls by_ord and by_id, and then
' hides and unchecks both radio buttons. The three queries run one after another on the shared
' connection con, and each reader is closed before the next query starts.
Imports MySql.Data.MySqlClient

Partial Public Class OrderIssRecReport
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Datto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Datfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents cmbodrno As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The radio buttons are reset after by_ord and by_id run, so the form opens with both hidden
    ''' and unchecked whatever those calls set.
    ''' </summary>
    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView3.Items.Clear()
        lod_id_odr()
        by_ord()
        by_id()
        RadioButton1.Visible = False
        RadioButton2.Visible = False
        RadioButton1.Checked = False
        RadioButton2.Checked = False

    End Sub
    ''' <summary>
    ''' Requires con to be open already. Items are appended without clearing the combo boxes, so
    ''' calling this again would add every value a second time.
    ''' </summary>
    Function lod_id_odr()
        ListView3.Items.Clear()
        Dim sql As String = "select distinct(id) from issueorder "
        Dim cmd As New MySqlCommand(sql, con)
        Dim r As MySqlDataReader
        r = cmd.ExecuteReader
        Try
            Do While r.Read
                ComboBox5.Items.Add(r.GetString(0))
                ' GetString throws on a NULL column value; the Finally block still closes the
                ' reader in that case.
                ComboBox5.AutoCompleteCustomSource.Add(r.GetString(0))
            Loop
        Finally
            ' A MySqlConnection allows one open reader at a time, so without this close the next
            ' ExecuteReader on con would fail.
            r.Close()
        End Try
        Dim newsql As String = "select distinct(osno) from issueorder "
        Dim newcmd As New MySqlCommand(newsql, con)
        Dim newr As MySqlDataReader
        newr = newcmd.ExecuteReader
        Try
            Do While newr.Read
                cmbodrno.Items.Add(newr.GetString(0))
                cmbodrno.AutoCompleteCustomSource.Add(newr.GetString(0))
            Loop
        Finally
            newr.Close()
        End Try
        ' Slip numbers go to ComboBox1, following the same pattern as the id and osno queries.
        Dim newsql1 As String = "select distinct(slipno) from issueorder "
        Dim newcmd1 As New MySqlCommand(newsql1, con)
        Dim newr1 As MySqlDataReader
        newr1 = newcmd1.ExecuteReader
        Try
            Do While newr1.Read
                ComboBox1.Items.Add(newr1.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(newr1.GetString(0))
            Loop
        Finally
            newr1.Close()
        End Try
    End Function

End Class
