' Handles the carpet receive screen. Text box events copy quantity, size and carpet-number ranges
' into the selected rows of ListView1, and the Receive button saves the rows listed in ListView2.
' The indexes field holds the current ListView1 selection: the txtQnty and txtSize handlers set
' it, and creatcno reuses it, so one of those handlers must run before creatcno. seprateBale
' parses a range such as "AB 101-AB 105" into the shared code and number fields. Reloading the
' form is done by opening a fresh recieve instance as a dialog.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last selection read from a ListView; creatcno and several handlers loop over it with the
    ''' shared variable i.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Hold the text before and after the "-" of a carpet-number range, as set by seprateBale.
    ''' </summary>
    Dim firstBal, secondBal As String
    ''' <summary>
    ''' Code and number parts of firstBal, e.g. "AB" and 101 for "AB 101"; the code is empty when
    ''' the text is all digits.
    ''' </summary>
    Dim char_firstBal As String
    Dim int_firstBal As Integer
    Dim char_secondBal As String
    Dim int_secondBal As Integer
    Dim selectLen As String

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView2 As System.Windows.Forms.ListView

    ''' <summary>
    ''' When several items are selected, the loop leaves the text of the last one in txtOrderSheet.
    ''' </summary>
    Private Sub listOrdersheet_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            indexes = listOrdersheet.SelectedIndices
            i = 0
            For Each i In indexes
                txtOrderSheet.Text = listOrdersheet.Items(i).Text
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Showing the ID panel also hides the order sheet panel, so only one picker is visible at a
    ''' time.
    ''' </summary>
    Private Sub txtId_GotFocus(sender As Object, e As EventArgs) Handles txtId.GotFocus
        panelID.Visible = True
        panelID.Enabled = True
        panelOrdersheet.Visible = False
    End Sub
    Private Sub txtSlipNo_Enter(sender As Object, e As EventArgs) Handles txtSlipNo.Enter
        loadOrdersheet()

    End Sub

    ''' <summary>
    ''' Resets the screen by closing this form and showing a new instance as a modal dialog.
    ''' </summary>
    Private Sub btnShowData_Click(sender As Object, e As EventArgs) Handles btnShowData.Click
        Close()
        Dim r As New recieve
        r.ShowDialog()
        r.Focus()
    End Sub

    Private Sub txtQnty_Click(sender As Object, e As EventArgs) Handles txtQnty.Click
        Button1.Enabled = True
    End Sub
    ''' <summary>
    ''' Enter moves focus to the received weight and ticks every selected row, marking them as
    ''' filled in.
    ''' </summary>
    Private Sub txtQnty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRecievedWt.Focus()
            Button1.Enabled = True
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Blocks letters only, so digits, punctuation and control keys still reach the box.
    ''' </summary>
    Private Sub txtQnty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtQnty_MouseClick(sender As Object, e As MouseEventArgs) Handles txtQnty.MouseClick
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                If txtQnty.Text <> "" Then
                    ListView1.Items(i).Text = txtQnty.Text
                End If
            Next
            ' i is the last selected index here; a row is checked only when one is selected.
            ' Any error is swallowed by the Catch.
            If indexes.Count > 0 Then ListView1.Items(i).Checked = True

        Catch ex As Exception

        End Try
        Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a carpet-number range for the selected rows and returns False only when the range
    ''' text is empty. Example: quantity 5, start 101, code "AB" gives end 105, "AB 101-AB 105", and
    ''' the next start becomes 106.
    ''' </summary>
    Function creatcno()
        Dim cno As String
        Dim ccode As String
        Dim ccno As String
        Dim startCno = Trim(txtcod2.Text)
        Dim tqnty As String
        Try
            ' Late-bound arithmetic gives end = quantity + start - 1. If either text is not
            ' numeric, the user is asked for the start number and the sum is tried again.
            tqnty = ((txtQnty.Text * 1) + txtcno2.Text) - 1
        Catch ex As Exception
            txtcno2.Text = InputBox("Please Enter Carpet No.")
            tqnty = ((txtQnty.Text * 1) + txtcno2.Text) - 1
        End Try

        ' Without a code no space is inserted, so 101 and 105 give "101-105".
        If txtcod2.Text <> "" Then
            ccno = txtcod2.Text + " " + txtcno2.Text
            ccode = txtcod2.Text + " " + tqnty
        Else
            ccno = txtcod2.Text + "" + txtcno2.Text
            ccode = txtcod2.Text + "" + tqnty
        End If
        cno = ccno + "-" + ccode
        Dim temp As String = cno
        Dim id As Object = True

        i = 0
        ' Every selected row gets the same range text in sub-items 1 and 12.
        For Each i In indexes

            If temp <> "" Then
                ListView1.Items(i).SubItems(1).Text = temp
                ListView1.Items(i).SubItems(12).Text = temp

            Else
                MsgBox("Please Enter Carpet No.")

                txtcno2.Text = ""
                id = False
                Exit For
            End If
            txtcno2.Text = ""
            txtcno2.Text = tqnty
        Next
        If id = True Then
            Try
                ' Advances the start number past the range just used, so the next batch continues
                ' from there.
                txtcno2.Text += 1
            Catch ex As Exception
                txtcno2.Text = InputBox("Please Enter Carpet No.")
            End Try

        End If

        Return id
    End Function
    Private Sub txtQnty_TextChanged(sender As Object, e As EventArgs) Handles txtQnty.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                If txtQnty.Text <> "" Then
                    ListView1.Items(i).Text = txtQnty.Text
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits a range at "-", then splits each side into a code and a number. "AB 101-AB 105" gives
    ''' "AB"/101 and "AB"/105, and "101-105" gives ""/101 and ""/105.
    ''' </summary>
    Function seprateBale(ByVal bal As String) As Boolean
        Dim temp() As String
        Dim isChar As Boolean = False
        Dim isChar2 As Boolean = False
        Dim charLen As Integer = 0

        temp = bal.Split("-")
        firstBal = temp(0)
        secondBal = temp(1)

        ' A side counts as numeric only if every character passes IsNumeric. Otherwise it is split
        ' at the first space.
        For charLen = 1 To firstBal.Length
            If Not IsNumeric(Mid(firstBal, charLen, 1)) Then
                isChar = True
                Exit For
            End If
        Next

        If isChar = False Then    'cno not contain any char
            char_firstBal = ""
            int_firstBal = CInt(firstBal)
        Else
            temp = firstBal.Split(" ")
            char_firstBal = temp(0)
            int_firstBal = CInt(temp(1))
        End If

        'int_secondBal means carpet number
        'char_firstBal means code
        For charLen = 1 To secondBal.Length
            If Not IsNumeric(Mid(secondBal, charLen, 1)) Then
                isChar2 = True
            End If
        Next

        If isChar2 = False Then   'cno not contain any char
            char_secondBal = ""
            int_secondBal = CInt(secondBal)

        Else

            temp = secondBal.Split(" ")
            char_secondBal = temp(0)
            int_secondBal = CInt(temp(1))
        End If

    End Function

    Private Sub txtSize_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub

    Private Sub txtSize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSize.KeyPress
        ' Allows only digits, "X" or "x", "." and Backspace, so sizes such as "8X10.5" can be
        ' typed.
        If (e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSize_LostFocus(sender As Object, e As EventArgs) Handles txtSize.LostFocus
        ' The label shows cAREA after calculateArea runs on the size text and selectLen.
        calculateArea(txtSize.Text, selectLen)
        lblArea.Text = "Area : " & cAREA
    End Sub
    Private Sub txtSize_TextChanged(sender As Object, e As EventArgs) Handles txtSize.TextChanged
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ' Sub-item 5 of each selected row mirrors the size box as it is typed.
                ListView1.Items(i).SubItems(5).Text = txtSize.Text
            Next
            calculateArea(txtSize.Text, selectLen)
            calculateArea(txtSize.Text, selectLen)
            lblArea.Text = "Area : " & cAREA
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnRecieve_Click(sender As Object, e As EventArgs) Handles btnRecieve.Click
        Dim n As Integer = 0
        ' n ends equal to the item count, so both tests reject an empty ListView2.
        For i = 0 To ListView2.Items.Count - 1
            n += 1
        Next
        If ListView2.Items.Count = 0 Or n = 0 Then
            MsgBox("Please add record in the list.", MsgBoxStyle.Exclamation, "No Record Found")
        ElseIf txtId.Text = "" Then
            MsgBox("Please select Name or Id of the contractor.", MsgBoxStyle.Exclamation, "Select Name No.")
        Else
            ' chno is called only when no challan number has been entered yet.
            If txtChallanNo.Text = "" Then
                chno()
            End If

            saveRecieved()
            ' After saving, a fresh instance is shown modally, and this form closes once that
            ' dialog returns.
            Dim re As New recieve
            re.ShowDialog()
            Me.Close()
            re.Focus()
        End If

    End Sub
End Class
