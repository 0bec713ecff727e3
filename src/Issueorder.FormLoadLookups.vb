' Fills the issue-order form's lookup lists from the MySQL database and seeds its running numbers
' when the form loads. Each loader runs one SELECT on the shared connection
' TORVAVIK.components.con and clears its target combo boxes. It then copies every row into both
' the Items list and the AutoCompleteCustomSource, so the drop-down and typing offer the same
' values. Issueorder_Load calls the loaders in a fixed order, and each reader is closed in a
' Finally block before the next command runs. Two scans, auto_crptno and SplitSLPNO, read existing
' numbers and write the highest one they find into text boxes.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports Microsoft.Reporting.WinForms
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both order-sheet boxes get the same distinct osno list in ascending order. A failure while
    ''' reading shows a message box instead of propagating.
    ''' </summary>
    Function LoadOrders() As Boolean
        Dim sql As String = "select distinct (osno) from purchase order by osno"
        Dim smd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)
        Dim drr As MySqlDataReader = smd.ExecuteReader()
        Try
            txtordersheet.Items.Clear()
            txtordersheet2.Items.Clear()
            While drr.Read()
                txtordersheet.Items.Add(drr.GetString(0))
                txtordersheet.AutoCompleteCustomSource.Add(drr.GetString(0))

                txtordersheet2.Items.Add(drr.GetString(0))
                txtordersheet2.AutoCompleteCustomSource.Add(drr.GetString(0))
            End While
            drr.Close()


        Catch ex As Exception
            MsgBox("Error in loading order sheets.", MsgBoxStyle.Critical, "Error")
        Finally
            drr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills cmbsubmaterial and cmbsubmaterial2 with every distinct submaterial. Errors are
    ''' swallowed, so the boxes keep whatever rows were added before the failure.
    ''' </summary>
    Function show_Submaterial() As Boolean
        cmbsubmaterial.Items.Clear()
        cmbsubmaterial.AutoCompleteCustomSource.Clear()
        cmbsubmaterial2.Items.Clear()
        cmbsubmaterial2.AutoCompleteCustomSource.Clear()
        Dim drr As MySqlDataReader = Nothing
        Try
            Dim sql As String = "select distinct submaterial from materials order by submaterial"
            Dim smd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)
            drr = smd.ExecuteReader()

            While drr.Read()

                cmbsubmaterial.Items.Add(drr.GetString(0))
                cmbsubmaterial.AutoCompleteCustomSource.Add(drr.GetString(0))

                cmbsubmaterial2.Items.Add(drr.GetString(0))
                cmbsubmaterial2.AutoCompleteCustomSource.Add(drr.GetString(0))
            End While
            drr.Close()

        Catch ex As Exception

        Finally
            ' Closing here frees the shared connection, which allows only one open MySqlDataReader
            ' at a time, so the next loader's query can run.
            If drr IsNot Nothing Then drr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Replaces the contents of cmbsubmaterial2 with only the submaterials whose material is WOOL
    ''' or VISCOSE. Issueorder_Load calls this right after show_Submaterial, so this narrower list
    ''' is what cmbsubmaterial2 ends up holding; swapping the two calls would leave the full list
    ''' there.
    ''' </summary>
    Function show_Submat2() As Boolean
        cmbsubmaterial2.Items.Clear()
        cmbsubmaterial2.AutoCompleteCustomSource.Clear()
        Dim Wool As String = "WOOL"
        Dim Vis As String = "VISCOSE"
        Dim drrs As MySqlDataReader = Nothing
        Try

            Dim sqls As String = "select distinct submaterial from materials where material = '" & Wool & "' or material = '" & Vis & "' order by submaterial"
            Dim smd As MySqlCommand = New MySqlCommand(sqls, TORVAVIK.components.con)
            drrs = smd.ExecuteReader()

            While drrs.Read()
                cmbsubmaterial2.Items.Add(drrs.GetString(0))
                cmbsubmaterial2.AutoCompleteCustomSource.Add(drrs.GetString(0))
            End While
            drrs.Close()

        Catch ex As Exception

        Finally
            If drrs IsNot Nothing Then drrs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as show_Submat2, limited to material CLOTH and filling cmbthrra.
    ''' </summary>
    Function show_Submatth2() As Boolean
        cmbthrra.Items.Clear()
        cmbthrra.AutoCompleteCustomSource.Clear()
        Dim Waste As String = "CLOTH"
        Dim drrs As MySqlDataReader = Nothing
        Try

            Dim sqls As String = "select distinct submaterial from materials where material = '" & Waste & "' order by submaterial"
            Dim smd As MySqlCommand = New MySqlCommand(sqls, TORVAVIK.components.con)
            drrs = smd.ExecuteReader()

            While drrs.Read()
                cmbthrra.Items.Add(drrs.GetString(0))
                cmbthrra.AutoCompleteCustomSource.Add(drrs.GetString(0))
            End While
            drrs.Close()

        Catch ex As Exception

        Finally
            If drrs IsNot Nothing Then drrs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, limited to material LACHHI and filling cmblucchi.
    ''' </summary>
    Function show_Submatlachi() As Boolean
        cmblucchi.Items.Clear()
        cmblucchi.AutoCompleteCustomSource.Clear()
        Dim Waste As String = "LACHHI"
        Dim drrs As MySqlDataReader = Nothing
        Try

            Dim sqls As String = "select distinct submaterial from materials where material = '" & Waste & "' order by submaterial"
            Dim smd As MySqlCommand = New MySqlCommand(sqls, TORVAVIK.components.con)
            drrs = smd.ExecuteReader()

            While drrs.Read()
                cmblucchi.Items.Add(drrs.GetString(0))
                cmblucchi.AutoCompleteCustomSource.Add(drrs.GetString(0))
            End While
            drrs.Close()

        Catch ex As Exception

        Finally
            If drrs IsNot Nothing Then drrs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern, limited to material TAANI and filling cmbtani.
    ''' </summary>
    Function show_Submattani() As Boolean
        cmbtani.Items.Clear()
        cmbtani.AutoCompleteCustomSource.Clear()
        Dim Waste As String = "TAANI"
        Dim drrs As MySqlDataReader = Nothing
        Try

            Dim sqls As String = "select distinct submaterial from materials where material = '" & Waste & "' order by submaterial"
            Dim smd As MySqlCommand = New MySqlCommand(sqls, TORVAVIK.components.con)
            drrs = smd.ExecuteReader()

            While drrs.Read()
                cmbtani.Items.Add(drrs.GetString(0))
                cmbtani.AutoCompleteCustomSource.Add(drrs.GetString(0))
            End While
            drrs.Close()

        Catch ex As Exception

        Finally
            If drrs IsNot Nothing Then drrs.Close()
        End Try
    End Function
    ''' <summary>
    ''' Lists distinct material names. Only Items is cleared first, so the autocomplete source keeps
    ''' entries from any earlier call.
    ''' </summary>
    Function show_material() As Boolean
        cmbmaterial.Items.Clear()
        Dim drr As MySqlDataReader = Nothing
        Try
            Dim sql As String = "select distinct material from materials order by material"
            Dim smd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)
            drr = smd.ExecuteReader()

            While drr.Read()
                cmbmaterial.Items.Add(drr.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(drr.GetString(0))

            End While
            drr.Close()

        Catch ex As Exception

        Finally
            If drr IsNot Nothing Then drr.Close()
        End Try

    End Function
    ''' <summary>
    ''' Order matters here: show_Submat2 must follow show_Submaterial (see there), and
    ''' EnableDisableSubJobOrder runs before CheckBox9 is ticked, so it sees the box's earlier
    ''' state.
    ''' </summary>
    Private Sub Issueorder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        listGuchhiHidden.Visible = False
        panelprint.Visible = False
        checkOSName()
        LoadOrders()
        loadId()
        SLPNO()
        show_material()
        show_Submaterial()
        show_Submat2()
        show_Submatth2()
        show_Submatlachi()
        show_Submattani()
        invoiceno()
        SplitSLPNO()
        loadAddress()
        loadAll()
        auto_crptno()
        txtSlipNo.Focus()

        EnableDisableSubJobOrder()
        CheckBox9.Checked = True
        Panel4.Width = 20
        Button19.Text = "<"
    End Sub

    ''' <summary>
    ''' Finds the highest number embedded in any carpetno value by reading each string left to right
    ''' and folding its digit characters into one integer, ignoring every other character. For
    ''' example, "CP-0123" yields 123 and "A1B2" yields 12; with rows "CP-0123" and "CP-99" the
    ''' result is 123, and no rows leave 0. The result is written to txtLcno rather than returned.
    ''' </summary>
    Public Function auto_crptno()
        Dim LgSubStrId As Integer
        Dim subStrid As Integer
        Dim j As Integer
        Dim mychar As String
        Dim txtScareted As String = ""
        Dim num As Integer
        Dim cmd As MySqlCommand
        Dim strLgSubStr As String
        Dim sql As String = "select carpetno from carpetno"
        cmd = New MySqlCommand(sql, TORVAVIK.components.con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        LgSubStrId = 0
        Try
        Do While dr.Read()
            ' Both accumulators reset for each row, so digits never carry over from one carpet
            ' number to the next.
            subStrid = 0 : txtScareted = ""
            strLgSubStr = dr.GetValue(0)
            For j = 1 To strLgSubStr.Length
                mychar = Mid(strLgSubStr, j, 1)
                If mychar = Nothing Then
                ElseIf IsNumeric(mychar) Then
                    num = CInt(mychar)
                    Try
                        ' Each digit shifts the running value one decimal place: reading 1 then 2
                        ' gives 1*10+2 = 12. If the value would pass the Integer range, the
                        ' overflow is caught and the row keeps its value from before that digit.
                        subStrid = (subStrid * 10) + num
                    Catch ex As Exception

                    End Try
                End If
                If IsNumeric(mychar) = False Then
                    If Not Mid(strLgSubStr, j, 1) = "" Then
                        txtScareted = txtScareted + mychar
                    End If
                End If
            Next
            ' Only the largest value across all rows survives the loop.
            If subStrid > LgSubStrId Then
                LgSubStrId = subStrid
            End If
        Loop
        Finally
            dr.Close()
        End Try
        ' Shows the largest carpet number found, the last one used: the quantity is added to it.
        txtLcno.Text = LgSubStrId.ToString()
    End Function

    ''' <summary>
    ''' Scans the distinct slip numbers in issueorder, keeps the largest, and puts one more than it
    ''' in txtSubJobOrder. The starting floor is 50000, so the result is at least 50001: slips 12
    ''' and 50010 give 50011, while slips 12 and 400 give 50001.
    ''' </summary>
    Public Function SplitSLPNO()
        Dim sql = "select distinct(slipno) from issueorder"
        Dim cmd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader()
        Try
            Dim num As Integer
            Dim largevalue As Double
            largevalue = 50000
            Do While dr.Read()
                ' A slip number that CInt cannot convert is skipped.
                Try
                    ' CInt rounds a numeric string that has a fraction, so "50010.6" counts as
                    ' 50011.
                    num = CInt(dr.GetValue(0))
                Catch
                    num = 0
                End Try
                If num > largevalue Then largevalue = num
            Loop
            dr.Close()
            txtSubJobOrder.Text = largevalue + 1
        Catch ex As Exception
            txtSlipNo.Text = 1
        Finally
            dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shows POName on lblOsNo when the shared isOSName flag is set, and OSName otherwise.
    ''' </summary>
    Function checkOSName() As Boolean
        If TORVAVIK.components.isOSName Then
            lblOsNo.Text = TORVAVIK.components.POName
        Else
            lblOsNo.Text = TORVAVIK.components.OSName
        End If

    End Function

    ''' <summary>
    ''' Fills the three contractor-id boxes from contractor.cid in ascending order.
    ''' </summary>
    Function loadId() As Boolean
        Dim dr As MySqlDataReader = Nothing
        txtId.Items.Clear()
        txtid2.Items.Clear()
        cmbid.Items.Clear()

        Dim sql = "select cid from contractor order by cid "
        Dim cmd As MySqlCommand = New MySqlCommand(sql, TORVAVIK.components.con)

        Try
            dr = cmd.ExecuteReader

            While dr.Read
                ' Items takes the raw column value, while the autocomplete source takes a string,
                ' so the same column is read with both GetValue and GetString.
                txtId.Items.Add(dr.GetValue(0))

                txtId.AutoCompleteCustomSource.Add(dr.GetString(0))
                txtid2.Items.Add(dr.GetValue(0))
                txtid2.AutoCompleteCustomSource.Add(dr.GetString(0))

                cmbid.Items.Add(dr.GetValue(0))
                cmbid.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
            dr.Close()
        Catch ex As Exception
            ' Unlike the material loaders, this failure is reported to the user rather
            ' than ignored.
            MsgBox("Error in loading contractor's id.", MsgBoxStyle.Critical, "Error")
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

End Class
