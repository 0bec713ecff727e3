' Produces bank-related export documents in Excel for the currently selected packing list and
' buyer. Each of the three print functions opens a template workbook from the Common
' Files\ReportToExcel folder. It then reads the matching packinginfo rows through the shared
' connection con, keyed by Pac_No and buyer_code, and saves the workbook under Common
' Files\XL_report with a date-stamped name before showing Excel to the user. Button20 requires a
' selected Pac_No and runs the routine for whichever radio button is checked. Button17 and
' Button19 switch between Panel15 and Panel1, and several text boxes discard letter keystrokes.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Invice
    Inherits System.Windows.Forms.Form

    'Requerida por el Diseñador de Windows Forms

    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Opens the "Letter to bank.xls" template, reads every packinginfo row for the selected
    ''' packing list and buyer, then saves a dated copy and leaves it open in a visible Excel
    ''' window.
    ''' </summary>
    Public Function prnt_Lettbnk()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr3 As MySqlDataReader
        Dim tbx As New TextBox
        Dim xcr1 As Excel.Range
        Dim sql As String
        Dim merka As String
        Dim i As Integer
        ' tbx is never placed on the form; it only holds each column value so that its Lines
        ' property can split the value into lines.
        tbx.Multiline = True
        Dim xcm As New Excel.Application
        Dim xcw As Excel.Workbook = xcm. _
        Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "Letter to bank.xls")
        ' The sheet is looked up by the name "sheet1", so a template without a sheet of that name
        ' fails here, before any query runs.
        Dim xcs As Excel.Worksheet = xcw.Worksheets("sheet1")

        Dim gde1 As String
        ' Because of select *, the positions 2, 4, 16 and 18 read below depend on the table's
        ' column order; reordering the packinginfo columns changes which values are read.
        sql = "select * from packinginfo where PackingListNo=@pac and BuyerCode=@buyer"
        cmd = New MySqlCommand(sql, con)
        ' If makes a Nothing Pac_No or buyer_code go out as an empty string, which matches only
        ' rows stored with an empty key.
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        cmd.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
        ' The reader holds the shared connection until it is closed, and MySQL allows one open
        ' reader per connection, so both exit paths close dr before con can be used again.
        dr = cmd.ExecuteReader

        ' GetString throws when column 4, 2, 18 or 16 is NULL, ending the loop; the reader is
        ' closed and Excel quit before the error is passed on.
        Try
        Do While (dr.Read())
            gde1 = dr.GetString(4)
            tbx.Text = gde1
            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(2)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(18)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(16)
            For i = 0 To tbx.Lines.Length - 1
            Next
        Loop
        Catch
            dr.Close()
            xcw.Close(False)
            xcm.Quit()
            Throw
        End Try
        dr.Close()

        Try
            ' The format has no leading zeros: day 7 of month 11 gives 7_11_ followed by the
            ' four-digit year, and two runs on the same day target the same name. Any SaveAs
            ' failure falls back to the fixed name ending in _B.
            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Letter to Bnk_B")
        End Try

        ' Quit is not called on this path, so the saved workbook stays open for the user after the
        ' method ends.
        xcm.Application.Visible = True
  
        ' The Excel application, workbook and sheet are passed to releaseObject only after the
        ' window is shown, so Excel keeps running under the user's control.
        releaseObject(xcm)
        releaseObject(xcw)
        releaseObject(xcs)

    End Function
    ''' <summary>
    ''' Follows the same flow as prnt_Lettbnk, but uses the template named "Annexure" and saves with
    ''' the Annexure_ prefix. The template name carries no extension, so Workbooks.Open is given
    ''' exactly that name.
    ''' </summary>
    Public Function prnt_Anexctur()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr3 As MySqlDataReader
        Dim tbx As New TextBox
        Dim xcr1 As Excel.Range
        Dim sql As String
        Dim merka As String
        Dim i As Integer
        tbx.Multiline = True
        Dim xcm As New Excel.Application
        Dim xcw As Excel.Workbook = xcm. _
        Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "Annexure")
        Dim xcs As Excel.Worksheet = xcw.Worksheets("sheet1")


        Dim gde1 As String
        sql = "select * from packinginfo where PackingListNo=@pac and BuyerCode=@buyer"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        cmd.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
        dr = cmd.ExecuteReader

        Try
        Do While (dr.Read())
            gde1 = dr.GetString(4)
            tbx.Text = gde1
            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(2)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(18)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(16)
            For i = 0 To tbx.Lines.Length - 1
            Next
        Loop
        Catch
            dr.Close()
            xcw.Close(False)
            xcm.Quit()
            Throw
        End Try
        dr.Close()

        Try

            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_" & Format(Date.Now, "d_M_yyyy"))

        Catch ex As Exception
            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Annexure_B")
        End Try

        xcm.Application.Visible = True
      
        releaseObject(xcm)
        releaseObject(xcw)
        releaseObject(xcs)
    End Function
    ''' <summary>
    ''' Follows the same flow as prnt_Lettbnk, using the "Bill of exchange" template.
    ''' </summary>
    Public Function Billofexc()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr As MySqlDataReader
        Dim dr3 As MySqlDataReader
        Dim tbx As New TextBox
        Dim xcr1 As Excel.Range
        Dim sql As String
        Dim merka As String
        Dim i As Integer
        tbx.Multiline = True
        Dim xcm As New Excel.Application
        Dim xcw As Excel.Workbook = xcm. _
        Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "Bill of exchange")
        Dim xcs As Excel.Worksheet = xcw.Worksheets("sheet1")

        Dim gde1 As String
        sql = "select * from packinginfo where PackingListNo=@pac and BuyerCode=@buyer"
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@pac", If(Pac_No, ""))
        cmd.Parameters.AddWithValue("@buyer", If(buyer_code, ""))
        dr = cmd.ExecuteReader

        Try
        Do While (dr.Read())
            gde1 = dr.GetString(4)
            tbx.Text = gde1
            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(2)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(18)

            For i = 0 To tbx.Lines.Length - 1
            Next
            tbx.Text = dr.GetString(16)
            For i = 0 To tbx.Lines.Length - 1
            Next
        Loop
        Catch
            dr.Close()
            xcw.Close(False)
            xcm.Quit()
            Throw
        End Try
        dr.Close()
        Try

            ' Unlike the other two outputs, this one has no underscore between the prefix and the
            ' date, so the date follows "Bill of exchange" directly.
            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange" & Format(Date.Now, "d_M_yyyy"))

        Catch ex As Exception
            xcw.SaveAs(Application.StartupPath & "\Common Files\XL_report\Bill of exchange_B")
        End Try

        xcm.Application.Visible = True
    
        releaseObject(xcm)
        releaseObject(xcw)
        releaseObject(xcs)
    End Function

    ''' <summary>
    ''' Checks the radio buttons in a fixed order and runs only the first checked one; if none is
    ''' checked, nothing happens. In VB, a Nothing Pac_No also equals "", so it triggers the message
    ''' too.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If Pac_No = "" Then
            MsgBox("Please select Invoice No in the List")
        ElseIf RadioButton5.Checked = True Then
            

            prnt_shipng()

        ElseIf RadioButton9.Checked = True Then
            shipping()
        ElseIf RadioButton6.Checked = True Then
            prnt_shipng2()
        
        ElseIf RadioButton7.Checked = True Then
            prnt_Lettbnk()
        
        ElseIf RadioButton8.Checked = True Then
            Billofexc()

        ElseIf RadioButton3.Checked = True Then
            prnt_Anexctur()
        

        End If

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Hides the document panel and shows Panel1 again.
        Panel15.Visible = False
        Panel1.Visible = True
    End Sub


    ''' <summary>
    ''' Does the reverse of Button19 and brings up the document panel.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Panel15.Visible = True
        Panel1.Visible = False
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
    End Sub

    ''' <summary>
    ''' Char.IsLetter blocks only letters; digits, punctuation, spaces and control keys such as
    ''' Backspace still pass. Pasted text never raises KeyPress, so it is not filtered.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    End Sub

    ''' <summary>
    ''' Applies the same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
    End Sub

    ''' <summary>
    ''' Applies the same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
    End Sub

    ''' <summary>
    ''' Applies the same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
    End Sub

    ''' <summary>
    ''' Applies the same letter filter as TextBox1.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
    End Sub

   
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if something attaches it to an event.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
    End Sub
End Class
