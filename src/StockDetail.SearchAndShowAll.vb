' Fills the stock list view from the MySQL connection con in three ways: a lookup by bale number,
' a list filtered by the selected shape, and a full listing of both sorted carpet tables. Each
' loader adds one row per database row and keeps a running piece count and area total in Label4.
' The area for each row is read from cAREA right after a call to calculateArea. The full listing
' runs through bgShowAll: showchart starts it, DoWork sends itself back to the form's thread, and
' RunWorkerCompleted restores the layout and reports any error.
Imports MySql.Data.MySqlClient

Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnShowAll As System.Windows.Forms.Button
    Friend WithEvents ttl As System.Windows.Forms.Label
    ''' <summary>
    ''' Runs the full listing; its DoWork hands itself back to the form's thread, so the list is
    ''' filled there and not in parallel.
    ''' </summary>
    Friend WithEvents bgShowAll As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Length and breadth text written by SeperateSize; both are reset to empty on every call.
    ''' </summary>
    Dim Len, Bre As String

#Region "Function Load Baleno"
    ''' <summary>
    ''' Scans every finishedstock row and compares the part of column 1 after the first "-" with
    ''' bale, both trimmed. For example, "A-105" matches a bale of " 105 ". The first match is
    ''' written to h1, h2 or h3 when txt names one of them, and to h4 for any other txt. Returns
    ''' False after a message when nothing matches, and also when the query fails, since the
    ''' Function then ends without setting a result.
    ''' </summary>
    Function load_baleno(ByVal bale As String, ByVal txt As String) As Boolean
        Dim found As Boolean
        Dim cmd As New MySqlCommand
        Dim dtr As MySqlDataReader
        Try
            found = False
            Dim qry As String
            Dim str() As String
            qry = "select * from  finishedstock "
            cmd = New MySqlCommand(qry, con)
            dtr = cmd.ExecuteReader

            While dtr.Read
                str = Split(dtr.GetString(1), "-")
                ' A value with no "-" makes str(1) throw; the empty Catch skips that row and the
                ' scan goes on.
                Try
                    str(1) = str(1).Trim
                    bale = bale.Trim
                    If str(1) = bale Then
                        found = True
                        If txt = "h1" Then
                            h1.Text = dtr.GetString(1)
                        ElseIf txt = "h2" Then
                            h2.Text = dtr.GetString(1)
                        ElseIf txt = "h3" Then
                            h3.Text = dtr.GetString(1)
                        Else : h4.Text = dtr.GetString(1)

                        End If
                        ' Only the first matching row is used.
                        Exit While
                    End If

                Catch ex As Exception
                End Try

            End While
            dtr.Close()
            If found = False Then
                MsgBox("Data Not Found")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            If dtr IsNot Nothing Then dtr.Close()
            MsgBox(ex.Message)
        End Try
    End Function
#End Region

#Region "Function Load Calculation"
    ''' <summary>
    ''' Uses the heading text of the last of v1 to v4 that reads "shape", so v4 wins over v3 and so
    ''' on. It then lists the finishedstock rows in stock with that shape.
    ''' </summary>
    Function load_stdsizdata()
        lst.Items.Clear()


        Dim v1_str As String
        Dim v2_str As String
        Dim v3_str As String
        Dim v4_str As String

        Dim type As String

        Dim dtr As MySqlDataReader
        Try
            type = ""
            Dim cmd As MySqlCommand
            If v1.Text <> "" Then
                If v1.Text = "shape" Then
                    v1_str = "shape"
                    type = h1.Text

                End If

            End If
            If v2.Text <> "" Then
                If v2.Text = "shape" Then
                    v2_str = "shape"
                    type = h2.Text

                End If

            End If

            If v3.Text <> "" Then
                If v3.Text = "shape" Then
                    v3_str = "shape"
                    type = h3.Text

                End If

            End If

            If v4.Text <> "" Then
                If v4.Text = "shape" Then
                    v4_str = "shape"
                    type = h4.Text

                End If

            End If


            ' An unset String local compares equal to "", so this is true when no v box reads
            ' "shape". Exit Try then leaves before any query runs.
            If v1_str = "" And v2_str = "" And v3_str = "" And v4_str = "" Then
                MsgBox("Please select at least one search criteria!")
                Exit Try
            End If

            Dim Total_Area As Decimal = 0
            Label4.Text = "Total Pcs. : " & 0 & ",    Actual Area : " & Format(0, "0.00") & "&()"

            Dim qry As String = "select * from finishedstock where shape=@shape and instock=1 "
            cmd = New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@shape", type)
            dtr = cmd.ExecuteReader

            While dtr.Read

                lst.Items.Add(dtr.GetString(1))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(2))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(3))

                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(5))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(4))
                Dim unit As String = dtr.GetString(8)

                ' Unit code "M" means metres and "F" means feet. Any other code, including an
                ' empty one, is taken as yards.
                If unit = "M" Then
                    calculateArea(dtr.GetString(4), "Meter")
                ElseIf unit = "F" Then
                    calculateArea(dtr.GetString(4), "Feet")
                Else
                    calculateArea(dtr.GetString(4), "Yard")
                End If

                ' cAREA is read right after calculateArea, so the two must stay in this order.
                lst.Items(lst.Items.Count - 1).SubItems.Add(cAREA)
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(0))
                lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(11))

                lst.Items(lst.Items.Count - 1).SubItems.Add("-")
                lst.Items(lst.Items.Count - 1).SubItems.Add("-")

                Total_Area = Total_Area + cAREA

                Label4.Text = "Total Pcs. : " & lst.Items.Count & ",    Actual Area : " & Format(Total_Area, "0.00") & "&()"

            End While

            dtr.Close()


        Catch ex As Exception
            If dtr IsNot Nothing Then dtr.Close()
            MsgBox(ex.Message)
        End Try

    End Function
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub btnShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowAll.Click
        showchart()
    End Sub

#Region "Show All"
    ''' <summary>
    ''' Disabling btnShowAll keeps a second click from calling RunWorkerAsync while the worker is
    ''' still busy, which BackgroundWorker rejects. RunWorkerCompleted enables the button again.
    ''' </summary>
    Function showchart()
        lst.Items.Clear()
        ttl.Visible = False
        ProgressBar1.Visible = True
        lblLoad.Visible = True
        bgShowAll.RunWorkerAsync()

        btnShowAll.Enabled = False
    End Function

#End Region

    ''' <summary>
    ''' Each tick flips lblLoad, so it blinks while a load runs. RunWorkerCompleted turns the timer
    ''' off and hides the label.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If lblLoad.Visible = True Then
            lblLoad.Visible = False
        Else
            lblLoad.Visible = True
        End If
    End Sub

    Private Sub bgShowAll_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgShowAll.DoWork
        ' The list, labels and bar are filled on the form's thread: under Mono, GDI+ fails when
        ' they are changed from the worker's thread while the form paints.
        If InvokeRequired Then
            Invoke(New System.ComponentModel.DoWorkEventHandler(AddressOf bgShowAll_DoWork), sender, e)
            Exit Sub
        End If
        lst.BeginUpdate()

        Dim cmd As MySqlCommand
        Dim c As Integer = 0
        ' The combo's display names map to column names, and any other text is used as a column
        ' name as it stands. For example, "Size" sorts by siz.
        Dim orderby As String = ComboBox1.Text
        If ComboBox1.Text <> "" Then
            If ComboBox1.Text = "Carpet No" Then
                orderby = "baleno"
            ElseIf ComboBox1.Text = "Size" Then
                orderby = "siz"
            ElseIf ComboBox1.Text = "Order No" Then
                orderby = "osno"
            Else
                orderby = ComboBox1.Text
            End If
        End If

        Dim qry As String
        If orderby <> "" Then
            ' Backticks inside the name are doubled and the whole name is wrapped in backticks, so
            ' the combo text stays one quoted identifier in the query.
            qry = "select baleno,siz,quality,design,color,osno,date,name from sortcarpetint order by `" & orderby.Replace("`", "``") & "`"
        Else
            qry = "select baleno,siz,quality,design,color,osno,date,name from sortcarpetint order by baleno"

        End If
        cmd = New MySqlCommand(qry, con)
        Dim dtr As MySqlDataReader = Nothing
        Dim ar() As String
        Dim Total_Area As Decimal = 0
        ' Sizes are split on X, x or ".", so the first piece is the whole-number part of the
        ' length. For example, "9.6x13" gives "9".
        Dim sep(3) As Char
        sep(0) = "X"c
        sep(1) = "."c
        sep(2) = "x"c
        Try
        dtr = cmd.ExecuteReader
        While dtr.Read
            Dim s_size As String = dtr.GetString(1)
            ar = s_size.Split(sep)
            ' A first piece that is not numeric makes CInt throw. Invoke passes that exception
            ' back to the worker, where it becomes e.Error in RunWorkerCompleted.
            Dim carpetLen As Integer = CInt(ar(0))
            ' Lengths up to 28 are taken as feet and longer ones as metres. For example, "12x8"
            ' gives 12, so feet, while "300X200" gives 300, so metres.
            If carpetLen <= 28 Then
                calculateArea(s_size, "Feet")
            Else
                calculateArea(s_size, "Meter")
            End If

            lst.Items.Add(dtr.GetInt32(0))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(2))


            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(3))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(4))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(1))
            lst.Items(lst.Items.Count - 1).SubItems.Add(cAREA)
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(5))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(6))

            lst.Items(lst.Items.Count - 1).SubItems.Add("-")
            Total_Area = Total_Area + cAREA
            Try
                ' Assigning a value above the bar's Maximum throws. The empty Catch leaves the bar
                ' where it is and lets the row count go on.
                ProgressBar1.Value = lst.Items.Count - 1
            Catch ex As Exception

            End Try
            Label4.Text = "Total Pcs. : " & lst.Items.Count & ",    Actual Area : " & Format(Total_Area, "0.00") & "&()"
        End While
        dtr.Close()

        ' The second table always sorts by baleno, whatever the combo says. Its rows get one extra
        ' sub-item, the name column, after the "-".
        qry = "select baleno,siz,quality,design,color,osno,date,name,ssize from sortcarpetstring order by baleno"
        cmd = New MySqlCommand(qry, con)
        dtr = cmd.ExecuteReader
        While dtr.Read
            Dim s_size As String = dtr.GetString(1)
            ar = s_size.Split(sep)
            Dim carpetLen As Integer = CInt(ar(0))
            If carpetLen <= 28 Then
                calculateArea(s_size, "Feet")
            Else
                calculateArea(s_size, "Meter")
            End If
            lst.Items.Add(dtr.GetValue(0))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(2))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(3))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(4))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(1))
            lst.Items(lst.Items.Count - 1).SubItems.Add(cAREA)

            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(5))
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(6))
            lst.Items(lst.Items.Count - 1).SubItems.Add("-")
            lst.Items(lst.Items.Count - 1).SubItems.Add(dtr.GetString(7))
            Total_Area = Total_Area + cAREA
            Try
                ProgressBar1.Value = lst.Items.Count - 1
            Catch ex As Exception

            End Try
            Label4.Text = "Total Pcs. : " & lst.Items.Count & ",     Actual Area : " & Format(Total_Area, "0.00") & "&()"
        End While
        Finally
        If dtr IsNot Nothing Then dtr.Close()
        lst.EndUpdate()
        End Try
        ttl.Text = "Total Pcs : " & (lst.Items.Count - 1)
    End Sub
#Region ""
    ''' <summary>
    ''' Restores the idle layout and turns off the blinking timer. A failed load shows its error
    ''' and no total.
    ''' </summary>
    Private Sub bgShowAll_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgShowAll.RunWorkerCompleted
        ProgressBar1.Visible = False
        Timer1.Enabled = False
        lblLoad.Visible = False
        ttl.Visible = e.Error Is Nothing
        btnShowAll.Enabled = True
        ' GetBaseException shows the innermost exception's message rather than any wrapper around
        ' it.
        If e.Error IsNot Nothing Then MsgBox(e.Error.GetBaseException().Message, MsgBoxStyle.Critical, "Error")
    End Sub
#End Region

    ''' <summary>
    ''' Hides Panel9, which btnPrint_Click shows.
    ''' </summary>
    Private Sub btnPanelClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel9.Visible = False
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Panel9.Visible = True

    End Sub
#Region "printChart_CNoWise"
    Function printChart_CNoWise() As Boolean

    End Function
#End Region

#Region "SeperateSize"
    ''' <summary>
    ''' Finds the first "x" or "X" and puts the trimmed text before it in Len and the text after it
    ''' in Bre. For example, "12 x 8" gives "12" and "8". With no x, both stay empty. The Boolean
    ''' result is never set, so it is always False.
    ''' </summary>
    Function SeperateSize(ByVal CarpetSize As String) As Boolean
        Len = ""
        Bre = ""

        Dim length As Integer = CarpetSize.Length
        Dim i As Integer

        For i = 1 To length
            If Mid(CarpetSize, i, 1) = "x" Or Mid(CarpetSize, i, 1) = "X" Then
                Len = Trim(Mid(CarpetSize, 1, (i - 1)))
                Bre = Trim(Mid(CarpetSize, (i + 1)))
                Exit For
            End If
        Next

    End Function
#End Region

End Class
