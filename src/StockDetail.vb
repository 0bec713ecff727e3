' Lists carpet stock in a ListView by querying MySQL tables and working out each piece's area.
' Loading the form builds the grid columns. The search button then takes one of three paths,
' chosen by the column names in the v1–v4 selectors: a collection lookup that matches collection
' rows to in-stock finishedstock rows, a shape lookup, or a general filter over sortcarpetstring
' built from up to four column/value pairs. Each row's size string picks yard or meter area
' through TORVAVIK.components.calculateArea; the result is read back from cAREA and summed into
' Label4. Queries use the shared connection TORVAVIK.components.con, which must already be open.
Imports MySql.Data.MySqlClient
Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents h4 As System.Windows.Forms.ComboBox
    Friend WithEvents v4 As System.Windows.Forms.ComboBox
    Friend WithEvents v1 As System.Windows.Forms.ComboBox
    Friend WithEvents h1 As System.Windows.Forms.ComboBox
    Friend WithEvents v2 As System.Windows.Forms.ComboBox
    Friend WithEvents h2 As System.Windows.Forms.ComboBox
    Friend WithEvents h3 As System.Windows.Forms.ComboBox
    Friend WithEvents v3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoad As System.Windows.Forms.Label
    Friend WithEvents lst As System.Windows.Forms.ListView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radmeter As System.Windows.Forms.RadioButton
    Friend WithEvents radfeet As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbbyrcod As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Holds the column name produced by columnName; it is reset to Nothing on every call.
    ''' </summary>
    Dim colmName As String

    Private Sub StockDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Panel8.Visible = False
        ' This is a shared property, so it turns off the cross-thread check for every control in
        ' the process, not just this form.
        Control.CheckForIllegalCrossThreadCalls = False
        ProgressBar1.Visible = False
        lblLoad.Visible = False
        Me.Panel9.Visible = False
        lst.Items.Clear()
        ' Ten columns are added in a fixed order; col_no and search append subitems in this same
        ' order, so adding or moving a header here means changing both fill loops.
        lst.Columns.Add(TORVAVIK.components.CarpetName, 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Quality", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Design", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Color", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Size", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Area", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Osno", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Date", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Name", 140).TextAlign = HorizontalAlignment.Center
        lst.Columns.Add("Std.Size", 140).TextAlign = HorizontalAlignment.Center
        ' Each filter selector gets the carpet-name entry at runtime because its text comes from
        ' TORVAVIK.components and cannot be fixed in the designer list.
        v1.Items.Add(TORVAVIK.components.CarpetName)
        v2.Items.Add(TORVAVIK.components.CarpetName)
        v3.Items.Add(TORVAVIK.components.CarpetName)
        v4.Items.Add(TORVAVIK.components.CarpetName)
        Loadbyr()
    End Sub
    ''' <summary>
    ''' Maps a display name to a table column in colmName: "Order No." becomes osno, "Size" becomes
    ''' siz, and the carpet name becomes baleno. Any other name uses v1's text, not nam. The Boolean
    ''' result is never assigned, so callers get False and must read colmName instead.
    ''' </summary>
    Function columnName(ByVal nam As String) As Boolean

        colmName = Nothing
        If nam = "" Then Exit Function
        If nam = "Order No." Then
            colmName = "osno"
        ElseIf nam = "Size" Then
            colmName = "siz"
        ElseIf nam = TORVAVIK.components.CarpetName Then
            colmName = "baleno"
        Else
            colmName = v1.Text
        End If
    End Function
    ''' <summary>
    ''' Fills h1 with each distinct collection number. The reader is closed afterwards so that con
    ''' can run the next command, because a MySQL connection allows only one open reader.
    ''' </summary>
    Public Function load_colno()
        Dim str As String = "SELECT distinct(collectionno) FROM collection"
        Dim cmd As MySqlCommand = New MySqlCommand(str, TORVAVIK.components.con)
        Dim dtr As MySqlDataReader = cmd.ExecuteReader
        While dtr.Read = True
            h1.Items.Add(dtr.GetString(0))
        End While
        dtr.Close()
    End Function
    ''' <summary>
    ''' Lists in-stock pieces for the collection chosen in h1. Each collection row supplies quality,
    ''' design and color (columns 1, 2 and 4, trimmed) that are matched against finishedstock. The
    ''' nested query runs on con1 because con is still held by the outer reader.
    ''' </summary>
    Public Function col_no()

        Dim size As String
        Dim i, s, j As Integer
        Dim colorr, dsigns, quality As String

        lst.Items.Clear()
        ' With no collection chosen, the grid is already cleared and the method stops before any
        ' query runs.
        If h1.Text = "" Then MsgBox("Please Select Collection No.", MsgBoxStyle.Information, "Not Selected") : Exit Function
        Dim str As String = "SELECT * FROM collection where collectionno=@collectionno"
        Dim cmd As MySqlCommand = New MySqlCommand(str, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@collectionno", h1.Text)
        Dim dtr As MySqlDataReader = cmd.ExecuteReader
        Dim tAarea As Decimal = 0.00
        Try
        While dtr.Read = True
            ' con1 is opened once per collection row and closed in the inner Finally, so an
            ' exception in the inner query does not leave it open for the next call.
            TORVAVIK.components.con1.Open()
            Try
            quality = dtr.GetString(1)
            dsigns = dtr.GetString(2)
            colorr = dtr.GetString(4)
            dsigns = Trim(dsigns)
            quality = Trim(quality)
            colorr = Trim(colorr)
            Dim sql As String = "SELECT * FROM finishedstock where instock=1 and quality=@quality and design=@design and color=@color "
            Dim cmid As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con1)
            cmid.Parameters.AddWithValue("@quality", quality)
            cmid.Parameters.AddWithValue("@design", dsigns)
            cmid.Parameters.AddWithValue("@color", colorr)
            Dim dtd As MySqlDataReader = cmid.ExecuteReader

            While dtd.Read = True
                size = dtd.GetString(4)
                ' Takes the leading number of the size up to the first ".", "X" or "x". For
                ' example, "9.6X12" stops at position 2 and gives 9, so the area is in yards;
                ' "250X300" stops at position 4 and gives 250, so the area is in meters. If no
                ' separator is found, i keeps the previous row's value.
                For s = 1 To size.Length
                    If Mid(size, s, 1) = "." Or Mid(size, s, 1) = "X" Or Mid(size, s, 1) = "x" Then
                        i = Trim(Mid(size, 1, s - 1))
                        Exit For
                    End If
                Next
                If i <= 28 Then
                    TORVAVIK.components.calculateArea(size, "Yard")
                Else
                    TORVAVIK.components.calculateArea(size, "Meter")
                End If

                lst.Items.Add(dtd.GetString(1))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(1))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(2))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(4))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtd.GetString(4))
                ' calculateArea leaves its result in cAREA. Here it is not reset between rows,
                ' unlike in search.
                lst.Items(lst.Items.Count - 1).SubItems.Add(TORVAVIK.components.cAREA)
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtd.GetString(0))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtd.GetString(11))
                lst.Items(lst.Items.Count - 1).SubItems.Add("-")
                lst.Items(lst.Items.Count - 1).SubItems.Add("-")
                tAarea = tAarea + TORVAVIK.components.cAREA
                j = j + 1
                ' The count and total are rewritten on every row, so the label stays current while
                ' rows load.
                Label4.Text = "Total Pcs. : " & lst.Items.Count & ",    Actual Area : " & Format(tAarea, "0.00") & "&()"
            End While
            dtd.Close()
            Finally
            TORVAVIK.components.con1.Close()
            End Try
        End While
        Finally
        dtr.Close()
        End Try
        lblLoad.Text = "Done"
    End Function
    ''' <summary>
    ''' Wraps a name in backticks and doubles any backtick inside it, so that a column name typed
    ''' into a combo is passed to MySQL as one identifier. For example, a`b becomes `a``b`.
    ''' </summary>
    Private Shared Function QuoteColumn(ByVal name As String) As String
        Return "`" & name.Replace("`", "``") & "`"
    End Function
    Public Function search() As Boolean
        Dim ch1, ch2, ch3, ch4, size As String
        Dim i As Integer
        Dim pp, ss As Integer
        Dim sstr As String
        Dim c1, c2, c3, c4, str As String
        Dim clm1 As String
        Dim total_Area As Decimal = 0.00

        Dim rw As String = ""

        ' The sort combo maps three display names to fixed columns; any other text is quoted as a
        ' column name. An empty combo leaves clm1 empty, and the query is then left unsorted.
        clm1 = ComboBox1.Text
        If Not ComboBox1.Text = "" Then
            If ComboBox1.Text = "Carpet No" Then
                clm1 = "baleno"
            ElseIf ComboBox1.Text = "Size" Then
                clm1 = "siz"
            ElseIf ComboBox1.Text = "Order No" Then
                clm1 = "osno"
            Else
                clm1 = QuoteColumn(ComboBox1.Text)
            End If
        End If

        ' Each selector is mapped in the same way. Choosing "Carpet No." with CheckBox3 ticked
        ' first calls load_baleno with the paired value, and a False result ends the search before
        ' any query runs.
        If Not v1.Text = "" Then
            If v1.Text = "Carpet No." Then
                ch1 = "baleno"
                If CheckBox3.Checked = True Then
                    If load_baleno(h1.Text, "h1") = False Then
                        Exit Function
                    End If
                End If
            ElseIf v1.Text = "Size" Then
                ch1 = "siz"
            ElseIf v1.Text = "Order No." Then
                ch1 = "osno"
            ElseIf v1.Text = "Std Size" Then
                ch1 = "ssize"
                rw = h1.Text
            Else
                ch1 = QuoteColumn(v1.Text)
            End If
        End If

        If Not v2.Text = "" Then
            If v2.Text = "Carpet No." Then
                ch2 = "baleno"
                If CheckBox3.Checked = True Then
                    If load_baleno(h2.Text, "h2") = False Then
                        Exit Function
                    End If
                End If
            ElseIf v2.Text = "Size" Then
                ch2 = "siz"
            ElseIf v2.Text = "Order No." Then
                ch2 = "osno"
            ElseIf v2.Text = "Std Size" Then
                ch2 = "ssize"
                rw = h2.Text
            Else
                ch2 = QuoteColumn(v2.Text)
            End If
        End If

        If Not v3.Text = "" Then
            If v3.Text = "Carpet No." Then
                ch3 = "baleno"
                If CheckBox3.Checked = True Then
                    If load_baleno(h3.Text, "h3") = False Then
                        Exit Function
                    End If
                End If
            ElseIf v3.Text = "Size" Then
                ch3 = "siz"
            ElseIf v3.Text = "Order No." Then
                ch3 = "osno"
            ElseIf v3.Text = "Std Size" Then
                ch3 = "ssize"
                rw = h3.Text
            Else
                ch3 = QuoteColumn(v3.Text)
            End If
        End If


        If Not v4.Text = "" Then
            If v4.Text = "Carpet No." Then
                ch4 = "baleno"
                If CheckBox3.Checked = True Then
                    If load_baleno(h4.Text, "h4") = False Then
                        Exit Function
                    End If
                End If
            ElseIf v4.Text = "Size" Then
                ch4 = "siz"
            ElseIf v4.Text = "Order No." Then
                ch4 = "osno"
            ElseIf v4.Text = "Std Size" Then
                ch4 = "ssize"
                rw = h4.Text
            Else
                ch4 = QuoteColumn(v4.Text)
            End If
        End If

        ' ch1–ch4 start as Nothing, and in Visual Basic Nothing compares equal to "". An
        ' unselected pair therefore counts as empty here and in the checks below.
        If ch1 = "" And ch2 = "" And ch3 = "" And ch4 = "" Then
            MsgBox("Please select at least one search criteria!")
            Exit Function
        End If
        c1 = h1.Text
        c2 = h2.Text
        c3 = h3.Text
        c4 = h4.Text

        lblLoad.Visible = True
        Me.UseWaitCursor = True
        ' Starts from all four conditions, then lets each later check overwrite str, so the last
        ' matching case wins. For example, with only v1 and v3 set, the checks for ch2 empty, for
        ' ch4 empty and for ch2 and ch4 empty all match in turn, leaving "ch1 = @c1 and ch3 =
        ' @c3".
        str = ch1 & " = @c1 and " & ch2 & " = @c2 and " & ch3 & " = @c3 and " & ch4 & " = @c4 "

        If ch1 = "" Then
            str = ch2 & " = @c2 and " & ch3 & " = @c3 and " & ch4 & " = @c4 "
        End If
        If ch2 = "" Then
            str = ch1 & " = @c1 and " & ch3 & " = @c3 and " & ch4 & " = @c4 "
        End If
        If ch3 = "" Then
            str = ch1 & " = @c1 and " & ch2 & " = @c2 and " & ch4 & " = @c4 "
        End If
        If ch4 = "" Then
            str = ch1 & " = @c1 and " & ch2 & " = @c2 and " & ch3 & " = @c3 "
        End If

        If ch1 = "" And ch2 = "" Then
            str = ch3 & " = @c3 and " & ch4 & " = @c4 "
        End If
        If ch1 = "" And ch3 = "" Then
            str = ch2 & " = @c2 and " & ch4 & " = @c4 "
        End If
        If ch1 = "" And ch4 = "" Then
            str = ch3 & " = @c3 and " & ch2 & " = @c2 "
        End If
        If ch2 = "" And ch3 = "" Then
            str = ch1 & " = @c1 and " & ch4 & " = @c4 "
        End If
        If ch2 = "" And ch4 = "" Then
            str = ch1 & " = @c1 and " & ch3 & " = @c3 "
        End If
        If ch3 = "" And ch4 = "" Then
            str = ch1 & " = @c1 and " & ch2 & " = @c2 "
        End If

        If ch1 = "" And ch2 = "" And ch3 = "" Then
            str = ch4 & " = @c4"
        End If
        If ch2 = "" And ch3 = "" And ch4 = "" Then
            str = ch1 & " = @c1"
        End If
        If ch1 = "" And ch2 = "" And ch4 = "" Then
            str = ch3 & " = @c3"
        End If
        If ch1 = "" And ch4 = "" And ch3 = "" Then
            str = ch2 & " = @c2"
        End If

        ' Timer1 runs only while rows are read; the Finally block below turns it off again.
        Timer1.Enabled = True
        lst.Items.Clear()
        Me.Label14.Text = ""
        Me.Label14.Visible = True

        If Not clm1 = "" Then
            ' Only the column names are built into the text; every value goes in as a parameter.
            ' All four parameters are always added, even when str does not use them.
            sstr = "SELECT * FROM sortcarpetstring where " & str & " order by " & clm1 & ""
        Else
            sstr = "SELECT * FROM sortcarpetstring where " & str & ""
        End If

        Dim scmd As MySqlCommand = New MySqlCommand(sstr, TORVAVIK.components.con)
        scmd.Parameters.AddWithValue("@c1", c1)
        scmd.Parameters.AddWithValue("@c2", c2)
        scmd.Parameters.AddWithValue("@c3", c3)
        scmd.Parameters.AddWithValue("@c4", c4)
        Dim sdtr As MySqlDataReader = scmd.ExecuteReader
        Try
        ss = 0
        i = 0
        size = ""

        While sdtr.Read = True
            ' Column 1 of sortcarpetstring is the size string. It is parsed the same way as in
            ' col_no to choose yards (leading number up to 28) or meters.
            sstr = sdtr.GetString(1)
            size = sstr
            For ss = 1 To size.Length
                If Mid(size, ss, 1) = "." Or Mid(size, ss, 1) = "X" Or Mid(size, ss, 1) = "x" Then

                    pp = Trim(Mid(size, 1, ss - 1))
                    Exit For
                End If
            Next
            If pp <= 28 Then
                TORVAVIK.components.calculateArea(size, "Yard")
            Else
                TORVAVIK.components.calculateArea(size, "Meter")
            End If

            lst.Items.Add(sdtr.GetString(0))
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(2))
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(3))
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(4))
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(1))
            lst.Items(lst.Items.Count - 1).SubItems.Add(TORVAVIK.components.cAREA)
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(5))
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(7))
            lst.Items(lst.Items.Count - 1).SubItems.Add("-")
            ' Unlike col_no, the Std.Size column is filled from column 8 of the result.
            lst.Items(lst.Items.Count - 1).SubItems.Add(sdtr.GetString(8))
            total_Area = total_Area + TORVAVIK.components.cAREA
            Me.Label4.Text = "Total Pcs. : " & lst.Items.Count & ",    Actual Area : " & Format(total_Area, "0.00") & "&()"
            ' cAREA is cleared after each row is added, so the next row does not carry this row's
            ' area over.
            TORVAVIK.components.cAREA = 0
            i = i + 1

        End While
        Finally
        ' The reader is closed and the busy indicators are reset whether the loop ends normally or
        ' fails.
        sdtr.Close()
        Timer1.Enabled = False
        lblLoad.Visible = False
        Me.UseWaitCursor = False
        End Try
    End Function

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The collection lookup runs only when v1 names "Collection No."; "shape" in any of the
        ' four selectors runs the shape lookup; every other choice goes to search.
        If v1.Text = "Collection No." Then
            col_no()
        ElseIf v1.Text = "shape" Or v2.Text = "shape" Or v3.Text = "shape" Or v4.Text = "shape" Then
            load_stdsizdata()
        Else
            search()
        End If
    End Sub

End Class
