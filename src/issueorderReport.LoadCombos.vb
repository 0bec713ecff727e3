' Fills the order-number and id drop-down lists from the distinct values in the issueorder table,
' each sorted ascending, over the shared con connection.
Imports MySql.Data.MySqlClient
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    Private Sub issueorderReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both queries share one connection, which allows one open reader at a time, so each
        ' method closes its reader before the next runs.
        loadId()
        loadosno()

    End Sub
    Function loadosno() As Boolean
        Dim cmmn As New MySqlCommand

        cmmn.CommandText = "select distinct(osno) from issueorder order by osno"
        cmmn.Connection = con
        Dim rd As MySqlDataReader = cmmn.ExecuteReader
        ' Clearing first keeps a reload from duplicating entries.
        txtOrder.Items.Clear()
        Try
            Do While rd.Read = True
                txtOrder.Items.Add(rd.GetValue(0))
            Loop

            rd.Close()
        Catch ex As Exception
            MsgBox("Error in loading id.", MsgBoxStyle.Critical, "Error")
        Finally
            ' Runs even when reading fails, freeing the connection.
            rd.Close()
        End Try

    End Function

    Function loadId() As Boolean
        Dim cmmn As New MySqlCommand

        cmmn.CommandText = "select distinct(id) from issueorder order by id"
        cmmn.Connection = con
        Dim rd As MySqlDataReader = cmmn.ExecuteReader
        txtId.Items.Clear()
        Try
            Do While rd.Read = True
                ' Adds the raw column value, not a string.
                txtId.Items.Add(rd.GetValue(0))
            Loop

            rd.Close()
        Catch ex As Exception
            MsgBox("Error in loading id.", MsgBoxStyle.Critical, "Error")
        Finally
            rd.Close()
        End Try

    End Function

End Class
