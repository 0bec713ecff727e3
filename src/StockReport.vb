' The form lets the user pick one of six stock-report option panels and set each panel's date
' range. Each of Button3 through Button8 shows one panel and hides the other five. Check boxes and
' radio buttons switch a range between "From" and "Upto" modes by relabeling one label and hiding
' or showing a second label and a date picker. finshing fills CheckedListBox1 with finishing names
' read through the shared connection con, which must be open when it is called.
Imports MySql.Data.MySqlClient
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Chkqlity As System.Windows.Forms.CheckBox
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlprintstockbydate As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlprintbyquality As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlprintstockbydesign As System.Windows.Forms.Panel
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pnlprintstockbycolor As System.Windows.Forms.Panel

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FadeClose(Me)
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Every panel's Visible is set explicitly, so exactly one panel ends up visible no matter
        ' which one was showing before.
        pnlprintallstocks.Visible = True
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Button4 shows the date panel; Button9 hides all six panels and shows none.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = True
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Shows only the quality panel and hides the other five.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = True
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Shows only the design panel and hides the other five.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = True
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Shows only the color panel and hides the other five.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = True
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    ''' <summary>
    ''' Shows only the size panel and hides the other five.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = True
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        pnlprintallstocks.Visible = False
        pnlprintbyquality.Visible = False
        pnlprintstockbycolor.Visible = False
        pnlprintstockbydate.Visible = False
        pnlprintstockbydesign.Visible = False
        pnlprintstockbysize.Visible = False
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged

    End Sub

    ''' <summary>
    ''' This handler is tied to Click, not CheckedChanged, so setting CheckBox7.Checked from code
    ''' does not relabel or hide the controls; only a click does.
    ''' </summary>
    Private Sub CheckBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.Click
        ' When checked, the range is "Upto" and has a single bound, so Label22 and DateTimePicker9
        ' are hidden. When unchecked, "From" is restored and both are shown again.
        If CheckBox7.Checked = True Then
            Label23.Text = "Upto"
            Label22.Visible = False
            DateTimePicker9.Visible = False
        Else
            Label23.Text = "From"
            Label22.Visible = True
            DateTimePicker9.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Same toggle as CheckBox7, applied to Label18, Label17 and DateTimePicker7. It runs on any
    ''' change of Checked, including changes made from code.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Label18.Text = "Upto"
            Label17.Visible = False
            DateTimePicker7.Visible = False
        Else
            Label18.Text = "From"
            Label17.Visible = True
            DateTimePicker7.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to the design panel's Label13, Label12 and DateTimePicker5.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label13.Text = "Upto"
            Label12.Visible = False
            DateTimePicker5.Visible = False
        Else
            Label13.Text = "From"
            Label12.Visible = True
            DateTimePicker5.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to the quality panel's Label6, Label5 and DateTimePicker3.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Text = "Upto"
            Label5.Visible = False
            DateTimePicker3.Visible = False
        Else
            Label6.Text = "From"
            Label5.Visible = True
            DateTimePicker3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' RadioButton1 selects "Upto" for the date panel by hiding Label4 and DateTimePicker2. When it
    ''' becomes unchecked, its else branch restores "From".
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            Label3.Text = "Upto"
            Label4.Visible = False
            DateTimePicker2.Visible = False
        Else
            Label3.Text = "From"
            Label4.Visible = True
            DateTimePicker2.Visible = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' This sets the same "From" state that RadioButton1's unchecked branch sets, so the result
        ' is the same whichever handler runs. When RadioButton2 is unchecked, nothing happens
        ' here.
        If RadioButton2.Checked = True Then
            Label3.Text = "From"
            Label4.Visible = True
            DateTimePicker2.Visible = True
        Else

        End If
    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' Any change to CheckBox11, whether to checked or unchecked, leaves CheckedListBox1
        ' enabled.
        CheckedListBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends one list item per row and never clears the list first, so calling it twice lists
    ''' every finishing name twice.
    ''' </summary>
    Function finshing() As Boolean
        ' Declared outside the Try so the Finally block can still close the reader when a failure
        ' occurs after ExecuteReader returned.
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim Query As String
            Dim cmd As MySqlCommand
            ' DISTINCT collapses names that repeat across finishingtype rows, so each name appears
            ' once per call.
            Query = "select distinct finishingname from finishingtype"
            cmd = New MySqlCommand(Query, con)
            ' MySQL allows only one open reader per connection, so this reader must be closed
            ' before con can run another command.
            dr = cmd.ExecuteReader
            Do While dr.Read
                ' Reads only the first column. A NULL name makes GetString throw, which ends the
                ' loop, and the Catch block then reports the error.
                CheckedListBox1.Items.Add(dr.GetString(0))
            Loop
            ' The Finally block closes the reader again, which covers the paths where an exception
            ' skipped this line.
            dr.Close()
        Catch ex As Exception
            ' The error is shown to the user and not rethrown. Any names added before the failure
            ' stay in the list.
            MsgBox(ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

End Class
