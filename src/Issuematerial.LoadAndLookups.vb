' Sets up the issue-material form on load. It hides three panels, fills the material and colour
' lookups from MySQL over the shared connection con, then calls invoiceno and lod_slipno. The
' readers run one after another on con, and each swallows query errors, leaving that lookup
' unfilled.
Imports MySql.Data.MySqlClient
Partial Public Class Issuematerial
    Inherits System.Windows.Forms.Form

    Private Sub Issuematerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInvoice.Text = Invoice_in_IssueMaterial
        panelorderno.Visible = False
        panelslip.Visible = False
        panelid.Visible = False
        show_material()
        show_Submaterial()
        show_shadeno()
        txtissueto.Focus()
        btnShowDetails.Enabled = False
        invoiceno()
        Panel3.Visible = False
        lod_slipno()
        txtslipno.Focus()
    End Sub

    Public Function checkOSName() As Boolean
        ' Exit Function stops the POName assignment below from overwriting OSName, so the label
        ' shows exactly one of the two names.
        If isOSName = True Then
            lblOsNo.Text = OSName
            Exit Function
        End If
        lblOsNo.Text = POName

    End Function
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    Public Function show_material() As Boolean
        ' Only the items are cleared here; if the query fails, the empty Catch leaves the combo
        ' empty and shows no message.
        cmbmaterial.Items.Clear()
        Try
            Dim sql As String = "select distinct material from materials order by material"
            Dim cmd As New MySqlCommand(sql, con)
            Using rd As MySqlDataReader = cmd.ExecuteReader
            While rd.Read
                ' A NULL material makes GetString throw. Control then jumps to the empty Catch,
                ' which skips the remaining rows; the Using still closes the reader.
                cmbmaterial.Items.Add(rd.GetString(0))
                cmbmaterial.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()
            End Using

        Catch ex As Exception

        End Try
    End Function
    Public Function show_shadeno() As Boolean
        ' The remarks text is cleared before its autocomplete list of distinct colours is filled;
        ' a failed query adds nothing to the list.
        txtremarks.Clear()
        Try
            Dim sql As String = "select distinct color from color_code order by color"
            Dim com As New MySqlCommand(sql, con)
            Dim rdr As MySqlDataReader
            rdr = com.ExecuteReader
            Using rdr
            While rdr.Read
                txtremarks.AutoCompleteCustomSource.Add(rdr.GetString(0))
            End While
            rdr.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function
End Class
