Option Explicit On

Partial Public Class finishing_Details01
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents listview1 As System.Windows.Forms.ListView
    Friend WithEvents txtqnty As System.Windows.Forms.TextBox
    Friend WithEvents cmbqlty As System.Windows.Forms.ComboBox
    Friend WithEvents cmbodno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbdsgn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcno As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents txtremrk As System.Windows.Forms.TextBox
    Friend WithEvents cmbratin As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents orddt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnentry As System.Windows.Forms.Button
    Friend WithEvents txtid As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtbinding As System.Windows.Forms.TextBox
    Friend WithEvents txtknoting As System.Windows.Forms.TextBox
    Friend WithEvents txtstreching As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbinvc As System.Windows.Forms.ComboBox
    Friend WithEvents cmbclr As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents btnbil As System.Windows.Forms.Button
    Friend WithEvents cmbqlt2 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtdisc As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtdisamt As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbgst As System.Windows.Forms.ComboBox
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmborder As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtcocod As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbstt As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtrent As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtbilto As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label

   ''' <summary>
   ''' q must stay equal to the number of rows in listview1, because add_List adds a row and then
   ''' writes its sub-items to Items(q). If rows are removed without lowering q, later lines land on
   ''' the wrong row or throw.
   ''' </summary>
   Dim q As Integer
   Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub
   Private Sub cmbqlty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
      If e.KeyCode = Keys.Enter Then
         cmbdsgn.Focus()
      End If
   End Sub

   ''' <summary>
   ''' With RadioButton5 checked, nothing is looked up and the quality is typed into cmbqlt2.
   ''' Otherwise the fields are filled from finishedstock for the bale in cmbcno.
   ''' </summary>
   Function lodcno()
      If RadioButton5.Checked Then

         cmbqlt2.Focus()

      Else
         Dim c As String = "select quality,design,siz,color,remarks,tno,osno from finishedstock where baleno=@baleno"
         Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(c, TORVAVIK.components.con)
         cmd1.Parameters.AddWithValue("@baleno", cmbcno.Text)
         Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader = cmd1.ExecuteReader
         ' Every matching row overwrites the same fields, so the last row wins. With no match, the
         ' fields keep whatever they held before.
         While rdr1.Read
            Try

               cmbqlty.Text = rdr1.GetValue(0)
               cmbdsgn.Text = rdr1.GetValue(1)
               cmbsize.Text = rdr1.GetValue(2)
               cmbclr.Text = rdr1.GetValue(3)
               ' The rate is taken from remarks when RadioButton1 is checked, otherwise from tno.
               If RadioButton1.Checked Then
                  cmbrat.Text = rdr1.GetValue(4)
               Else
                  cmbrat.Text = rdr1.GetValue(5)
               End If
            Catch ex As Exception
               rdr1.Close()
            End Try
         End While
         ' MySQL allows only one open reader per connection, so it must be closed before the
         ' shared connection runs another command.
         rdr1.Close()

      End If
   End Function

   ''' <summary>
   ''' The first column holds cmbqlt2 in RadioButton5 mode, else cmbqlty. The "-" and "" sub-items
   ''' keep columns 3 and 8 in place.
   ''' </summary>
   Function add_List() As Boolean

      If RadioButton5.Checked Then
         listview1.Items.Add(cmbqlt2.Text)
      Else
         listview1.Items.Add(cmbqlty.Text)
      End If

      ' The order of the sub-items fixes which column each value shows in. For example, the third
      ' line added uses q = 2.
      listview1.Items(q).SubItems.Add(cmbdsgn.Text)
      listview1.Items(q).SubItems.Add("-")
      listview1.Items(q).SubItems.Add(cmbsize.Text)
      listview1.Items(q).SubItems.Add(txtqnty.Text)
      listview1.Items(q).SubItems.Add(cmbodno.Text)
      listview1.Items(q).SubItems.Add(txtremrk.Text)
      listview1.Items(q).SubItems.Add("")
      listview1.Items(q).SubItems.Add(cmbrat.Text)
      listview1.Items(q).SubItems.Add(cmbratin.Text)
      listview1.Items(q).SubItems.Add(cmbcno.Text)
      listview1.Items(q).SubItems.Add(cmbclr.Text)
      listview1.Items(q).SubItems.Add(txtamt.Text)
      q = q + 1

      ' cmbcno, cmbodno and cmbratin are not cleared, so they carry over to the next line.
      txtremrk.Text = ""
      cmbqlty.Text = ""
      cmbqlt2.Text = ""
      cmbdsgn.Text = ""
      cmbclr.Text = ""
      txtqnty.Text = ""
      txtdisc.Text = ""
      txtamt.Text = ""
      txtdisamt.Text = ""
      cmbsize.Text = ""
      cmbrat.Text = ""
      If RadioButton5.Checked Then
         txtqnty.Text = ""
      End If

   End Function

   Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


   End Sub
End Class
