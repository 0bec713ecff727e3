' Builds bank export documents (a letter to the bank, an annexure and a bill of exchange) from
' Excel templates kept under the application's Common Files\ReportToExcel folder. Each builder
' runs the same parameterised query on packinginfo, keyed by the form's Pac_No and buyer_code,
' through the shared connection TORVAVIK.components.con, and reads every matching row. It then
' saves the workbook into Common Files\XL_report under a dated name and makes Excel visible for
' the user. Button20 chooses the document from the radio buttons and refuses to run without a
' selected invoice, and several text boxes reject typed letters.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Partial Public Class Invice_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the letter to the bank. This is the only builder whose cleanup covers the template
    ''' open, the query and the save: on any failure it closes the workbook unsaved, quits Excel and
    ''' rethrows, and it always hands the COM references to releaseObject.
    ''' </summary>
    Public Function prnt_Lettbnk() As Object
        Dim cmd As MySqlCommand
        Dim str As String
        Dim idx As Integer
        Dim reader As MySqlDataReader
        Dim sql As String
        ' The Lines property of a multiline TextBox splits each fetched value on its line breaks.
        Dim txt As New TextBox
        txt.Multiline = True
        ' Excel is started before the Try so that both the Catch and the Finally can reach xlApp
        ' whatever step fails.
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        Try
        xlBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Letter to bank.xls")
        xlSheet = xlBook.Worksheets("sheet1")

        ' Parameters keep Pac_No and buyer_code out of the SQL text. The shared connection must
        ' already be open, because ExecuteReader throws on a closed connection.
        sql = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd.Parameters.AddWithValue("@BuyerCode", buyer_code)
        reader = cmd.ExecuteReader()
        ' The reader is closed even if a read throws. A MySQL connection allows only one open
        ' reader, so leaving it open would block the next command on con.
        Try
        While reader.Read()
            ' Columns are read by position from select *, so a change in packinginfo's column
            ' order changes what is read. GetString throws on a NULL value, and that exception
            ' reaches the outer Catch.
            str = reader.GetString(4)
            txt.Text = str
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(2)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(18)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(16)
            For idx = 0 To txt.Lines.Length - 1
            Next
        End While
        Finally
        reader.Close()
        End Try
        ' The date part uses the pattern day_month_year without leading zeros. It is appended
        ' after "Letter to Bnk_" and Excel adds its own extension.
        Try
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_" & Format(Now, "d_M_yyyy"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            ' Any exception from the dated save falls back to the fixed name ending in _B. If this
            ' save also fails, the exception goes to the outer Catch.
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_B", , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        End Try
        ' Excel is shown rather than quit, so the saved workbook stays open for the user after the
        ' references are released.
        xlApp.Application.Visible = True
        Catch
            If xlBook IsNot Nothing Then xlBook.Close(False)
            xlApp.Quit()
            Throw
        Finally
        releaseObject(xlApp)
        If xlBook IsNot Nothing Then releaseObject(xlBook)
        If xlSheet IsNot Nothing Then releaseObject(xlSheet)
        End Try
    End Function

    ''' <summary>
    ''' Builds the annexure with the same query and save steps as the letter. Here the template is
    ''' opened before any Try, and only the read loop has a Catch that closes the workbook and quits
    ''' Excel.
    ''' </summary>
    Public Function prnt_Anexctur() As Object
        Dim cmd As MySqlCommand
        Dim str As String
        Dim idx As Integer
        Dim reader As MySqlDataReader
        Dim sql As String
        Dim txt As New TextBox
        txt.Multiline = True
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Annexure")
        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets("sheet1")

        sql = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd.Parameters.AddWithValue("@BuyerCode", buyer_code)
        reader = cmd.ExecuteReader()
        Try
        While reader.Read()
            str = reader.GetString(4)
            txt.Text = str
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(2)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(18)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(16)
            For idx = 0 To txt.Lines.Length - 1
            Next
        End While
        Catch
            reader.Close()
            xlBook.Close(False)
            xlApp.Quit()
            Throw
        End Try
        ' On the success path the reader is closed here, before saving, so con is free again.
        reader.Close()
        Try
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_" & Format(Now, "d_M_yyyy"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_B", , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        End Try
        ' Excel is left visible with the saved annexure open. The three references are then passed
        ' to releaseObject.
        xlApp.Application.Visible = True
        releaseObject(xlApp)
        releaseObject(xlBook)
        releaseObject(xlSheet)
    End Function

    ''' <summary>
    ''' Builds the bill of exchange from its template, following the same query, save-with-fallback
    ''' and show steps as the annexure.
    ''' </summary>
    Public Function Billofexc() As Object
        Dim cmd As MySqlCommand
        Dim str As String
        Dim idx As Integer
        Dim reader As MySqlDataReader
        Dim sql As String
        Dim txt As New TextBox
        txt.Multiline = True
        Dim xlApp As Excel.Application = New Excel.Application
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Bill of exchange")
        Dim xlSheet As Excel.Worksheet = xlBook.Worksheets("sheet1")

        sql = "select * from packinginfo where PackingListNo=@PackingListNo and BuyerCode=@BuyerCode"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@PackingListNo", Pac_No)
        cmd.Parameters.AddWithValue("@BuyerCode", buyer_code)
        reader = cmd.ExecuteReader()
        Try
        While reader.Read()
            str = reader.GetString(4)
            txt.Text = str
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(2)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(18)
            For idx = 0 To txt.Lines.Length - 1
            Next
            txt.Text = reader.GetString(16)
            For idx = 0 To txt.Lines.Length - 1
            Next
        End While
        Catch
            reader.Close()
            xlBook.Close(False)
            xlApp.Quit()
            Throw
        End Try
        reader.Close()
        Try
            ' A failed dated save falls back to the fixed name ending in _B.
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange" & Format(Now, "d_M_yyyy"), , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            xlBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange_B", , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
        End Try
        xlApp.Application.Visible = True
        releaseObject(xlApp)
        releaseObject(xlBook)
        releaseObject(xlSheet)
    End Function

    ''' <summary>
    ''' Pac_No is checked first, so no document runs until an invoice is selected. The radio buttons
    ''' are then tested in the order 5, 9, 6, 7, 8, 3, and only the first checked one runs. If none
    ''' is checked, nothing happens.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click
        If Pac_No = "" Then
            MsgBox("Please select Invoice No in the List", MsgBoxStyle.OkOnly)
        ElseIf RadioButton5.Checked Then
            prnt_shipng()
        ElseIf RadioButton9.Checked Then
            shipping()
        ElseIf RadioButton6.Checked Then
            prnt_shipng2()
        ElseIf RadioButton7.Checked Then
            prnt_Lettbnk()
        ElseIf RadioButton8.Checked Then
            Billofexc()
        ElseIf RadioButton3.Checked Then
            prnt_Anexctur()
        End If
    End Sub

    ''' <summary>
    ''' Hides Panel15 without changing Panel1.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        Panel15.Visible = False
    End Sub

    ''' <summary>
    ''' Shows Panel15 and hides Panel1. Button19 hides Panel15 again but does not bring Panel1 back.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click
        Panel15.Visible = True
        Panel1.Visible = False
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
    End Sub

    ''' <summary>
    ''' Setting Handled discards any character that Char.IsLetter accepts, including non-Latin
    ''' letters. Digits, punctuation, spaces and control keys such as Backspace still get through.
    ''' Only typed keys are checked here.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    End Sub

    ''' <summary>
    ''' Same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
    End Sub

    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
    End Sub

    ''' <summary>
    ''' Same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If Char.IsLetter(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
    End Sub

End Class
