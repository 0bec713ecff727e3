' Fills the form's contractor and slip combo boxes from the recieved and issueorder tables over
' the shared connection con. On load, cmbId gets every contractor id and cmbSlip every distinct
' slip number, and the bank name box takes the checked payment mode's caption. loadSlip and
' load_slip_byid later narrow cmbSlip to the id in cmbId.
Imports MySql.Data.MySqlClient


Partial Public Class Payments2
    Inherits System.Windows.Forms.Form

    Private Sub Payments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Contractor ids load first. Every query here shares con, which allows only one open
        ' reader at a time, so each reader must close before the next command runs.
        Call loadContractor()

        cmbSlip.Items.Clear()
        Dim sql As String = "select distinct(slipno) from recieved "
        Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
        Dim dr As MySqlDataReader
        ' This call is outside the Try, so a failing query escapes the handler; only errors while
        ' reading rows are swallowed.
        dr = cmd.ExecuteReader

        Try
            While dr.Read
                cmbSlip.Items.Add(dr.GetValue(0))
                cmbSlip.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
        Finally
            ' Finally closes the reader even when reading fails, which frees con for the next
            ' command.
            dr.Close()
        End Try


        ' With neither radio button checked, txtBankName is left unchanged.
        If rbPayBank.Checked = True Then
            txtBankName.Text = rbPayBank.Text

        ElseIf rbPayCash.Checked = True Then
            txtBankName.Text = rbPayCash.Text

        End If
    End Sub

    Public Function loadSlip() As Boolean
        Dim dr As MySqlDataReader

        Try
            cmbSlip.Items.Clear()
            Dim sql As String = "select distinct(slipno) from recieved where id=@id"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
            ' An id with no rows leaves cmbSlip empty.
            cmd.Parameters.AddWithValue("@id", cmbId.Text)
            dr = cmd.ExecuteReader

            Try
                While dr.Read
                    cmbSlip.Items.Add(dr.GetValue(0))
                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Public Function load_slip_byid() As Boolean
        Dim dr As MySqlDataReader

        Try
            cmbSlip.Items.Clear()
            ' Unlike loadSlip, this reads from issueorder and also adds each slip to autocomplete.
            Dim sql As String = "select distinct(slipno) from issueorder where id=@id"
            Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@id", cmbId.Text)
            dr = cmd.ExecuteReader

            Try
                While dr.Read
                    cmbSlip.Items.Add(dr.GetValue(0))
                    cmbSlip.AutoCompleteCustomSource.Add(dr.GetString(0))

                End While
                dr.Close()
            Catch ex As Exception
            Finally
                dr.Close()
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Public Function loadContractor() As Boolean
        Dim dr As MySqlDataReader
        cmbId.Items.Clear()
        Dim sql As String = "select distinct(id) from recieved"
        Dim cmd As MySqlCommand = New MySqlCommand(sql, con)
        ' A failure here propagates to the caller, Payments_Load.
        dr = cmd.ExecuteReader
        Try
            While dr.Read
                cmbId.Items.Add(dr.GetValue(0))
                cmbId.AutoCompleteCustomSource.Add(dr.GetString(0))

            End While
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
