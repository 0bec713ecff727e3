' Fills a list view with the rows of the packinggeneral table and adds a buyer code for each row,
' which it looks up in packinginfo. It reads the outer rows through con while it opens, queries
' and closes con1 once per row, so the two connections are in use at the same time. Loading the
' form fills the list once and hides the entry panels. One button shows Panel1 with its fields
' reset, and the other closes the form.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop.Excel

Partial Public Class Invice_new
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Adds rows to ListView2 without clearing it, so a second call would append duplicates. Item
    ''' indexes line up with the counter r only if the list starts empty.
    ''' </summary>
    Public Function load_inf()
        Dim command As New MySqlCommand
        Dim r As Integer = 0
        Dim wp As String = 0
        Dim str As String
        str = "select * from packinggeneral"
        command = New MySqlCommand(str, con)
        Dim dr As MySqlDataReader
        dr = command.ExecuteReader
        Try
        While dr.Read
            ' Comparing a VB string with Nothing is also true for an empty string, so rows with an
            ' empty first column are skipped and take no index.
            If dr.GetString(0) <> Nothing Then
                ListView2.Items.Add(dr.GetString(0))
                wp = dr.GetString(0)
                ' Subitem order is: column 1, a blank placeholder for the buyer code, then columns
                ' 2 and 4 joined by a hyphen. For example, values A and B give "A-B".
                ListView2.Items(r).SubItems.Add(dr.GetString(1))
                ListView2.Items(r).SubItems.Add("")
                ListView2.Items(r).SubItems.Add(dr.GetString(2) & "-" & dr.GetString(4))
                ' Closes con1 first so the Open below does not fail if an earlier row left it
                ' open. Any error from the close is ignored.
                Try
                    con1.Close()
                Catch ex As Exception

                End Try
                con1.Open()
                ' Needs a second connection because dr still holds con open for the outer read
                ' loop.
                Dim p As String = "select distinct(BuyerCode) from packinginfo where packingListNo=@packingListNo"
                Dim p1 As New MySqlCommand(p, con1)
                p1.Parameters.AddWithValue("@packingListNo", wp)
                Dim p2 As MySqlDataReader = p1.ExecuteReader
                ' When a list number has several distinct buyer codes, each one overwrites the
                ' last, so only the final code read stays. With no match, the placeholder stays
                ' blank.
                While p2.Read
                    ListView2.Items(r).SubItems(2).Text = p2.GetString(0)
                End While
                p2.Close()
                con1.Close()
                ' Incremented only for rows that were added, so r stays equal to the index of the
                ' next item.
                r += 1

            End If
        End While
        Finally
            ' Runs even if a per-row query throws, so con is released for later commands.
            dr.Close()
        End Try
    End Function



    Private Sub Invice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_inf()
        ' The panels and text boxes start hidden. Button1 later shows Panel1.
        Panel1.Visible = False
        Panel15.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox6.Visible = False
        TextBox5.Visible = False
        TextBox4.Visible = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Panel1.Visible = True
        Panel15.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox6.Visible = False
        TextBox5.Visible = False
        TextBox4.Visible = False
        ' Assigning the integer 0 to Text stores the string "0", which resets the three inputs to
        ' zero.
        TextBox1.Text = 0
        TextBox2.Text = 0
        TextBox3.Text = 0
        CheckBox4.Checked = False
        CheckBox3.Checked = False
        CheckBox2.Checked = False
        CheckBox1.Checked = False
    End Sub
End Class
