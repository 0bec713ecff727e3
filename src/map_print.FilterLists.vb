' Fills the filter combo boxes on this form (gpno into cmbbilno, id into cmbnam, osno into
' cmbosno, design into cmbdgn) from the MySQL tables wasrec and finrec, and switches which of two
' report viewers is visible. RadioButton1 decides the source table: when it is checked load_chno
' reads wasrec, otherwise finrec, while lod_dgn always reads wasrec. Every loader runs its queries
' one after another on the shared connection con, which must already be open, and closes each
' reader before the next command because the connection cannot run a new command while a reader is
' open. Query errors are swallowed, so a failed query simply leaves its box empty or partly
' filled. Button1 needs a name in cmbnam and then prints through print2 when rbtall is checked, or
' through print1 otherwise.
Partial Public Class map_print
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub map_print_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The lists are built from whichever table RadioButton1 selects at load time, and the
        ' design list always comes from wasrec.
        load_chno()
        Call lod_dgn()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when RadioButton2 is checked and when it is unchecked, so the
    ''' lists are rebuilt in both branches, each time from the table chosen by RadioButton1's
    ''' current state.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged

        If RadioButton2.Checked = True Then
            ' The viewer is cleared before it is shown so the report left from the previous mode
            ' is not displayed under the new selection.
            ReportViewer2.Clear()
            ReportViewer2.Visible = True
            ReportViewer1.Visible = False
            Call load_chno()
        Else
            ReportViewer1.Clear()
            ReportViewer1.Visible = True
            ReportViewer2.Visible = False
            Call load_chno()

        End If

    End Sub

    ''' <summary>
    ''' The handler acts only when the button becomes checked, and unlike RadioButton2 it only swaps
    ''' viewers and leaves the combo lists as they are.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then

            ReportViewer1.Clear()
            ReportViewer1.Visible = True
            ReportViewer2.Visible = False
        End If

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            ReportViewer1.Clear()
            ReportViewer1.Visible = True
            ReportViewer2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' The three independent Try blocks let a failure in one list leave the other lists still
    ''' filled. No return value is assigned, so callers get False.
    ''' </summary>
    Public Function load_chno() As Boolean
        Try

            ' Items and AutoCompleteCustomSource are cleared and filled together so the drop-down
            ' and the typed suggestions always hold the same values.
            cmbbilno.Items.Clear()
            cmbbilno.AutoCompleteCustomSource.Clear()
            Dim str2 As String

            ' With RadioButton1 checked the gpno list comes from wasrec. With any other state, for
            ' example RadioButton2 checked, it comes from finrec.
            If RadioButton1.Checked = True Then
                str2 = "select distinct(gpno) from wasrec order by gpno"
            Else
                str2 = "select distinct(gpno) from finrec order by gpno"
            End If
            Dim cmdd2 As MySql.Data.MySqlClient.MySqlCommand
            cmdd2 = New MySql.Data.MySqlClient.MySqlCommand(str2, con)
            Dim dataread2 As MySql.Data.MySqlClient.MySqlDataReader
            dataread2 = cmdd2.ExecuteReader
            Try
                While dataread2.Read
                    ' A NULL value makes GetString throw. The outer Catch then ends the fill, and
                    ' rows read before it stay in the list. Because MySQL sorts NULL first in
                    ' ascending order, a NULL gpno leaves the box empty.
                    cmbbilno.Items.Add(dataread2.GetString(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dataread2.GetString(0))
                End While
            Finally
                ' The reader is closed in Finally so con is free for the next query even when a
                ' read throws.
                dataread2.Close()
            End Try

        Catch ex As Exception
        End Try
        ' This block fills the name list that Button1 checks before printing.
        Try
            cmbnam.Items.Clear()
            cmbnam.AutoCompleteCustomSource.Clear()
            Dim str4 As String
            If RadioButton1.Checked = True Then
                str4 = "select distinct(id) from wasrec order by id"
            Else
                str4 = "select distinct(id) from finrec order by id"
            End If
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbnam.Items.Add(dataread4.GetString(0))
                    cmbnam.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try

        ' The osno list follows the same table choice as the two lists above.
        Try
            cmbosno.Items.Clear()
            cmbosno.AutoCompleteCustomSource.Clear()
            Dim str4 As String
            If RadioButton1.Checked = True Then
                str4 = "select distinct(osno) from wasrec order by osno"
            Else
                str4 = "select distinct(osno) from finrec order by osno"
            End If
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbosno.Items.Add(dataread4.GetString(0))
                    cmbosno.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' The design list ignores the radio buttons and always reads wasrec. With no return type
    ''' declared the function returns Object, and it returns Nothing.
    ''' </summary>
    Function lod_dgn()
        Try
            cmbdgn.Items.Clear()
            cmbdgn.AutoCompleteCustomSource.Clear()
            Dim str4 As String = "select distinct(design) from wasrec order by design"
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbdgn.Items.Add(dataread4.GetString(0))
                    cmbdgn.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Each box is filled from wasrec first, and the finrec values are then appended without
    ''' clearing. For example, wasrec gpno {1,3} and finrec gpno {2,3} give the list 1, 3, 2, 3: two
    ''' sorted runs, with shared values appearing twice.
    ''' </summary>
    Public Function load_chno2() As Boolean
        Try
            cmbbilno.Items.Clear()
            cmbbilno.AutoCompleteCustomSource.Clear()
            Dim str2 As String
            str2 = "select distinct(gpno) from wasrec order by gpno"
            Dim cmdd2 As MySql.Data.MySqlClient.MySqlCommand
            cmdd2 = New MySql.Data.MySqlClient.MySqlCommand(str2, con)
            Dim dataread2 As MySql.Data.MySqlClient.MySqlDataReader
            dataread2 = cmdd2.ExecuteReader
            Try
                While dataread2.Read
                    cmbbilno.Items.Add(dataread2.GetString(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dataread2.GetString(0))
                End While
            Finally
                dataread2.Close()
            End Try
        Catch ex As Exception
        End Try
        Try
            cmbnam.Items.Clear()
            cmbnam.AutoCompleteCustomSource.Clear()
            Dim str4 As String

            str4 = "select distinct(id) from wasrec order by id"
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbnam.Items.Add(dataread4.GetString(0))
                    cmbnam.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try

        Try
            cmbosno.Items.Clear()
            cmbosno.AutoCompleteCustomSource.Clear()
            Dim str4 As String
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            str4 = "select distinct(osno) from wasrec order by osno"
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)

            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbosno.Items.Add(dataread4.GetString(0))
                    cmbosno.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try
        '=============================from fin rec ===================================

        Try

            ' This block does not clear cmbbilno, so the finrec numbers are added after the wasrec
            ' numbers already loaded above.
            Dim str2 As String = "select distinct(gpno) from finrec order by gpno"
            Dim cmdd2 As MySql.Data.MySqlClient.MySqlCommand
            cmdd2 = New MySql.Data.MySqlClient.MySqlCommand(str2, con)
            Dim dataread2 As MySql.Data.MySqlClient.MySqlDataReader
            dataread2 = cmdd2.ExecuteReader
            Try
                While dataread2.Read
                    cmbbilno.Items.Add(dataread2.GetString(0))
                    cmbbilno.AutoCompleteCustomSource.Add(dataread2.GetString(0))
                End While
            Finally
                dataread2.Close()
            End Try
        Catch ex As Exception
        End Try
        Try

            Dim str4 As String = "select distinct(id) from finrec order by id"

            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(str4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbnam.Items.Add(dataread4.GetString(0))
                    cmbnam.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try
        ' The command text variable is declared outside the Try here, but it is only used inside
        ' it, like the blocks above.
        Dim strr4 As String
        Try
            strr4 = "select distinct(osno) from finrec order by osno"
            Dim cmdd4 As MySql.Data.MySqlClient.MySqlCommand
            cmdd4 = New MySql.Data.MySqlClient.MySqlCommand(strr4, con)
            Dim dataread4 As MySql.Data.MySqlClient.MySqlDataReader
            dataread4 = cmdd4.ExecuteReader
            Try
                While dataread4.Read
                    cmbosno.Items.Add(dataread4.GetString(0))
                    cmbosno.AutoCompleteCustomSource.Add(dataread4.GetString(0))
                End While
            Finally
                dataread4.Close()
            End Try
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Only the checked transition is handled. When RadioButton1 is unchecked, the lists are
    ''' refreshed by whichever other handler fires, as RadioButton2's does.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        If RadioButton1.Checked Then
            ' The three check boxes are hidden while the wasrec source is selected.
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox4.Visible = False
            Call load_chno()
            Call lod_dgn()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A name must be selected before either print path runs. Focus returns to the box so it
        ' can be filled in.
        If cmbnam.Text = "" Then
            MsgBox(" Please Select Name ", MsgBoxStyle.Information, "Empty Name")
            cmbnam.Focus()
            Exit Sub
        End If
        ' The rbtall path prints with print2 and exits before the payment panel is shown or rbtall
        ' is disabled.
        If rbtall.Checked = True Then
            print2()
            Exit Sub
        End If

        ' After print1, rbtall is disabled so the mode cannot change while the panel below is
        ' open.
        Call print1()
        ' Then the payment entry panel, for the bill just printed (Close hides it again).
        rbtall.Enabled = False
        Panel1.Visible = True
    End Sub
End Class
