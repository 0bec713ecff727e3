' Shows the rows of the MySQL contractor table in ListView1 and opens the Contractor dialog to add
' or edit one. It can also export the list to an Excel template. Selecting a row stores its
' first-column text in the shared Contractor_Id and its position in indx. The edit paths need that
' selection first, then set the shared contractor_update flag before opening the dialog. Loading
' and closing the form clear that flag.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class Contractorslist
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Holds -1 when nothing is selected. The edit and double-click handlers check it before
    ''' opening the dialog.
    ''' </summary>
    Dim indx As Integer = -1
    Private Sub Contractorslist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        show_Data()
        contractor_update = False
    End Sub
    Function show_Data() As Boolean
        ListView1.Items.Clear()
        ' Runs on the shared connection con, reading columns by position rather than by name.
        Dim sql As String = "select * from contractor"
        Dim command As New MySqlCommand(sql, con)
        Dim da As MySqlDataReader = command.ExecuteReader()
        Dim i As Integer = 0
        Try
            While da.Read()
                ' The list was cleared first, so item i is always the row just added. The six list
                ' columns hold reader ordinals 0, 1, 2, 7, 5 and 15, in that order.
                ListView1.Items.Add(da.GetString(0))
                ListView1.Items(i).SubItems.Add(da.GetString(1))
                ListView1.Items(i).SubItems.Add(da.GetString(2))
                ' Ordinals 7, 5 and 15 show an empty string for NULL. Ordinals 0 to 2 are read
                ' with no NULL check.
                ListView1.Items(i).SubItems.Add(If(da.IsDBNull(7), "", da.GetString(7)))
                ListView1.Items(i).SubItems.Add(If(da.IsDBNull(5), "", da.GetString(5)))
                ListView1.Items(i).SubItems.Add(If(da.IsDBNull(15), "", da.GetString(15)))
                i = i + 1
            End While
            da.Close()
        Catch ex As Exception
        Finally
            da.Close()
        End Try
    End Function
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        contractor_update = False
        FadeClose(Me)
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If indx = -1 Then
            MsgBox("There are no any data selected for update!", MsgBoxStyle.Exclamation, "No data selected")
            Exit Sub
        End If
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for update!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If

        contractor_update = True
        Dim co As New Contractor
        ' ShowDialog blocks until the dialog closes, so Focus and Dispose run only afterwards.
        co.ShowDialog()
        co.Focus()
        co.Dispose()

    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Pressing Enter in the list closes the form rather than opening an edit.
        If e.KeyCode = Keys.Enter Then
            FadeClose(Me)
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        index = ListView1.SelectedIndices
        indx = -1
        ' The loop variable is the field indx itself. After the loop it holds the last selected
        ' index, or stays -1 when the selection is empty. For example, selecting rows 2 and 4
        ' leaves indx = 4 and Contractor_Id set from row 4.
        For Each indx In index
            Contractor_Id = ListView1.Items(indx).Text
        Next
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If indx = -1 Then
            MsgBox("There are no any data selected for update!", MsgBoxStyle.Exclamation, "No data selected")
            Exit Sub
        End If
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for update!", MsgBoxStyle.Exclamation, "Blank Fields")
            Exit Sub
        End If
        contractor_update = True
        Dim co As New Contractor
        co.ShowDialog()
        co.Focus()
        co.Dispose()
    End Sub
    Function Print_Excel() As Boolean

    End Function
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexcel.Click
        printCont_list()
    End Sub
    Function printCont_list() As Boolean

        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlWorkSheet As Excel.Worksheet = Nothing
        Dim saved As Boolean = False
        Try
            ' The template file must exist under the startup folder, or the outer Catch shows its
            ' message.
            xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath + "\Common Files\ReportToExcel\Cont_list.xls")
            xlWorkSheet = xlWorkBook.Worksheets("sheet1")
            xlApp.Application.Visible = True
            Dim r As Integer
            ' Data starts at row 10 of the template, so three list items fill rows 10 to 12.
            r = 10
            For i As Integer = 0 To ListView1.Items.Count - 1
                xlWorkSheet.Cells(r, 1) = ListView1.Items(i).Text
                xlWorkSheet.Cells(r, 2) = ListView1.Items(i).SubItems(1).Text
                xlWorkSheet.Cells(r, 3) = ListView1.Items(i).SubItems(2).Text
                xlWorkSheet.Cells(r, 4) = ListView1.Items(i).SubItems(3).Text
                xlWorkSheet.Cells(r, 5) = ListView1.Items(i).SubItems(4).Text
                xlWorkSheet.Cells(r, 6) = ListView1.Items(i).SubItems(5).Text

                r += 1
            Next
            Try
                ' The format has no zero padding, and "H" is the 24-hour clock.
                xlWorkBook.SaveAs(Application.StartupPath + "\Common Files\XL_report\Cont_list" + Format(Date.Now, "d_M_yyyy_H_m_s"))
                saved = True
            Catch ex As Exception
                MsgBox("The report could not be saved.", MsgBoxStyle.Exclamation, "Error")
            End Try
        Catch ex As Exception
            MsgBox("Error in Transfarring data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        Finally
            ' A saved workbook stays open and visible for the user. Otherwise it is closed without
            ' saving and Excel is quit.
            If Not saved Then
                If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
                xlApp.Quit()
            End If
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try
    End Function
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            ' Setting obj to Nothing affects only this ByVal copy, not the caller's variable.
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' Collects garbage after every release, so an export runs three collections.
            GC.Collect()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloads the list from the table, dropping the current selection from view.
        show_Data()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens the Contractor dialog without setting contractor_update.
        Dim co As New Contractor
        co.ShowDialog()
        co.Focus()
        co.Dispose()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' This local con hides the shared connection name inside this handler only.
        Dim con As New ContracterRat
        con.ShowDialog()
        con.Focus()
        con.Dispose()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub ListView1_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.StyleChanged

    End Sub
End Class
