' A stock report form that switches the ListView's columns and fills two filter combo boxes from
' MySQL, depending on which radio button is chosen. RadioButton1 sets up a purchase-and-sale
' ledger and lists materials and sub-materials from purchasematerial. RadioButton2, through
' loddataitem, sets up an inward/outward balance ledger and lists qulty and design values from
' finiss. Choosing a material narrows the sub-material list from the materials table, and Button7
' starts the report for the chosen mode. Queries run on the shared connection con, which is never
' opened here, while con2 is opened and closed within a single handler.
Imports MySql.Data.MySqlClient
Partial Public Class Material_Purchase_and_Issue_Report
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbsubitem As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents cmbitem As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Button7 resets this to False before the RadioButton2 and RadioButton3 reports.
    ''' </summary>
    Private found As Boolean

    ''' <summary>
    ''' Runs only when RadioButton1 becomes checked, so unchecking it leaves the grid and lists as
    ''' the other mode set them.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ListView1.Items.Clear()
            ' ListView.Clear drops the columns as well as the rows, so the ten ledger columns
            ' below replace whatever the previous mode built.
            ListView1.Clear()
            ListView1.Columns.Add("Date", 80)
            ListView1.Columns.Add("Ch.No", 60)
            ListView1.Columns.Add("Particulars ", 160)
            ListView1.Columns.Add("Op bal", 110)
            ListView1.Columns.Add("Pur Qnt", 90)
            ListView1.Columns.Add("Sale Qnt", 90)
            ListView1.Columns.Add("Sale Val", 110)
            ListView1.Columns.Add("Stk Bal.", 110)
            ListView1.Columns.Add("Price", 80)
            ListView1.Columns.Add("Amount", 110)

            ' Blanking both filters keeps a value typed for the other mode from carrying into this
            ' report.
            cmbitem.Text = ""
            cmbsubitem.Text = ""

            Dim da2 As New MySqlCommand
            Dim DR As MySqlDataReader
            Try
                Dim sql As String = "select distinct(material) from purchasematerial order by material"
                da2 = New MySqlCommand(sql, con)


                ' If the query fails, the Catch closes the reader and the item list keeps its
                ' previous contents, because the clear below comes after ExecuteReader.
                DR = da2.ExecuteReader
                cmbitem.Items.Clear()
                cmbitem.AutoCompleteCustomSource.Clear()
                While DR.Read
                    cmbitem.Items.Add(DR.GetString(0))
                    cmbitem.AutoCompleteCustomSource.Add(DR.GetString(0))
                End While
                ' The reader must be closed before con runs another command, since a
                ' MySqlConnection allows only one open reader at a time.
                DR.Close()
            Catch ex As Exception
                If DR IsNot Nothing Then DR.Close()
            End Try
            Try
                ' The sub-material list reads through con2, which is opened and closed here. The
                ' Catch also closes it, so each call starts from a closed connection.
                con2.Open()
                Dim sql As String = "select distinct(submaterial) from purchasematerial order by submaterial"
                da2 = New MySqlCommand(sql, con2)


                DR = da2.ExecuteReader
                cmbsubitem.Items.Clear()
                cmbsubitem.AutoCompleteCustomSource.Clear()
                While DR.Read
                    cmbsubitem.Items.Add(DR.GetString(0))
                    cmbsubitem.AutoCompleteCustomSource.Add(DR.GetString(0))
                End While

                DR.Close()
                con2.Close()
            Catch ex As Exception
                If DR IsNot Nothing Then DR.Close()
                con2.Close()
            End Try
        End If
    End Sub

    Private Sub cmbref_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the sub-material list for the chosen material. It reads the materials table, not
    ''' the purchasematerial table that RadioButton1 loads from.
    ''' </summary>
    Private Sub cmbitem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbitem.SelectedIndexChanged
        Dim da2 As New MySqlCommand
        ' The list is cleared before the query, so a failed query leaves it empty rather than
        ' stale.
        cmbsubitem.Items.Clear()
        cmbsubitem.AutoCompleteCustomSource.Clear()

        Dim DR As MySqlDataReader
        Try
            Dim sql As String = "select distinct(submaterial) from materials where material = @material order by submaterial"
            da2 = New MySqlCommand(sql, con)
            ' The material name is passed as a parameter, so quotes or other special characters in
            ' the name cannot alter the SQL.
            da2.Parameters.AddWithValue("@material", cmbitem.Text)


            DR = da2.ExecuteReader
            While DR.Read
                cmbsubitem.Items.Add(DR.GetString(0))
                cmbsubitem.AutoCompleteCustomSource.Add(DR.GetString(0))
            End While
            DR.Close()
        Catch ex As Exception
            If DR IsNot Nothing Then DR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with each distinct name in purchasematerial, in sorted order, for
    ''' autocomplete and selection. It uses con and empties both lists first.
    ''' </summary>
    Public Function loadname()
        Dim da3 As New MySqlCommand
        ComboBox1.AutoCompleteCustomSource.Clear()
        ComboBox1.Items.Clear()
        Dim DR As MySqlDataReader
        Try
            Dim sql As String = "select distinct(name) from purchasematerial order by name"
            da3 = New MySqlCommand(sql, con)


            DR = da3.ExecuteReader

            While DR.Read
                ComboBox1.Items.Add(DR.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(DR.GetString(0))
            End While
            DR.Close()

        Catch ex As Exception
            If DR IsNot Nothing Then DR.Close()
        End Try

    End Function

    ''' <summary>
    ''' No Checked test here, so loddataitem reruns both when RadioButton2 is checked and when it is
    ''' cleared.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        loddataitem()
    End Sub
    ''' <summary>
    ''' Sets up the eight-column balance ledger and fills cmbitem with distinct qulty values and
    ''' cmbsubitem with distinct design values from finiss. Each query is in its own Try, so a
    ''' failure in the first still lets the second load.
    ''' </summary>
    Public Function loddataitem()
        ListView1.Items.Clear()
        ListView1.Clear()
        ListView1.Columns.Add("Date", 80)
        ListView1.Columns.Add("Ch.No", 80)
        ListView1.Columns.Add("Partiqularse ", 150)
        ListView1.Columns.Add("Opn.Bal.", 80)
        ListView1.Columns.Add("Inw.Qnt.", 80)
        ListView1.Columns.Add("Outw.Qnt.", 80)
        ListView1.Columns.Add("Clo.Bal.", 80)
        ' The narrow last column holds only a debit or credit marker.
        ListView1.Columns.Add("Dr./ Cr.", 35)
        cmbitem.Text = ""
        cmbsubitem.Text = ""
        Dim da2 As New MySqlCommand
        Dim DR As MySqlDataReader
        Try
            Dim sql As String = "select distinct(qulty) from finiss order by qulty"
            da2 = New MySqlCommand(sql, con)


            DR = da2.ExecuteReader
            cmbitem.Items.Clear()
            cmbitem.AutoCompleteCustomSource.Clear()
            While DR.Read
                cmbitem.Items.Add(DR.GetString(0))
                cmbitem.AutoCompleteCustomSource.Add(DR.GetString(0))
            End While
            ' The reader is closed before the design query reuses con, since con can hold only one
            ' open reader.
            DR.Close()
        Catch ex As Exception
            If DR IsNot Nothing Then DR.Close()
        End Try
        Try
            Dim sql As String = "select distinct(design) from finiss order by design"
            da2 = New MySqlCommand(sql, con)


            DR = da2.ExecuteReader
            cmbsubitem.Items.Clear()
            cmbsubitem.AutoCompleteCustomSource.Clear()
            While DR.Read
                cmbsubitem.Items.Add(DR.GetString(0))
                cmbsubitem.AutoCompleteCustomSource.Add(DR.GetString(0))
            End While

            DR.Close()

        Catch ex As Exception
            If DR IsNot Nothing Then DR.Close()
        End Try

    End Function

    ''' <summary>
    ''' Clears old rows first, then dispatches on the mode. Only the RadioButton1 mode shows Label3
    ''' and goes on to timer and pur_date2. The other two modes only reset found, which leaves the
    ''' grid empty.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ListView1.Items.Clear()
        If RadioButton1.Checked = True Then
            Label3.Visible = True
            timer()
            pur_date2()
        ElseIf RadioButton2.Checked = True Then
            found = False

        ElseIf RadioButton3.Checked = True Then
            found = False
        End If

    End Sub
End Class
