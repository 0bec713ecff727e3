Imports MySql.Data.MySqlClient
Public Class Carpet_Design

    Private Sub Carpet_Design_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the carpet-number list from the carpetno table; con must already be open, since
        ' ExecuteReader does not open it.
        Dim cmd As New MySqlCommand("select carpetno from carpetno", con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            cn.Items.Add(rd(0).ToString)
        End While
        ' The reader is closed here because a MySQL connection allows only one open reader, and
        ' show_carpet reuses con.
        rd.Close()
        ld.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the chosen carpet's quality, design, size, area and shape from stock, and its picture
    ''' &lt;quality&gt;_&lt;design&gt;_&lt;color&gt;.img from the image folder (as Issueorder names it).
    ''' </summary>
    Function show_carpet() As Boolean
        ' The bale number is matched in both stock tables, but only the first row read is shown
        ' and any further match is ignored.
        Dim cmd As New MySqlCommand("select quality,design,siz,shape,len,color from finishedstock where baleno=@baleno union all select quality,design,siz,shape,len,color from rawstock where baleno=@baleno", con)
        cmd.Parameters.AddWithValue("@baleno", cn.Text)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        ' When nothing matches, the fields from the previous carpet are left as they were.
        If Not rd.Read Then
            rd.Close()
            MsgBox("Carpet No. not found in stock!", MsgBoxStyle.Exclamation, "Not found")
            Exit Function
        End If
        ql.Text = rd(0).ToString
        ds.Text = rd(1).ToString
        sz.Text = rd(2).ToString
        st.Text = rd(3).ToString
        Dim unit As String = rd(4).ToString
        Dim img As String = GetImageDir() & ql.Text.Replace("/", "@") & "_" & ds.Text & "_" & rd(5).ToString & ".img"
        rd.Close()
        ' The unit code maps M to Meter and Y to Yard, and anything else, empty included, to Feet.
        calculateArea(sz.Text, If(unit = "M", "Meter", If(unit = "Y", "Yard", "Feet")))
        ar.Text = cAREA
        ' The picture is cleared first so that a missing or unreadable file leaves it blank
        ' instead of showing the last carpet.
        carimg.Image = Nothing
        Try
            carimg.Image = Image.FromStream(IO.File.OpenRead(img))
        Catch ex As Exception
        End Try
    End Function

    Private Sub cn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cn.SelectedIndexChanged
        show_carpet()
    End Sub

    ''' <summary>
    ''' Enter lets a typed number be looked up without picking it from the list.
    ''' </summary>
    Private Sub cn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cn.KeyDown
        If e.KeyCode = Keys.Enter Then
            show_carpet()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    Private Sub carimg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles carimg.Click

    End Sub

    ''' <summary>
    ''' Back only closes this window. Nothing on it is saved or passed back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
