' Records contract rates: each rate ties a cid, a quality and a design to a rate, a value chosen
' in cmbratein and a commission, kept as one row of the contractrate table. On load the form fills
' the quality and design drop-downs from their tables and lists every stored rate in ListView1.
' Saving first refuses a cid and quality pair already in the list, then checks for blanks, asks
' for confirmation, inserts the row and reloads the list. Every query runs on con, which the form
' uses but never opens or closes.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Public Class ContracterRat
    ''' <summary>
    ''' s is the next row index load_listdetails writes to, so it must be 0 whenever the list is
    ''' rebuilt from empty.
    ''' </summary>
    Dim s As Integer = 0
    Dim icheck As Integer

    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        Dim checkexist As Boolean
        checkexist = False

        ' Only column 0 (cid) and column 1 (quality) are compared; with a listed row of cid 7 and
        ' quality Q1, entering cid 7 and quality Q1 with a different design is still refused.
        For icheck = 0 To ListView1.Items.Count - 1
            If txtquality.Text = ListView1.Items(icheck).SubItems(1).Text And txtcid.Text = ListView1.Items(icheck).SubItems(0).Text Then
                checkexist = True
            End If
        Next

        If checkexist = True Then
            MsgBox("This rate already added", MsgBoxStyle.Information, "Error")
        Else : save_data()
        End If
    End Sub

    Function save_data() As Boolean
        Try
            ' In VB a String compared to Nothing is also true when the string is empty, so empty
            ' boxes count as blank; design and commission may be left empty.
            If txtcid.Text = Nothing Or txtquality.Text = Nothing Or txtrate.Text = Nothing Then
                MsgBox("There are blank some fields", MsgBoxStyle.Exclamation, "Blank fields")
                txtcid.Focus()
                Exit Function
            End If
            If MsgBox("Are you sure to Save this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
                Exit Function
            End If
            Dim insertstring As String
            ' The values are positional, so the six parameters must follow the column order of
            ' contractrate; each is sent as the control's text.
            insertstring = "insert into contractrate values(@cid,@quality,@design,@rate,@ratein,@commission)"
            Dim acomm As MySqlCommand
            acomm = New MySqlCommand(insertstring, con)
            acomm.Parameters.AddWithValue("@cid", txtcid.Text)
            acomm.Parameters.AddWithValue("@quality", txtquality.Text)
            acomm.Parameters.AddWithValue("@design", txtdesign.Text)
            acomm.Parameters.AddWithValue("@rate", txtrate.Text)
            acomm.Parameters.AddWithValue("@ratein", cmbratein.Text)
            acomm.Parameters.AddWithValue("@commission", txtcommission.Text)
            ' If the insert fails, control goes to the Catch, which leaves the function before the
            ' list is reloaded.
            acomm.ExecuteNonQuery()
            MsgBox("Data Save sucessfully", MsgBoxStyle.Information, "Data Saved")
            txtquality.Focus()
        Catch ex As Exception
            MsgBox("Error while insert data" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
        ' This runs after a save; blank fields, answering No or a failed insert return earlier
        ' and keep the form open. Reloading the list makes the saved row show up and
        ' count in the duplicate check.
        s = 0
        load_listdetails()
    End Function

    Private Sub btnAddToList_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btnremove_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from every contractrate row: column 0 becomes the item text and columns 1
    ''' to 5 its subitems, which keeps cid and quality where btnsave_Click looks for them.
    ''' </summary>
    Function load_listdetails() As Boolean
        ListView1.Items.Clear()
        Dim loadqry As String
        Dim loadcomm As MySqlCommand
        Dim loadreader As MySqlDataReader
        loadqry = ("select * from contractrate ")
        loadcomm = New MySqlCommand(loadqry, con)
        loadreader = loadcomm.ExecuteReader
        Try
            While loadreader.Read
                ListView1.Items.Add(loadreader.GetString(0))
                ' Items(s) points at the item just added only while s equals the item count before
                ' the Add, which is why s must start at 0 after the Clear.
                ListView1.Items(s).SubItems.Add(loadreader.GetString(1))
                ListView1.Items(s).SubItems.Add(loadreader.GetString(2))
                ListView1.Items(s).SubItems.Add(loadreader.GetString(3))
                ListView1.Items(s).SubItems.Add(loadreader.GetString(4))
                ListView1.Items(s).SubItems.Add(loadreader.GetString(5))
                s = s + 1
            End While
            loadreader.Close()
        Catch ex As Exception

        Finally
            loadreader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills the design drop-down with each distinct design; if reading fails, the error is
    ''' discarded and the items read so far stay.
    ''' </summary>
    Function load_Design() As Boolean
        txtdesign.Items.Clear()
        Dim sql1 As String
        Dim cmd1 As MySqlCommand
        Dim re1 As MySqlDataReader
        sql1 = ("select distinct (design) from design")
        cmd1 = New MySqlCommand(sql1, con)
        re1 = cmd1.ExecuteReader
        Try
            While re1.Read
                txtdesign.Items.Add(re1.GetString(0))
            End While
            re1.Close()
        Catch ex As Exception

        Finally
            re1.Close()
        End Try
    End Function
    Function load_Quality() As Boolean
        txtquality.Items.Clear()
        Dim sql1 As String
        Dim cmd1 As MySqlCommand
        Dim re1 As MySqlDataReader
        sql1 = ("select distinct (quality) from quality")
        cmd1 = New MySqlCommand(sql1, con)
        re1 = cmd1.ExecuteReader
        Try
            While re1.Read
                txtquality.Items.Add(re1.GetString(0))
            End While
            re1.Close()
        Catch ex As Exception

        Finally
            re1.Close()
        End Try
    End Function

    ''' <summary>
    ''' The quality list loads before the rate list, and the design list loads last.
    ''' </summary>
    Private Sub ContracterRat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        load_Quality()
        load_listdetails()
        load_Design()
    End Sub

    Private Sub txtrate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        ' Only letters are blocked; digits, signs, the decimal point, spaces and control keys such
        ' as Backspace still get through.
        If (Char.IsLetter(e.KeyChar) = True) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtrate.TextChanged

    End Sub

    Private Sub txtcommission_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcommission.KeyPress
        If (Char.IsLetter(e.KeyChar) = True) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtcommission_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcommission.TextChanged

    End Sub
End Class
