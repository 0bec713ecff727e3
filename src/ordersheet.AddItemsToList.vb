' Drives an order-sheet entry form whose rows live in the list view and are partly kept in shared
' fields. loadAll fills the lookup combo boxes from MySQL tables over the shared connection con,
' and loadTemp restores an unsaved sheet from a temp file when the status file holds "1".
' Button1_Click checks the size, the starting bale and the order number, then runs ValidateText
' and AddToList, which appends a row, advances the shared bale counter SBale and calls addToTemp.
' createBaleNo sets SBale to one past the highest stored endbale, and GenerateBaleNos and
' FindStartEndBale turn that counter into "start-end" bale ranges.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores a sheet only when the status file's first value is "1": it reads six header values,
    ''' then nine-value records until end of file, adding one list row per record. The shared x is
    ''' reset to 0 and used as the index of the row just added.
    ''' </summary>
    Public Function loadTemp() As Boolean
        Dim osno As String
        Dim pono As String
        Dim lccode As String
        Dim unit As String
        Dim dt As String
        Dim fd As String
        Dim d As String

        Dim q As String
        Dim des As String
        Dim c As String
        Dim z As String
        Dim Sh As String
        Dim qty As String
        Dim Wt As String
        Dim Remark As String


        x = 0
        Dim userstatus
        userstatus = Application.StartupPath & "\data\tempstatus.exe"

        Dim fs
        fs = Application.StartupPath & "\data\ostemp.exe"

        ' FileOpen fails on a file number that is already open, so number 1 is closed first in
        ' case an earlier call left it open.
        FileClose(1)
        FileOpen(1, userstatus, OpenMode.Input)
        Dim str As String
        Input(1, str)

        If str = "1" Then
            FileClose(2)
            FileOpen(2, fs, OpenMode.Input)
            ' Header values come in a fixed order: sheet number, PO number, buyer code, unit
            ' letter, then two date strings.
            Input(2, osno)
            Input(2, pono)
            Input(2, lccode)
            Input(2, unit)
            Input(2, dt)
            Input(2, fd)

            While Not EOF(2)

                Input(2, d)
                Input(2, q)
                Input(2, des)
                Input(2, c)
                Input(2, z)
                Input(2, Sh)
                Input(2, qty)
                Input(2, Wt)
                Input(2, Remark)

                ' Sub-items are added in the order Remark, Wt, qty, which differs from the order
                ' those three values are read from the file.
                list.Items.Add(d)
                list.Items.Item(x).SubItems.Add(q)
                list.Items.Item(x).SubItems.Add(des)
                list.Items.Item(x).SubItems.Add(c)
                list.Items.Item(x).SubItems.Add(z)
                list.Items.Item(x).SubItems.Add(Sh)
                list.Items.Item(x).SubItems.Add(Remark)
                list.Items.Item(x).SubItems.Add(Wt)
                list.Items.Item(x).SubItems.Add(qty)
                x = x + 1
            End While
            txtordersheet.Text = osno
            txtpono.Text = pono
            txtbuyercode.Text = lccode
            ' The letters match the ones FindLen writes; any other letter leaves every unit radio
            ' button as it was.
            If unit = "M" Then
                rdMeter.Checked = True
            ElseIf unit = "F" Then
                rdFeet.Checked = True
            ElseIf unit = "Y" Then
                RadioButton1.Checked = True
            ElseIf unit = "I" Then
                RadioButton2.Checked = True
            ElseIf unit = "P" Then
                RadioButton3.Checked = True
            End If
            ' strYEAR, strMONTH and strDATE are read right after each sendDateToDTP call, so each
            ' call has to come before the New Date that uses them.
            sendDateToDTP(dt)
            txtdate.Value = New Date(strYEAR, strMONTH, strDATE)
            sendDateToDTP(fd)
            txtdd.Value = New Date(strYEAR, strMONTH, strDATE)


        End If
        ' Both file numbers are closed whether or not the temp data was read.
        FileClose(2)
        FileClose(1)

    End Function
    ''' <summary>
    ''' Runs six lookup queries one after another on con. A MySQL connection allows one open reader
    ''' at a time, so each reader is closed before the next ExecuteReader. A read error is caught
    ''' and ignored, leaving that list partly filled; ExecuteReader itself sits outside the Try.
    ''' </summary>
    Public Function loadAll() As Boolean
        Dim mycontmd1 As MySqlCommand

        Dim mycontmd2 As MySqlCommand
        Dim mycontmd3 As MySqlCommand
        Dim mycontmd4 As MySqlCommand
        Dim mycontmd5 As MySqlCommand
        Dim mycontmd6 As MySqlCommand
        Dim strQuery As Object

        ' Buyer codes go only to txtbuyercode and have no ORDER BY, so they appear in the order
        ' the server returns them.
        strQuery = "select distinct(bcode) from buyer"

        mycontmd1 = New MySqlCommand(strQuery, con)
        Dim myReader As MySqlDataReader
        myReader = mycontmd1.ExecuteReader()
        Try
            While myReader.Read()
                txtbuyercode.Items.Add(myReader.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add(myReader.GetString(0))
            End While
            myReader.Close()


        Catch ex As Exception
        Finally

            ' Finally closes the reader even when reading fails, so the next ExecuteReader on con
            ' is not blocked.
            myReader.Close()

        End Try
        strQuery = "select distinct(quality) from quality order by quality "
        mycontmd2 = New MySqlCommand(strQuery, con)
        Dim myReader1 As MySqlDataReader
        myReader1 = mycontmd2.ExecuteReader()
        Try
            While myReader1.Read()
                txtquality.Items.Add(myReader1.GetString(0))
                cmbPquality.Items.Add(myReader1.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(myReader1.GetString(0))
            End While
            myReader1.Close()
        Catch ex As Exception
        Finally
            myReader1.Close()
        End Try
        strQuery = "select distinct(design) from design order by design "

        mycontmd3 = New MySqlCommand(strQuery, con)
        Dim myReader2 As MySqlDataReader
        myReader2 = mycontmd3.ExecuteReader()
        Try
            While myReader2.Read()
                txtdesign.Items.Add(myReader2.GetString(0))
                cmbPdesign.Items.Add(myReader2.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(myReader2.GetString(0))
            End While
            myReader2.Close()

        Catch ex As Exception
        Finally
            myReader2.Close()
        End Try

        strQuery = "select distinct(siz) from siz order by siz "


        mycontmd4 = New MySqlCommand(strQuery, con)
        Dim myReader3 As MySqlDataReader
        myReader3 = mycontmd4.ExecuteReader()
        Try
            While myReader3.Read()
                txtsize.Items.Add(myReader3.GetString(0))
                cmbPsize.Items.Add(myReader3.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(myReader3.GetString(0))
            End While
            myReader3.Close()

        Catch ex As Exception
        Finally
            myReader3.Close()
        End Try

        strQuery = "select distinct(color) from color order by color "

        mycontmd5 = New MySqlCommand(strQuery, con)
        Dim myReader4 As MySqlDataReader
        myReader4 = mycontmd5.ExecuteReader()
        Try
            While myReader4.Read()
                txtcolor.Items.Add(myReader4.GetString(0))
                cmbPcolor.Items.Add(myReader4.GetString(0))

                txtcolor.AutoCompleteCustomSource.Add(myReader4.GetString(0))
            End While

        Catch ex As Exception
        Finally
            myReader4.Close()
        End Try
        strQuery = "select distinct(shape) from shape order by shape "


        mycontmd6 = New MySqlCommand(strQuery, con)
        Dim myReader5 As MySqlDataReader
        myReader5 = mycontmd6.ExecuteReader()
        Try
            While myReader5.Read()
                txtshape.Items.Add(myReader5.GetString(0))
                cmbPshape.Items.Add(myReader5.GetString(0))

                txtshape.AutoCompleteCustomSource.Add(myReader5.GetString(0))
            End While
            myReader5.Close()

        Catch ex As Exception
        Finally
            myReader5.Close()
        End Try

    End Function
    ''' <summary>
    ''' Sets the shared SBale, which AddToList and GenerateBaleNos read, from every endbale value in
    ''' sheetdetails.
    ''' </summary>
    Public Function createBaleNo() As Boolean
        Dim ONo As Integer = 0
        Dim mycontmd73 As MySqlCommand
        Dim tquery

        tquery = "select endbale from sheetdetails"
        mycontmd73 = New MySqlCommand(tquery, con)
        Dim mReader73 As MySqlDataReader
        mReader73 = mycontmd73.ExecuteReader()
        Try
            While mReader73.Read
                ' The string is converted to Integer and the highest value is kept. A non-numeric
                ' value throws into the empty Catch, leaving ONo at the highest value read so far.
                ONo = Math.Max(ONo, CInt(mReader73.GetString(0)))
            End While
            mReader73.Close()

        Catch ex As Exception
        Finally
            mReader73.Close()
        End Try
        ' ONo ends as the highest value read. With no rows it stays 0, so numbering starts
        ' at bale 1. If the last endbale was 120, SBale becomes 121.
        SBale = ONo + 1
    End Function
    ''' <summary>
    ''' Closes without writing to tempstatus, so a "1" stored there still makes loadTemp restore the
    ''' temp data next time.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stores "0" so the next loadTemp skips restoring. Write emits the value in quoted form, and
    ''' Input reads it back as the plain string "0".
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim userstatus1
        userstatus1 = Application.StartupPath & "\data\tempstatus.exe"
        FileClose(1)
        FileOpen(1, userstatus1, OpenMode.Output)
        Write(1, "0")
        FileClose(1)
        FadeClose(Me)

    End Sub
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        fst = False
        Me.WindowState = FormWindowState.Minimized
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
    End Sub

    Private Sub ordersheet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Moving focus away from txtsize also raises its LostFocus handler, so Enter triggers the size
    ''' check.
    ''' </summary>
    Private Sub txtsize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsize.KeyDown
        If e.KeyCode = Keys.Enter Then

            txtshape.Focus()
        End If
    End Sub
    ''' <summary>
    ''' An empty size gets one message here, and check_size returns True for empty text. For other
    ''' bad formats check_size shows its own message; its result is not acted on, and any exception
    ''' is ignored.
    ''' </summary>
    Private Sub txtsize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsize.LostFocus
        Try
            If txtsize.Text = "" Then
                MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            End If
            If Not (check_size(txtsize.Text)) Then

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks only the shape of the text: at most one "x", and at most one "." on each side. Digits
    ''' are never checked, so "abc" passes. Each failure shows a message and returns False.
    ''' </summary>
    Function check_size(ByVal strSize As String) As Boolean
        Dim l As Integer
        Dim strWidth As String = ""
        Dim strLength As String = ""
        Dim blnFlag As Boolean = False
        ' The text is split at the first "x" or "X": "5.5 x 8" gives width "5.5" and length "8".
        ' With no "x", the whole text is taken as the width, so it may hold one "." at most.
        For l = 1 To strSize.Length
            If Mid(strSize, l, 1) = "x" Or Mid(strSize, l, 1) = "X" Then
                strWidth = Trim(Mid(strSize, 1, l - 1))
                strLength = Trim(Mid(strSize, l + 1))
                blnFlag = True
                Exit For
            End If
        Next
        ' With no "x", strLength stays empty, so the length dot check below passes trivially.
        If blnFlag = False Then
            strWidth = strSize
        ElseIf strWidth = "" Or strLength = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        ' "5 x 8 x 2" splits at the first x into "5" and "8 x 2". Both parts are non-empty, but
        ' this count finds two x's and rejects it.
        Dim intCharCount As Integer = 0
        For l = 1 To strSize.Length
            If Mid(strSize, l, 1) = "x" Or Mid(strSize, l, 1) = "X" Then
                intCharCount += 1
            End If
        Next
        If intCharCount > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If

        intCharCount = 0
        For l = 1 To strWidth.Length
            If Mid(strWidth, l, 1) = "." Then
                intCharCount += 1
            End If
        Next
        If intCharCount > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If


        intCharCount = 0
        For l = 1 To strLength.Length
            If Mid(strLength, l, 1) = "." Then
                intCharCount += 1
            End If
        Next
        If intCharCount > 1 Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shape and weight get defaults before the required checks, so they never block. The rest are
    ''' checked in the order quality, design, color, size, quantity; the first empty one takes focus
    ''' and the function returns False.
    ''' </summary>
    Function ValidateText() As Boolean

        If txtsize.Text = "#error" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Exclamation, "Invaid Size Entered")
            Return False
        End If
        If txtshape.Text = "" Then
            txtshape.Text = "Rect."
        End If
        If txtweight.Text = "" Then
            txtweight.Text = "0.000"
        End If
        If txtquality.Text = "" Then
            MsgBox("Please Enter Quality", MsgBoxStyle.Exclamation, "Required")
            txtquality.Focus()
            Return False

        End If
        If txtdesign.Text = "" Then
            MsgBox("Please Enter Design", MsgBoxStyle.Exclamation, "Required")
            txtdesign.Focus()
            Return False
        End If

        If txtcolor.Text = "" Then
            MsgBox("Please Enter Color", MsgBoxStyle.Exclamation, "Required")
            txtcolor.Focus()
            Return False

        End If

        If txtsize.Text = "" Then
            MsgBox("Please Enter Size", MsgBoxStyle.Exclamation, "Required")
            txtsize.Focus()
            Return False

        End If

        If txtquantity.Text = "" Then
            MsgBox("Please Enter Quantity", MsgBoxStyle.Exclamation, "Required")
            txtquantity.Focus()
            Return False

        End If
        Return True
    End Function
    ''' <summary>
    ''' Column layout by sub-item index: 0 quality, 1 design, 2 color, 3 size, 4 shape, 5 quantity,
    ''' 6 remarks, 7 bale range, 8 weight, 9 collection, 10 rate, 11 empty, 12 warp, 13 weft, 14
    ''' pht, 15 gross weight, 16 ComboBox1. FindStartEndBale and Button1_Click read column 7.
    ''' </summary>
    Function AddToList() As Boolean
        Dim j As Integer = 0
        Dim index As Integer
        Dim des As String
        Dim col As String
        Dim quy As String
        Dim siz As String
        ' A duplicate of quality, design, color and size only asks the user. Answering No leaves
        ' without adding a row and returns the default False.
        For j = 0 To list.Items.Count - 1
            quy = list.Items.Item(j).Text
            des = list.Items.Item(j).SubItems(1).Text
            col = list.Items.Item(j).SubItems(2).Text
            siz = list.Items.Item(j).SubItems(3).Text

            If txtquality.Text = quy And txtdesign.Text = des And txtcolor.Text = col And txtsize.Text = siz Then
                Dim mess As DialogResult = MsgBox("This Quality,Design,Color and Size are Already Exist in the List .Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                If mess = DialogResult.No Then
                    Exit Function
                End If
            End If
        Next
        Dim wt As Decimal
        Dim rate As Decimal
        If Not Decimal.TryParse(txtweight.Text, wt) OrElse Not Decimal.TryParse(txtRate.Text, rate) Then
            MsgBox("Please Enter Valid Weight and Rate", MsgBoxStyle.Exclamation, "Required")
            Return False
        End If
        ' The quantity text is converted implicitly; non-numeric text raises an error here, after
        ' weight and rate have parsed but before the row is added.
        totqnty = totqnty + txtquantity.Text
        ' The count taken before Add is the new row's index. Even rows are blue and odd rows pink,
        ' so row 0 is blue and row 1 pink.
        index = list.Items.Count

        list.Items.Add(txtquality.Text)
        If index Mod 2 = 0 Then
            list.Items(index).BackColor = Color.LightSkyBlue
        Else
            list.Items(index).BackColor = Color.LightPink
        End If

        list.Items(index).SubItems.Add(txtdesign.Text)
        list.Items(index).SubItems.Add(txtcolor.Text)
        list.Items(index).SubItems.Add(txtsize.Text)
        list.Items(index).SubItems.Add(txtshape.Text)
        list.Items(index).SubItems.Add(txtquantity.Text)
        list.Items(index).SubItems.Add(txtremarks.Text)
        ' Column 7 takes txtBales as it stands, usually the range GenerateBaleNos produced after
        ' the previous add.
        list.Items(index).SubItems.Add(txtBales.Text)
        ' Weight and rate were parsed before the row was added. An empty weight is set to
        ' "0.000" beforehand by ValidateText.
        list.Items(index).SubItems.Add(Format(wt, "0.000"))
        list.Items(index).SubItems.Add(txtCollectionNo.Text)
        list.Items(index).SubItems.Add(Format(rate, "0.00"))
        list.Items(index).SubItems.Add("")
        list.Items(index).SubItems.Add(txtWarp.Text)
        list.Items(index).SubItems.Add(txtWeft.Text)
        list.Items(index).SubItems.Add(txtpht.Text)
        list.Items(index).SubItems.Add(txtgrswt.Text)
        list.Items(index).SubItems.Add(ComboBox1.Text)
        ' SBale is advanced before GenerateBaleNos runs, so txtBales is prefilled for the next
        ' entry. With SBale 121 and quantity 5, SBale becomes 126 and txtBales "126-130".
        SBale = SBale + txtquantity.Text
        TotQuantity = TotQuantity + txtquantity.Text
        txtBales.Text = GenerateBaleNos(txtquantity.Text)
        addToTemp()

        txtquantity.Text = ""
        txtquality.Focus()
    End Function
    ''' <summary>
    ''' Builds the inclusive range starting at SBale. SBale 121 with 5 bales gives "121-125"; 0
    ''' bales gives "121-120".
    ''' </summary>
    Function GenerateBaleNos(ByVal intBales As Integer) As String
        Return SBale & "-" & (SBale + intBales - 1)
    End Function
    ''' <summary>
    ''' Stores the checked unit's letter in the shared len. The first checked button in case order
    ''' wins, and with none checked len is left unchanged.
    ''' </summary>
    Function FindLen() As Boolean
        Select Case True
            Case rdMeter.Checked = True
                len = "M"c
            Case rdFeet.Checked = True
                len = "F"c
            Case RadioButton1.Checked = True
                len = "Y"c
            Case RadioButton2.Checked = True
                len = "I"c
            Case RadioButton3.Checked = True
                len = "P"c

        End Select
    End Function

    ''' <summary>
    ''' Needs at least one row, since Items(0) is read directly. StrtBale takes the text before the
    ''' first "-" of the first row's range, and EnBale the text after it in the last row. With
    ''' "121-125" and "126-130" they become "121" and "130". A range without "-" leaves that field
    ''' unchanged.
    ''' </summary>
    Function FindStartEndBale() As Boolean
        Dim i As Short
        Dim str As String = list.Items(0).SubItems(7).Text
        For i = 1 To str.Length
            If Mid(str, i, 1) = "-" Then
                StrtBale = Trim(Mid(str, 1, i - 1))
                Exit For
            End If
        Next
        str = list.Items(list.Items.Count - 1).SubItems(7).Text
        For i = 1 To str.Length
            If Mid(str, i, 1) = "-" Then
                EnBale = Trim(Mid(str, i + 1))
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Checks run in this order: size format, duplicate starting bale, existing order number,
    ''' quantity and rate presence, ValidateText, then AddToList. Any failure stops before a row is
    ''' added.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not check_size(txtsize.Text) Then

        Else
            ' Only the starting bale is compared, taken before the first "-"; text without "-" is
            ' compared whole against each row's column 7 treated the same way.
            Dim str As String = txtBales.Text
            Dim i As Integer

            For i = 1 To str.Length
                If Mid(str, i, 1) = "-" Then
                    str = Mid(str, 1, i - 1)
                    str = Trim(str)
                    Exit For
                End If
            Next

            For j As Integer = 0 To list.Items.Count - 1
                Dim strb1 As String = list.Items(j).SubItems(7).Text
                Dim n As Integer

                For n = 1 To strb1.Length
                    If Mid(strb1, n, 1) = "-" Then
                        strb1 = Mid(strb1, 1, n - 1)
                        strb1 = Trim(strb1)
                        Exit For
                    End If
                Next
                If str = strb1 Then

                    MsgBox("This Bale No Already Exists !", MsgBoxStyle.Information, "Bale No Exists")

                    Exit Sub
                End If
            Next


            Dim mycommand As New MySqlCommand
            Dim myReader As MySqlDataReader = Nothing
            Dim str1 As String

            Try
                ' All order numbers are fetched and compared in code. The first match asks once;
                ' Yes stops the scan and goes on, No ends the click.
                str1 = "Select distinct(osno) from ordersheet "
                mycommand = New MySqlCommand(str1, con)
                myReader = mycommand.ExecuteReader()
                While myReader.Read()
                    ' In Visual Basic a string equals Nothing when it is empty, so empty order
                    ' numbers are skipped as well as NULLs.
                    If Not myReader.IsDBNull(0) AndAlso Not myReader.GetString(0) = Nothing Then

                        If myReader.GetString(0) = txtordersheet.Text Then
                            Dim mess As DialogResult = MsgBox("This Order No.Already Exists.Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")

                            If mess = DialogResult.Yes Then
                                Exit While
                            Else
                                ' The reader is closed before leaving, because con is shared and
                                ' another open reader would block later queries.
                                myReader.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                End While
                myReader.Close()
            Catch ex As Exception
                ' A failed lookup closes the reader and aborts the add instead of continuing
                ' unchecked.
                If myReader IsNot Nothing Then myReader.Close()
                MsgBox("Could not check existing order numbers. " & ex.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try


            ' Rate is checked for presence only here; AddToList then rejects it if it does not
            ' parse as a decimal.
            If txtquantity.Text = "" Then
                txtquantity.Focus()
                MsgBox("Please enter quantity.", MsgBoxStyle.Exclamation, "Define Quantity")
            Else

                If txtRate.Text = "" Then
                    txtRate.Focus()
                    MsgBox("Please enter Rate or 0 ", MsgBoxStyle.Exclamation, "Define Rate")

                Else
                    Dim v As Boolean
                    v = ValidateText()
                    If Not v Then
                        Exit Sub
                    End If
                    AddToList()

                End If
            End If
        End If
    End Sub
End Class
