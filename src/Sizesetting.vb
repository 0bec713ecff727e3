''' <summary>
''' Lists, adds, edits and deletes rows of the sizesetting table for the unit chosen in txtlength,
''' and offers in the txtms and Stdfeet combos the sizes from the siz table that have no row yet.
''' Sizes are "length x breadth" text: centimetre whole numbers in Meter mode and "feet.inches"
''' pairs in Feet mode, and the helper functions convert between the two and subtract the TextBox1
''' and TextBox2 allowances to fill the khap and finishing fields. Double-clicking a list row stores
''' its ms and len in orgMs and orgLen for btnupdt, and selecting rows stores the selection in
''' indexes for Delete. With CheckBox1 checked, a second set of fields (Stdfeet, Khapsz, Mtrsz,
''' Finsz) is shown, and each add writes a second row with the other len. Queries run on con, except
''' the nested lookup in load_Size, which uses con1.
''' </summary>
Public Class Sizesetting
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        TORVAVIK.components.FadeClose(Me)
    End Sub
    Private Sub Sizesetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters here. mtr_fet_lodsz fills the size combos first, then load_Size clears
        ' their Items and refills them with only unconfigured sizes, so the lists left after
        ' loading come from load_Size. nt_visble runs before load_Size, so a checked CheckBox1 has
        ' already forced txtlength to Feet when the sizes are split.
        LoadData()
        LoadFinishings()
        mtr_fet_lodsz()
        Call nt_visble()
        ' The form starts in add mode. Only a list double-click shows btnupdt.
        btnupdt.Visible = False
        load_Size()
    End Sub
    ''' <summary>
    ''' Adds every distinct siz to both combos and their autocomplete sources without clearing them
    ''' first, so each call appends to what is already there.
    ''' </summary>
    Public Function loadSize() As Boolean
        Dim sql As String = "select distinct(siz) from siz order by siz "
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim adp1 As MySql.Data.MySqlClient.MySqlDataReader
        adp1 = cmd1.ExecuteReader
        While adp1.Read
            Stdfeet.Items.Add(adp1.GetValue(0))
            Stdfeet.AutoCompleteCustomSource.Add(adp1.GetValue(0))
            txtms.Items.Add(adp1.GetValue(0))
            txtms.AutoCompleteCustomSource.Add(adp1.GetValue(0))
        End While

        adp1.Close()
    End Function
    ''' <summary>
    ''' Refills txtms and Stdfeet with the siz values that have no sizesetting row, split by the
    ''' length before the x and by txtlength. Only Items is cleared, so AutoCompleteCustomSource
    ''' keeps what earlier calls added.
    ''' </summary>
    Public Function load_Size() As Boolean
        txtms.Items.Clear()
        Stdfeet.Items.Clear()
        Dim st, len, bre As String
        Dim i As Integer
        Dim lenInt, breInt As Integer
        Dim sql As String = "select distinct(siz) from siz"
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim adp1 As MySql.Data.MySqlClient.MySqlDataReader
        Try

            adp1 = cmd1.ExecuteReader
            Dim cmd2 As MySql.Data.MySqlClient.MySqlCommand
            Dim adp2 As MySql.Data.MySqlClient.MySqlDataReader
            While adp1.Read
                ' A second connection is used because con still holds the open reader adp1, and
                ' the MySQL connector allows one open reader per connection. con1 is opened and
                ' closed once per size.
                Dim sql1 As String = "select * from sizesetting where ms=@ms"
                con1.Open()
                cmd2 = New MySql.Data.MySqlClient.MySqlCommand(sql1, con1)
                cmd2.Parameters.AddWithValue("@ms", adp1.GetString(0))
                adp2 = cmd2.ExecuteReader
                ' The rows are only read through. HasRows then tells whether the size is already
                ' configured, and only sizes with no row go further.
                While adp2.Read
                End While
                If Not adp2.HasRows Then
                    st = adp1.GetString(0)
                    ' The loop has no Exit For, so a size with two x characters is split at the
                    ' last one. CInt rounds the parts: for "30x40" i is 3, lenInt is 30 and breInt
                    ' is 40, and "5.6x8" gives lenInt 6.
                    For i = 1 To st.Length
                        If Mid(st, i, 1) = "x" Or Mid(st, i, 1) = "X" Then
                            lenInt = CInt(Mid(st, 1, i - 1))
                            breInt = CInt(Mid(st, i + 1))
                        End If
                    Next
                    ' In Feet mode sizes up to 28 go to txtms and longer ones to Stdfeet. For
                    ' example, "12x18" lands in txtms and "30x40" lands in Stdfeet.
                    If txtlength.Text = "Feet" Then
                        If lenInt <= 28 Then
                            txtms.Items.Add(adp1.GetString(0))
                            txtms.AutoCompleteCustomSource.Add(st)
                        End If
                        If lenInt > 28 Then
                            Stdfeet.Items.Add(st)
                            Stdfeet.AutoCompleteCustomSource.Add(st)
                        End If
                    End If
                    ' Meter mode reverses the split. A length over 28 goes to txtms and also
                    ' becomes its Text, so the last such size read is left selected.
                    If txtlength.Text = "Meter" Then
                        If lenInt > 28 Then
                            txtms.Items.Add(st)
                            txtms.AutoCompleteCustomSource.Add(st)
                            txtms.Text = st
                        End If
                        If lenInt <= 28 Then
                            Stdfeet.Items.Add(st)
                            Stdfeet.AutoCompleteCustomSource.Add(st)
                        End If
                    Else
                        ' This branch runs for every text other than "Meter", Feet included.
                        ' Each small size here sets txtms.Text, leaving the last unconfigured size
                        ' selected.
                        If lenInt <= 28 Then
                            txtms.Text = st
                        End If
                    End If
                End If
                ' Both are closed on each pass, so the next con1.Open does not find the connection
                ' already open.
                adp2.Close()
                con1.Close()
            End While
            adp1.Close()
        Catch ex As Exception
            ' Any failure ends the scan with a message, keeping whatever items were added so far.
            If adp1 IsNot Nothing Then adp1.Close()
            con1.Close()
            MsgBox("Error in loading Sizes")
        End Try
    End Function
    ''' <summary>
    ''' Fills the two size combos from every distinct siz, sorted, with no check against
    ''' sizesetting, using the same 28 split as load_Size. The Form Load handler calls load_Size
    ''' afterwards, which clears and replaces these Items.
    ''' </summary>
    Public Function mtr_fet_lodsz()
        Dim lenStr, breStr As String
        txtms.Items.Clear()
        Stdfeet.Items.Clear()
        Dim sql As String = "select distinct(siz) from siz order by siz "
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim adp1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader

        While adp1.Read
            Dim lenInt As Integer = 0
            Dim st As String = adp1.GetString(0)
            Dim i As Integer
            ' The text is split at the x. For "30x40", lenStr is "30" and breStr is "40".
            For i = 1 To st.Length
                If Mid(st, i, 1) = "x" Or Mid(st, i, 1) = "X" Then
                    lenStr = Mid(st, 1, i - 1)
                    breStr = Mid(st, i + 1)
                End If
            Next
            ' CDbl keeps the fraction, whereas load_Size rounds with CInt. For "28.5x40", this
            ' method sees 28.5 > 28 and, in Feet mode, puts it in Stdfeet. load_Size computes
            ' CInt(28.5) = 28 by round-half-to-even and puts it in txtms.
            If txtlength.Text = "Feet" Then
                If CDbl(lenStr) <= 28 Then
                    txtms.Items.Add(st)
                    txtms.AutoCompleteCustomSource.Add(st)
                End If
                If CDbl(lenStr) > 28 Then
                    Stdfeet.Items.Add(st)
                    Stdfeet.AutoCompleteCustomSource.Add(st)
                End If
            End If
            If txtlength.Text = "Meter" Then
                If CDbl(lenStr) > 28 Then
                    txtms.Items.Add(st)
                    txtms.AutoCompleteCustomSource.Add(st)
                End If
                If CDbl(lenStr) <= 28 Then
                    Stdfeet.Items.Add(st)
                    Stdfeet.AutoCompleteCustomSource.Add(st)
                End If
            End If
        End While
        adp1.Close()

    End Function
    ''' <summary>
    ''' Fills txtfinishing and Mtrsz with the distinct finishing values already stored. Items are
    ''' cleared first, but the autocomplete sources are not.
    ''' </summary>
    Public Function LoadFinishings() As Boolean
        Dim sql As String = "select distinct finishing from sizesetting order by finishing "
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        Dim adp1 As MySql.Data.MySqlClient.MySqlDataReader
        adp1 = cmd1.ExecuteReader
        txtfinishing.Items.Clear()
        Mtrsz.Items.Clear()
        While adp1.Read
            txtfinishing.Items.Add(adp1.GetString(0))
            txtfinishing.AutoCompleteCustomSource.Add(adp1.GetValue(0))
            Mtrsz.Items.Add(adp1.GetString(0))
            Mtrsz.AutoCompleteCustomSource.Add(adp1.GetValue(0))
        End While
        adp1.Close()
    End Function
    ''' <summary>
    ''' Shows the rows of one len in the list. A failure, such as GetString on a NULL column, is
    ''' reported by message only, and the list may be left partly filled.
    ''' </summary>
    Public Function LoadData() As Boolean
        Dim sql As String
        Try
            ' Any txtlength text other than "Meter", including an empty one, shows the Feet rows.
            ' lodlist, by contrast, filters on the exact text.
            If txtlength.Text = "Meter" Then
                sql = "select * from sizesetting where len ='Meter'order by ms "
            Else
                sql = "select * from sizesetting where len ='Feet'order by ms "
            End If
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            Dim adp As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            list.Items.Clear()
            Dim lstitmscount As Integer = 0
            While adp.Read
                With Me
                    ' Columns 0 to 4 become the item text and subitems 1 to 4. list_DoubleClick,
                    ' Delete and add_data read them back in that order (ms, khap, finishing,
                    ' finsiz, len), matching the positional insert.
                    .list.Items.Add(adp.GetString(0))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(1))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(2))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(3))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(4))
                    lstitmscount = lstitmscount + 1
                End With
            End While
            adp.Close()
        Catch ex As Exception
            MsgBox("Error in loading Data")

        End Try
    End Function

    ''' <summary>
    ''' Saves the entered size as one sizesetting row, or as two rows (one per len) when CheckBox1
    ''' is checked. It then reloads the list. Failures are reported by message box and are not
    ''' passed to the caller.
    ''' </summary>
    Public Function add_data() As Boolean
        Dim i As Integer
        Dim str As String
        Dim len As String
        ' The duplicate check only sees the rows now in the list, which are those of the current
        ' len. It compares exact text, so "170x240" does not match "170X240".
        For i = 0 To list.Items.Count - 1
            len = list.Items(i).Text
            If txtms.Text = len Then
                MsgBox("This  Size are Already Exist in the List !", MsgBoxStyle.Exclamation, "Exists")
                Exit Function
            End If
        Next
        ' For a String, = Nothing is also true for "". Only the first empty field is reported, and
        ' nothing is saved.
        If txtms.Text = Nothing Then
            MsgBox("Please choose Master Size !")
        ElseIf txtkhap.Text = Nothing Then
            MsgBox("Please choose Khap Size !")
        ElseIf txtlength.Text = Nothing Then
            MsgBox("Please choose Length !")
        ElseIf txtfinishing.Text = Nothing Then
            MsgBox("Please choose Feet Size !")
        ElseIf txtfinsize.Text = Nothing Then
            MsgBox("Please choose Finishing Size !")
        Else
            Try
                ' The trimmed text is used as len for the first row and decides the len of the
                ' second row.
                Dim lenth As String = Trim(txtlength.Text)
                If CheckBox1.Checked = False Then
                    ' The insert lists no columns, so the values go in by table column order: ms,
                    ' khap, finishing, finsiz, len.
                    Dim sql As String = "insert into sizesetting values(@ms,@khap,@finishing,@finsiz,@len)"
                    Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@ms", txtms.Text)
                    cmd.Parameters.AddWithValue("@khap", txtkhap.Text)
                    cmd.Parameters.AddWithValue("@finishing", txtfinishing.Text)
                    cmd.Parameters.AddWithValue("@finsiz", txtfinsize.Text)
                    cmd.Parameters.AddWithValue("@len", lenth)
                    cmd.ExecuteNonQuery()
                    MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
                    ' lodlist reloads by the exact txtlength text, so the new row shows only when
                    ' that text matches its stored len.
                    lodlist()
                Else
                    ' In paired mode all four lower fields must be filled before either row is
                    ' written.
                    If Stdfeet.Text = "" Or Mtrsz.Text = "" Or Khapsz.Text = "" Or Finsz.Text = "" Then
                        MsgBox("Make sure that none of the field is Empty")
                        Exit Function
                    End If

                    Dim sql As String = "insert into sizesetting values(@ms,@khap,@finishing,@finsiz,@len)"
                    Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@ms", txtms.Text)
                    cmd.Parameters.AddWithValue("@khap", txtkhap.Text)
                    cmd.Parameters.AddWithValue("@finishing", txtfinishing.Text)
                    cmd.Parameters.AddWithValue("@finsiz", txtfinsize.Text)
                    cmd.Parameters.AddWithValue("@len", lenth)
                    cmd.ExecuteNonQuery()
                    ' With "Meter And Feet" checked, a second row is written from the lower
                    ' fields, with the other len. The two inserts run without a transaction,
                    ' so if this one fails the first row stays and the error message is shown.
                    Dim sql1 As String = "insert into sizesetting values(@ms,@khap,@finishing,@finsiz,@len)"
                    Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(sql1, con)
                    ' A lenth of "Meter" gives "Feet", and any other text gives "Meter".
                    cmd1.Parameters.AddWithValue("@len", IIf(lenth = "Meter", "Feet", "Meter"))
                    cmd1.Parameters.AddWithValue("@ms", Stdfeet.Text)
                    cmd1.Parameters.AddWithValue("@khap", Khapsz.Text)
                    cmd1.Parameters.AddWithValue("@finishing", Mtrsz.Text)
                    cmd1.Parameters.AddWithValue("@finsiz", Finsz.Text)
                    cmd1.ExecuteNonQuery()
                    ' CheckBox3 only silences the success message on the paired path. Errors are
                    ' still shown.
                    If CheckBox3.Checked = False Then
                        MsgBox("Record saved sucessfully", MsgBoxStyle.Information, "Saved")
                    End If
                    lodlist()
                End If
            Catch ex As Exception
                MsgBox("Error while saving record", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Saves the row, then load_Size rebuilds the combos, so the saved size drops out of the
    ''' unconfigured list.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Call add_data()
        Call load_Size()
        ' load_Size can leave a new unconfigured size in txtms. SetKhapSizes then works out that
        ' size's fields straight away, so entries can be chained.
        If CheckBox2.Checked = True Then
            txtfinishing.Focus()
            SetKhapSizes()
            If CheckBox1.Checked = True Then
                ' These are the same copies Button1 makes. The converted size fills Stdfeet,
                ' Khapsz and Finsz, and the original size fills Mtrsz.
                Stdfeet.Text = txtfinishing.Text
                Mtrsz.Text = txtms.Text

                Khapsz.Text = txtfinishing.Text
                Finsz.Text = txtfinishing.Text
            End If
        Else
            txtms.Focus()
        End If
    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Dim fst As Boolean = False
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fst = False
        Me.WindowState = FormWindowState.Minimized
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
    End Sub

    Dim index As Integer
    ''' <summary>
    ''' This holds the list's own SelectedIndexCollection, so it follows later selection changes.
    ''' Delete reads it.
    ''' </summary>
    Dim indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' These are the ms and len of the row loaded by a double-click. btnupdt uses them to find that
    ''' row.
    ''' </summary>
    Dim orgMs, orgLen As String

    ''' <summary>
    ''' Switches the form to update mode and copies the selected row into the edit fields, using the
    ''' column order set by lodlist.
    ''' </summary>
    Private Sub list_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.DoubleClick
        btnadd.Visible = False
        btnupdt.Visible = True
        ' With several rows selected, each pass overwrites the fields, so the last selected row is
        ' the one loaded.
        For Each selIndex As Integer In list.SelectedIndices
            orgMs = list.Items(selIndex).Text
            orgLen = list.Items(selIndex).SubItems(4).Text
            txtms.Text = list.Items(selIndex).Text
            txtkhap.Text = list.Items(selIndex).SubItems(1).Text
            txtfinishing.Text = list.Items(selIndex).SubItems(2).Text
            txtfinsize.Text = list.Items(selIndex).SubItems(3).Text
            txtlength.Text = list.Items(selIndex).SubItems(4).Text
        Next
    End Sub

    ''' <summary>
    ''' The collection is live, so the reference only needs to be taken once.
    ''' </summary>
    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged
        indexes = list.SelectedIndices

    End Sub
    ''' <summary>
    ''' Deletes one sizesetting row that matches the selected list row on all five columns. It does
    ''' nothing when there is no selection.
    ''' </summary>
    Public Function Delete() As Boolean
        If indexes Is Nothing OrElse indexes.Count = 0 Then
            Exit Function
        End If
        ' The loop body is empty, but the loop assigns the field index on each pass, which leaves
        ' it at the last selected index. Only that row is deleted.
        For Each index In indexes
        Next
        ' Every column must match, so each stored row identical to the list row is removed.
        Dim sql As String = "delete from sizesetting where ms=@ms and khap=@khap and finishing=@finishing and finsiz=@finsiz and len=@len"
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@ms", list.Items(index).Text)
        cmd.Parameters.AddWithValue("@khap", list.Items(index).SubItems(1).Text)
        cmd.Parameters.AddWithValue("@finishing", list.Items(index).SubItems(2).Text)
        cmd.Parameters.AddWithValue("@finsiz", list.Items(index).SubItems(3).Text)
        cmd.Parameters.AddWithValue("@len", list.Items(index).SubItems(4).Text)
        cmd.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Removes every row of sizesetting, with no condition.
    ''' </summary>
    Public Function Deleteall() As Boolean
        Dim sql As String = "delete from sizesetting "
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.ExecuteNonQuery()
    End Function
    ''' <summary>
    ''' Deletes after confirmation and reloads with LoadData, which maps any unit other than Meter
    ''' to Feet.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Dim qn As MsgBoxResult = MsgBox("Are You Sure To Delete The Selected Record?", MsgBoxStyle.YesNo, "Sure")
        If qn = MsgBoxResult.Yes Then
            Try
                Delete()
                LoadData()
            Catch ex As Exception
                MsgBox("Error While Trying To Delete Data", MsgBoxStyle.Critical, "Error")
            End Try
        End If

    End Sub
    Private Sub txtms_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtms.LostFocus
        txtms.Text = ValidateSize(txtms.Text)

    End Sub
    Private Sub txtms_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Pressing Enter moves along the entry chain: txtkhap to txtfinishing.
    ''' </summary>
    Private Sub txtkhap_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkhap.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtfinishing.Focus()
        End If
    End Sub
    Private Sub txtkhap_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtkhap.KeyPress
        ' Only X, x, the dot, digits and Backspace reach the box. Setting Handled to True drops
        ' any other key.
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
        IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
Else e.Handled = True
    End Sub
    Private Sub txtkhap_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtkhap.LostFocus
        txtkhap.Text = ValidateSize(txtkhap.Text)
    End Sub

    ''' <summary>
    ''' Pressing Enter in the master size moves to the first allowance box, TextBox1. TextBox2 then
    ''' leads back here.
    ''' </summary>
    Private Sub txtms_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtms.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Fills txtfinishing with txtms converted to the other unit, as whole units and twelfths, and
    ''' writes txtms minus the TextBox1 and TextBox2 allowances to txtkhap and txtfinsize.
    ''' </summary>
    Public Function set_khap()
        TextBox1.Focus()
        Dim lenKhap, breKhap As Decimal
        Dim lenFeet, breFeet As Decimal
        Dim lenInt, breInt As Integer
        Dim lenIntDec, breIntDec As Decimal
        Dim lenIntFeet, breIntFeet As Integer
        ' Upper-case X is looked for first. lenPosition is zero-based, so for "170X240" it is 3,
        ' Mid(1,3) gives "170", and lenPosition + 2 = 5 starts "240".
        Dim lenPosition As Integer = txtms.Text.IndexOf("X")
        If lenPosition = -1 Then
            lenPosition = txtms.Text.IndexOf("x")
        End If
        lenKhap = Mid(txtms.Text, 1, lenPosition)
        lenPosition = lenPosition + 2
        breKhap = Mid(txtms.Text, lenPosition)
        If txtlength.Text = "Meter" Then
            ' In Meter mode 170 / 30.48 = 5.577…, which is formatted to "5.58". The Feet branch
            ' multiplies instead.
            lenFeet = Format(lenKhap / 30.48, "0.00")
            breFeet = Format(breKhap / 30.48, "0.00")
        ElseIf txtlength.Text = "Feet" Then
            lenFeet = Format(lenKhap * 30.48, "0.00")
            breFeet = Format(breKhap * 30.48, "0.00")
        End If
        Dim i As Integer
        If txtlength.Text = "Meter" Then
            ' The loop finds the dot in the converted length. For "5.58", i is 2, lenInt is 5 and
            ' lenIntDec is 0.58.
            For i = 1 To Format(lenKhap / 30.48, "0.00").Length
                If Mid(lenFeet, i, 1) = "." Then
                    lenInt = Mid(lenFeet, 1, i - 1)
                    lenIntDec = Mid(lenFeet, i)
                    Exit For
                End If
            Next
        Else
            For i = 1 To Format(lenKhap * 30.48, "0.00").Length
                If Mid(lenFeet, i, 1) = "." Then
                    lenInt = Mid(lenFeet, 1, i - 1)
                    lenIntDec = Mid(lenFeet, i)
                    Exit For
                End If
            Next
        End If
        If txtlength.Text = "Meter" Then
            For i = 1 To Format(breKhap / 30.48, "0.00").Length
                If Mid(breFeet, i, 1) = "." Then
                    breInt = Mid(breFeet, 1, i - 1)
                    breIntDec = Mid(breFeet, i)
                    Exit For
                End If
            Next
        Else
            For i = 1 To Format(breKhap * 30.48, "0.00").Length
                If Mid(breFeet, i, 1) = "." Then
                    breInt = Mid(breFeet, 1, i - 1)
                    breIntDec = Mid(breFeet, i)
                    Exit For
                End If
            Next
        End If
        ' The fraction is turned into a count by dividing it by 0.0833 and rounding. For 0.58 that
        ' is 6.96, which rounds to 7, so "170X240" in Meter mode gives a txtfinishing length of
        ' "5.7".
        lenIntFeet = CInt(lenIntDec / 0.0833)
        breIntFeet = CInt(breIntDec / 0.0833)
        txtfinishing.Text = lenInt & "." & lenIntFeet & "X" & breInt & "." & breIntFeet
        ' The allowance text is converted implicitly, so an empty or non-numeric box raises here.
        ' With allowances 5 and 6, "170X240" becomes "165X234".
        lenKhap = lenKhap - TextBox1.Text
        breKhap = breKhap - TextBox2.Text
        txtkhap.Text = lenKhap & "X" & breKhap
        txtfinsize.Text = lenKhap & "X" & breKhap
        txtms.Focus()
    End Function
    ''' <summary>
    ''' Fills the weaving and finishing fields from txtms and the two allowance boxes, and puts the
    ''' same size in the other unit into txtfinishing. Units follow txtlength: anything other than
    ''' "Meter" is handled as feet. A size or allowance the conversions reject, such as a blank
    ''' size or one with no x, leaves the fields as they were.
    ''' </summary>
    Public Sub SetKhapSizes()
        ' For "170X240" in Meter mode with allowances 5 and 6, txtkhap and txtfinsize become
        ' "165X234". 170 / 2.54 rounds to 67 inches and 240 / 2.54 rounds to 94, so txtfinishing
        ' becomes "5.7X7.10".
        Try
            If txtlength.Text = "Meter" Then
                Dim StrKhap As String = SetCmKhap(txtms.Text, CInt(TextBox1.Text), CInt(TextBox2.Text))
                txtkhap.Text = StrKhap
                txtfinsize.Text = StrKhap
                txtfinishing.Text = ConvertCmSizeToFeetSize(txtms.Text)
            Else
                ' For "5.7X7.10" with allowances 2 and 3, the inches are 67 and 94. The khap is 65
                ' and 91, giving "5.5X7.7", and txtfinishing becomes "170X239".
                Dim StrKhap As String = SetFeetKhap(txtms.Text, CInt(TextBox1.Text), CInt(TextBox2.Text))
                txtkhap.Text = StrKhap
                txtfinsize.Text = StrKhap
                txtfinishing.Text = ConvertFeetSizeToCmSize(txtms.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Converts a "feet.inches" size to centimetres by way of whole inches. For "5.7X7.10", the
    ''' inches are 67 and 94, which become 170.18 and 238.76, rounded to "170X239".
    ''' </summary>
    Public Function ConvertFeetSizeToCmSize(ByVal strFeetSize As String) As String
        Dim StrSInch As String = ConvertFeetSizeToInchSize(strFeetSize)
        Dim lenInt, breInt As String
        FindLenBre(StrSInch, lenInt, breInt)
        Dim lenCm, breCm As Integer
        lenCm = CInt(lenInt)
        breCm = CInt(breInt)
        lenCm = ConvertInchToCm(lenCm)
        breCm = ConvertInchToCm(breCm)
        Return lenCm & "X" & breCm
    End Function
    ''' <summary>
    ''' CInt rounds half to even. For example, 67 * 2.54 = 170.18 gives 170.
    ''' </summary>
    Public Function ConvertInchToCm(ByVal inch As Integer) As Integer
        Return CInt(inch * 2.54)
    End Function
    ''' <summary>
    ''' Subtracts the allowances in inches and returns the result in "feet.inches" form. For
    ''' "5.7X7.10" with 2 and 3, 67 - 2 = 65 gives "5.5" and 94 - 3 = 91 gives "7.7".
    ''' </summary>
    Public Function SetFeetKhap(ByVal strFeetSize As String, ByVal lenKhap As Integer, ByVal breKhap As Integer) As String
        strFeetSize = strFeetSize.ToLower
        Dim breKhapSize, frmInchStr, lenKhapSize As String
        Dim pos As Integer = strFeetSize.IndexOf("x")
        'Converting Feet size to InchSize
        frmInchStr = ConvertFeetSizeToInchSize(strFeetSize)
        'Finding length and Breadth from the formated string in Inch
        FindLenBre(frmInchStr, lenKhapSize, breKhapSize)

        'setting Khap in Inch
        lenKhapSize = lenKhapSize - lenKhap
        ' The String values are converted implicitly for the subtraction and stored back as text.
        ' CInt below then turns them into whole inches.
        breKhapSize = breKhapSize - breKhap
        'converting the inch values to the feet form
        lenKhapSize = ConvertInchToFeet(CInt(lenKhapSize))
        breKhapSize = ConvertInchToFeet(CInt(breKhapSize))
        Return lenKhapSize & "X" & breKhapSize
    End Function
    ''' <summary>
    ''' For "5.7X7.10", the result is "67X94".
    ''' </summary>
    Public Function ConvertFeetSizeToInchSize(ByVal strFeetSize As String) As String
        Dim breSize, lenSize As String
        FindLenBre(strFeetSize, lenSize, breSize)
        lenSize = ConvertFeetToInch(lenSize)
        breSize = ConvertFeetToInch(breSize)
        Return lenSize & "X" & breSize
    End Function
    ''' <summary>
    ''' Reads "feet.inches" text back to whole inches, the inverse of ConvertInchToFeet. "5.4" is
    ''' 5*12+4 = 64 and "5.10" is 70, so "5.1" means 61, not five and a tenth feet. Text with no dot
    ''' is taken as whole feet. On text the conversions reject, the Catch passes the error on to
    ''' the caller.
    ''' </summary>
    Public Function ConvertFeetToInch(ByVal strFeet As String) As Integer
        Try

            Dim lenFeet, breFeet As Integer
            Dim pos As Integer = strFeet.IndexOf(".")
            If pos >= 1 Then
                lenFeet = Trim(Mid(strFeet, 1, pos))
                ' pos is zero-based and Mid is one-based. Mid(s, 1, pos) ends just before the dot,
                ' and pos + 2 starts just after it.
                breFeet = Trim(Mid(strFeet, pos + 2))
            Else
                lenFeet = CInt(strFeet)
                breFeet = 0
            End If
            breFeet = breFeet + (lenFeet * 12)
            Return breFeet
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Subtracts the allowances from a centimetre size. lenSize and breSize are Integers passed to
    ''' FindLenBre's ByRef String parameters, and VB converts the strings back on return, so
    ''' "170x240" with 5 and 6 returns "165X234".
    ''' </summary>
    Public Function SetCmKhap(ByVal strCmSize As String, ByVal lenKhap As Integer, ByVal breKhap As Integer) As String
        strCmSize = strCmSize.ToLower
        Dim lenSize, breSize As Integer
        Dim pos As Integer = strCmSize.IndexOf("x")
        FindLenBre(strCmSize, lenSize, breSize)
        lenSize = lenSize - lenKhap
        breSize = breSize - breKhap
        Return lenSize & "X" & breSize
    End Function
    ''' <summary>
    ''' Splits "length x breadth" at the first x, in either case. For "170x240" pos is 3, so
    ''' Mid(s,1,3) gives "170" and Mid(s,5) gives "240". With no x, pos is -1 and Mid raises on the
    ''' negative length. The Catch passes that on to the caller.
    ''' </summary>
    Public Sub FindLenBre(ByVal strSize As String, ByRef Len As String, ByRef Bre As String)
        strSize = strSize.ToLower
        Dim pos As Integer = strSize.IndexOf("x")
        Try
            Len = Trim(Mid(strSize, 1, pos))
            Bre = Trim(Mid(strSize, pos + 2))
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Converts a centimetre size to "feet.inches" by dividing by 2.54 and rounding to whole
    ''' inches. "170X240" gives 67 and 94, which become "5.7X7.10".
    ''' </summary>
    Public Function ConvertCmSizeToFeetSize(ByVal strCmSize As String) As String
        Dim breSize, lenSize As Decimal
        Dim lenStr, breStr As String
        FindLenBre(strCmSize, lenStr, breStr)
        breSize = CDec(breStr)
        lenSize = CDec(lenStr)
        lenSize = lenSize / 2.54
        breSize = breSize / 2.54
        Return ConvertInchToFeet(CInt(lenSize)) & "X" & ConvertInchToFeet(CInt(breSize))
    End Function
    ''' <summary>
    ''' Splits whole inches into feet and leftover inches. 67 gives "5.7" and 94 gives "7.10". The
    ''' inches are not padded, so "7.1" means 85 inches, not 94.
    ''' </summary>
    Public Function ConvertInchToFeet(ByVal intInch As Integer) As String
        Dim result As String
        Dim feet As Integer
        Dim strLen As Integer
        Dim strBreInch As Integer
        feet = Int(intInch / 12)
        strBreInch = intInch Mod 12
        While strBreInch >= 12
            feet = feet + 1
            strBreInch = strBreInch - 12
        End While

        Return feet & "." & strBreInch
    End Function
    Private Sub txtms_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtms.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
Else e.Handled = True
    End Sub
    ''' <summary>
    ''' Picking a size switches back to add mode, but only when both allowance boxes have text.
    ''' Otherwise only a prompt is shown.
    ''' </summary>
    Private Sub txtms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtms.SelectedIndexChanged
        If TextBox2.Text = "" Or TextBox1.Text = "" Then
            MsgBox("please enter size")
        Else
            btnadd.Visible = True
            btnupdt.Visible = False
            If CheckBox1.Checked = True Then
                Mtrsz.Text = txtms.Text
            End If
        End If


    End Sub
    ''' <summary>
    ''' Fills the three edit fields from the first sizesetting row whose ms equals txtms, or clears
    ''' them when there is none. When a Feet row and a Meter row share the ms, the query does not
    ''' fix which one is read.
    ''' </summary>
    Public Function set_data() As Boolean
        Dim sql As String = "select khap,finishing,finsiz from sizesetting where ms=@ms order by ms "
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@ms", txtms.Text)
        Dim adp As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        If adp.Read Then
            txtkhap.Text = adp.GetString(0)
            txtfinishing.Text = adp.GetString(1)
            txtfinsize.Text = adp.GetString(2)
        Else
            txtkhap.Text = ""
            txtfinishing.Text = ""
            txtfinsize.Text = ""
        End If
        adp.Close()
    End Function
    ''' <summary>
    ''' This is the same lookup as set_data, for the lower fields, keyed on Stdfeet.
    ''' </summary>
    Public Function set2_data() As Boolean
        Dim sql As String = "select khap,finishing,finsiz,len from sizesetting where ms=@ms order by ms "
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@ms", Stdfeet.Text)
        Dim adp As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        If adp.Read Then
            Khapsz.Text = adp.GetString(0)
            Mtrsz.Text = adp.GetString(1)
            Finsz.Text = adp.GetString(2)
        Else
            Khapsz.Text = ""
            Mtrsz.Text = ""
            Finsz.Text = ""
        End If
        adp.Close()
    End Function

    ''' <summary>
    ''' Pressing Enter in the last field of the main set moves to the add button.
    ''' </summary>
    Private Sub txtfinsize_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfinsize.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub txtfinsize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfinsize.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
       IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
       Else e.Handled = True
    End Sub

    Private Sub txtfinsize_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinsize.LostFocus
        txtfinsize.Text = ValidateSize(txtfinsize.Text)
    End Sub

    Private Sub txtfinsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinsize.TextChanged

    End Sub

    Private Sub txtkhap_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtkhap.TextChanged
    End Sub

    ''' <summary>
    ''' With CheckBox2 checked, Enter skips txtfinsize and goes to the add button.
    ''' </summary>
    Private Sub txtfinishing_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfinishing.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckBox2.Checked = True Then
                btnadd.Focus()
            Else
                txtfinsize.Focus()
            End If
        End If
    End Sub

    Private Sub txtfinishing_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfinishing.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
    IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
Else e.Handled = True
    End Sub

    ''' <summary>
    ''' In paired mode the converted size typed here also becomes the second row's ms.
    ''' </summary>
    Private Sub txtfinishing_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinishing.LostFocus
        If CheckBox1.Checked = True Then
            Stdfeet.Text = txtfinishing.Text
        End If
    End Sub

    Private Sub txtfinishing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinishing.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Pressing Enter reloads the list for the exact unit text typed. This is the same query as
    ''' lodlist.
    ''' </summary>
    Private Sub txtlength_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlength.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sql As String = "select * from sizesetting where len=@len order by ms "
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@len", txtlength.Text)
            Dim adp As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            list.Items.Clear()
            Dim lstitmscount As Integer = 0
            While adp.Read
                With Me
                    .list.Items.Add(adp.GetString(0))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(1))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(2))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(3))
                    .list.Items(lstitmscount).SubItems.Add(adp.GetString(4))
                    lstitmscount = lstitmscount + 1
                End With
            End While
            adp.Close()
        End If
    End Sub

    ''' <summary>
    ''' The labels name the units of the two field sets. The combos and the list are then rebuilt
    ''' for the new unit.
    ''' </summary>
    Private Sub txtlength_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlength.SelectedIndexChanged
        If txtlength.Text = "Feet" Then
            Label5.Text = "Iss.Meter Size"
            Label11.Text = "Feet Size"
            Label12.Text = "Meter Size"
        Else
            Label5.Text = "Iss.Feet Size"
            Label11.Text = "Meter Size"
            Label12.Text = "Feet Size"
        End If
        load_Size()
        lodlist()
    End Sub
    ''' <summary>
    ''' Shows only the rows whose len equals the txtlength text exactly. An empty or unmatched text
    ''' gives an empty list.
    ''' </summary>
    Public Function lodlist()
        Dim sql As String = "select * from sizesetting where len=@len order by ms "
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@len", txtlength.Text)
        Dim adp As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
        list.Items.Clear()
        Dim lstitmscount As Integer = 0
        While adp.Read
            With Me
                .list.Items.Add(adp.GetString(0))
                .list.Items(lstitmscount).SubItems.Add(adp.GetString(1))
                .list.Items(lstitmscount).SubItems.Add(adp.GetString(2))
                .list.Items(lstitmscount).SubItems.Add(adp.GetString(3))
                .list.Items(lstitmscount).SubItems.Add(adp.GetString(4))
                lstitmscount = lstitmscount + 1
            End With
        End While
        adp.Close()
    End Function
    ''' <summary>
    ''' Shows the second field set and its labels when CheckBox1 is checked, and hides them
    ''' otherwise.
    ''' </summary>
    Public Function nt_visble()
        If CheckBox1.Checked = False Then
            Label3.Visible = False
            Label8.Visible = False
            Label9.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Label12.Visible = False
            Stdfeet.Visible = False
            Khapsz.Visible = False
            Mtrsz.Visible = False
            Finsz.Visible = False
        Else
            Label3.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label10.Visible = True
            Stdfeet.Visible = True
            Khapsz.Visible = True
            Mtrsz.Visible = True
            Finsz.Visible = True
            Label11.Visible = True
            Label12.Visible = True
            ' Paired mode always starts from Feet. add_data then writes the Feet row from the
            ' upper fields and the Meter row from the lower ones.
            txtlength.Text = "Feet"
        End If
    End Function
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        nt_visble()
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Pressing Enter moves through the lower fields in order: Stdfeet, Khapsz, Mtrsz, Finsz, then
    ''' the add button.
    ''' </summary>
    Private Sub Stdfeet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Stdfeet.KeyDown
        If e.KeyCode = Keys.Enter Then
            Khapsz.Focus()
        End If
    End Sub

    Private Sub Stdfeet_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Stdfeet.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
             IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
             Else e.Handled = True
    End Sub

    Private Sub Stdfeet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stdfeet.SelectedIndexChanged

    End Sub

    Private Sub Khapsz_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Khapsz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Mtrsz.Focus()
        End If
    End Sub

    Private Sub Khapsz_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Khapsz.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
             IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
             Else e.Handled = True
    End Sub

    Private Sub Khapsz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Khapsz.TextChanged

    End Sub

    Private Sub Mtrsz_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Mtrsz.KeyDown
        If e.KeyCode = Keys.Enter Then
            Finsz.Focus()
        End If
    End Sub

    Private Sub Mtrsz_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Mtrsz.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
             IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
             Else e.Handled = True
    End Sub

    Private Sub Mtrsz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mtrsz.SelectedIndexChanged

    End Sub


    Private Sub Finsz_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Finsz.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub Finsz_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Finsz.KeyPress
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or  _
              IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Then e.Handled = False _
              Else e.Handled = True
    End Sub

    Private Sub Finsz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Finsz.TextChanged

    End Sub
    Private Sub btnadd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnadd.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtms.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the row loaded by the last double-click with the current field values, then returns
    ''' to add mode.
    ''' </summary>
    Private Sub btnupdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdt.Click
        ' txtlength is not checked, so an empty unit would be written as the new len.
        If txtms.Text = Nothing Or txtkhap.Text = Nothing Or txtfinishing.Text = Nothing Or txtfinsize.Text = Nothing Then
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Sub
        End If
        ' Answering No returns before the reset below, so update mode stays on.
        If MsgBox("Are you sure to update this data?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Sub
        Else
            Try
                ' Rows are matched on the ms and len of the row that was loaded, so an edited ms
                ' still finds it and the other length is left alone.
                Dim sql As String = "update sizesetting set ms=@ms, khap=@khap,finishing=@finishing,finsiz=@finsiz,len=@len where ms=@orgms and len=@orglen"
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, con)
                cmd.Parameters.AddWithValue("@orgms", orgMs)
                cmd.Parameters.AddWithValue("@orglen", orgLen)
                cmd.Parameters.AddWithValue("@ms", txtms.Text)
                cmd.Parameters.AddWithValue("@khap", txtkhap.Text)
                cmd.Parameters.AddWithValue("@finishing", txtfinishing.Text)
                cmd.Parameters.AddWithValue("@finsiz", txtfinsize.Text)
                cmd.Parameters.AddWithValue("@len", txtlength.Text)
                cmd.ExecuteNonQuery()
                MsgBox("Data Updated successfully", MsgBoxStyle.Information, "Updated")
            Catch ex As Exception
                MsgBox("Error while update Data", MsgBoxStyle.Critical, "Error")
            End Try

        End If

        ' This runs after a failed update too, so the form leaves update mode and reloads either
        ' way.
        btnadd.Visible = True
        btnupdt.Visible = False
        lodlist()
        load_Size()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the second allowance box works out the khap and finishing fields from
    ''' txtms, then returns to txtms.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SetKhapSizes()
            txtms.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Recomputes the fields from txtms. In paired mode it copies the converted size into Stdfeet,
    ''' Khapsz and Finsz and the original size into Mtrsz, as btnadd_Click does.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SetKhapSizes()
        If CheckBox1.Checked = True Then
            Stdfeet.Text = txtfinishing.Text
            Mtrsz.Text = txtms.Text
            Khapsz.Text = txtfinishing.Text
            Finsz.Text = txtfinishing.Text
        End If
        txtms.Focus()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' After confirmation, every sizesetting row is removed and the list is reloaded.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim qn As MsgBoxResult = MsgBox("Are You Sure To Delete All Record of size setting?", MsgBoxStyle.YesNo, "Sure")
        If qn = MsgBoxResult.Yes Then
            Try
                Deleteall()
                LoadData()
                MsgBox("All Data Deleted Successfully", MsgBoxStyle.Critical, "Message")
            Catch ex As Exception
                MsgBox("Error While Trying To Delete Data", MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub
End Class
