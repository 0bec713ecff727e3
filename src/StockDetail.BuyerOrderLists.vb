' Drives the stock detail form's filter panels and fills its order number and buyer code combo
' boxes from the MySQL tables finishedstock and ordersheet. The radio button handlers switch
' between a date group and a name group, and choosing the name option reloads the order numbers
' first. Every loader runs its query on the form's shared connection con and closes its reader
' before returning, so each call leaves the connection free for the next command.
Imports MySql.Data.MySqlClient

Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents sel_names As System.Windows.Forms.GroupBox
    Friend WithEvents sbd As System.Windows.Forms.CheckBox
    Friend WithEvents gbdate As System.Windows.Forms.GroupBox

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel8.Visible = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Panel9.Visible = False
    End Sub

    ''' <summary>
    ''' Only the checked transition acts, so leaving the date option changes nothing here.
    ''' </summary>
    Private Sub rbdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdate.CheckedChanged
        If rbdate.Checked = True Then
            sel_names.Enabled = False
            sel_names.Visible = False
            gbdate.Visible = True
            gbdate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The list is reloaded each time the name option is picked, so it reflects the current
    ''' in-stock choice on RadioButton1.
    ''' </summary>
    Private Sub rbname_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbname.CheckedChanged
        If rbname.Checked = True Then
            Call LoadNames()
            sel_names.Enabled = True
            sel_names.Visible = True
            gbdate.Visible = False
            gbdate.Enabled = False
        Else
            ' Leaving the name option clears sbd so it cannot stay ticked while hidden.
            sbd.Checked = False
        End If
    End Sub

    Public Function LoadNames() As Boolean
        ' Both lists are cleared first so that repeated calls do not pile up duplicate entries.
        cmbosno.Items.Clear()
        cmbosno.AutoCompleteCustomSource.Clear()
        Dim cmd As MySqlCommand
        ' When RadioButton1 is checked, only order numbers that have a row with instock=1 are
        ' listed.
        If RadioButton1.Checked = True Then
            cmd = New MySqlCommand("select distinct(osno) from finishedstock where instock=1", con)
        Else
            cmd = New MySqlCommand("select distinct(osno) from finishedstock", con)
        End If

        Dim rsLocal2 As MySqlDataReader
        rsLocal2 = cmd.ExecuteReader
        While rsLocal2.Read = True
            cmbosno.Items.Add(rsLocal2.GetValue(0))
            cmbosno.AutoCompleteCustomSource.Add(rsLocal2.GetValue(0))
        End While
        rsLocal2.Close()
    End Function

    ''' <summary>
    ''' Lists the order numbers for the buyer code typed or picked in cmbbyrcod; an empty box
    ''' matches only rows whose buyer code is an empty string.
    ''' </summary>
    Public Function Loadbyrord() As Boolean
        cmbosno.Items.Clear()
        cmbosno.AutoCompleteCustomSource.Clear()
        Dim sql As String = "select distinct(osno) from ordersheet where buyercode= @buyercode order by osno "
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@buyercode", cmbbyrcod.Text)
        Dim rsLocal2 As MySqlDataReader
        rsLocal2 = cmd.ExecuteReader
        While rsLocal2.Read = True
            cmbosno.Items.Add(rsLocal2.GetValue(0))
            cmbosno.AutoCompleteCustomSource.Add(rsLocal2.GetValue(0))
        End While
        rsLocal2.Close()
    End Function

    Public Function Loadbyr() As Boolean
        cmbbyrcod.Items.Clear()
        Dim sql As String = "select distinct(buyercode) from ordersheet order by buyercode "
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql, con)
        Dim rsLocal2 As MySqlDataReader
        rsLocal2 = cmd.ExecuteReader
        While rsLocal2.Read = True
            cmbbyrcod.Items.Add(rsLocal2.GetValue(0))
            cmbbyrcod.AutoCompleteCustomSource.Add(rsLocal2.GetValue(0).ToString)
        End While
        rsLocal2.Close()
    End Function

    ''' <summary>
    ''' This runs on every change in either direction, so unchecking also shows the date group.
    ''' </summary>
    Private Sub radiodate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiodate.CheckedChanged
        gbdate.Visible = True
        gbdate.Enabled = True
        sel_names.Visible = False
    End Sub

    ''' <summary>
    ''' The "all" option hides both the date and name groups, so neither filter is shown.
    ''' </summary>
    Private Sub rball_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rball.CheckedChanged
        If rball.Checked = True Then
            gbdate.Visible = False
            gbdate.Enabled = False
            sel_names.Visible = False
        End If
    End Sub

End Class
