Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ' function to save ordersheet data
    Function SaveDataorder() As Boolean
        ' Department name written as @dept into the issueorder row. Every save from this form uses
        ' the same value.
        Dim dadi As String = "Weaving"

        Dim sst As String
        sst = "" ' variable to add data in table

        If RadioButton1.Checked Then
            sst = "M"
        ElseIf RadioButton2.Checked Then
            sst = "F"
        ElseIf RadioButton5.Checked Then
            sst = "Y"
        ElseIf RadioButton4.Checked Then
            sst = "I"
        Else : sst = "P"
        End If
        sst = "Y"


        ' Holds the order sheet's current total quantity read below. It stays 0 when no ordersheet
        ' row matches the number entered.
        Dim cmpqnt As Double
        Dim sbal As Integer = 0
        Dim ebal As Integer = 0
        Dim issueorder As Integer = 0
        ' These conversions run before any Try. Non-numeric text throws out of SaveDataorder into
        ' the Catch of btnsav_Click, so nothing is saved and that Catch shows the error.
        issueorder = txtqunt2.Text
        sbal = strtbal.Text
        ebal = endbal.Text


        Dim cmd As MySqlCommand
        'Sql command 

        Dim dr As MySqlDataReader ' sql data reader
        ' A String that holds "False" or "True". VB converts it when compared with a Boolean. It
        ' becomes True only when an ordersheet row already exists, and that decides whether the
        ' header insert below runs.
        Dim check As String = False

        Dim sql As String
        Dim sqlq As String
        sql = "select distinct(totqnty) from ordersheet where osno=@osno"

        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
        ' The reader is opened before the Try, so a failing query propagates to the Catch in
        ' btnsav_Click. It must be closed before the next command runs, because a MySqlConnection
        ' allows only one open reader at a time.
        dr = cmd.ExecuteReader

        Try
            ' If several distinct totqnty values come back, the loop keeps the last one. Any row
            ' at all marks the sheet as existing.
            While dr.Read
                cmpqnt = dr.GetString(0)
                check = True

            End While
            dr.Close()
            ' New total is the stored total plus the quantity now issued. For example, totqnty 40
            ' and txtqunt2 "10" give 40 * 1 + 10 = 50. When no row was read, cmpqnt is 0 and the
            ' update below matches no rows.
            Dim cmpqnts As Double = cmpqnt * 1 + txtqunt2.Text
            sqlq = "update ordersheet set totqnty=@totqnty where osno=@osno"
            Dim cmdq As MySqlCommand
            cmdq = New MySqlCommand(sqlq, con)
            cmdq.Parameters.AddWithValue("@totqnty", CStr(cmpqnts))
            cmdq.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdq.ExecuteNonQuery()

        Catch ex As Exception
            ' A failure in the read or the update only closes the reader here. No message is
            ' shown, and the method carries on to the header insert check.
            dr.Close()
        End Try


        ' insert order sheet data into ordersheet table
        If check = False Then
            Try
                ' Runs only for a sheet number not yet in ordersheet. The values are positional,
                ' so their order must match the table's column order. The entered quantity fills
                ' the fourth column, and the literal zeros fill fixed columns.
                Dim sqq As String = "insert into ordersheet values(@osno,@odate,@bcode,@qnty,0,@status,0,@sbal,@ebal,@dd,@ostart,@ocomp,0)"

                Dim cmdl As MySqlCommand = New MySqlCommand(sqq, TORVAVIK.components.con)
                cmdl.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                cmdl.Parameters.AddWithValue("@odate", txtdate.Text)
                cmdl.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
                cmdl.Parameters.AddWithValue("@qnty", issueorder)
                cmdl.Parameters.AddWithValue("@status", sst)
                cmdl.Parameters.AddWithValue("@sbal", CStr(sbal))
                cmdl.Parameters.AddWithValue("@ebal", CStr(ebal))
                cmdl.Parameters.AddWithValue("@dd", txtdd.Text)
                cmdl.Parameters.AddWithValue("@ostart", ostart.Text)
                cmdl.Parameters.AddWithValue("@ocomp", ocomp.Text)
                cmdl.ExecuteNonQuery()

            Catch ex As Exception ' catch Error of data insert from Try Blok   

                MsgBox("An Unknown Error Occuerd While Trying To Save Order Sheet Data!", MsgBoxStyle.Critical, "Error")
                ' Jumps to the label at the end of the function. None of the details, options,
                ' issue order or totals rows are written after a failed header insert.
                GoTo rException
            End Try
        End If
        Try
            Dim cmkk As MySqlCommand
            Dim st As String
            Dim cou As Integer = 0
            Dim [to] As Decimal

            ' A blank or non-numeric weight throws an InvalidCastException here. The Catch below
            ' shows the error, and the details and options rows are not written.
            [to] = txtweight.Text

            ' Adds one sheetdetails row keyed by sheet number and tno. The totals step further
            ' down reads this row back by the same two values.
            st = "insert into sheetdetails values(@osno,@size,@design,@shape,@color,@qnty,@remarks,0,@tno,@sbal,@ebal,'0',@weight,0,@quality,@rate)"
            cmkk = New MySqlCommand(st, TORVAVIK.components.con)
            cmkk.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmkk.Parameters.AddWithValue("@size", cmbsize.Text)
            cmkk.Parameters.AddWithValue("@design", txtdesign.Text)
            cmkk.Parameters.AddWithValue("@shape", txtshape.Text)
            cmkk.Parameters.AddWithValue("@color", txtcolor.Text)
            cmkk.Parameters.AddWithValue("@qnty", txtqunt2.Text)
            cmkk.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            cmkk.Parameters.AddWithValue("@tno", txttno.Text)
            cmkk.Parameters.AddWithValue("@sbal", CStr(sbal))
            cmkk.Parameters.AddWithValue("@ebal", CStr(ebal))
            cmkk.Parameters.AddWithValue("@weight", [to])
            cmkk.Parameters.AddWithValue("@quality", txtquality.Text)
            cmkk.Parameters.AddWithValue("@rate", txtratt.Text)
            cmkk.ExecuteNonQuery()

            'order option
            st = "insert into orderoptions values(@osno,@optno,@warp,@weft,@pht,@grswt,@prodmangr,@dispno)"
            cmkk = New MySqlCommand(st, TORVAVIK.components.con)
            cmkk.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmkk.Parameters.AddWithValue("@optno", CStr(cou + 1))
            cmkk.Parameters.AddWithValue("@warp", txtWarp.Text)
            cmkk.Parameters.AddWithValue("@weft", txtWeft.Text)
            cmkk.Parameters.AddWithValue("@pht", txtpht.Text)
            cmkk.Parameters.AddWithValue("@grswt", txtgrswt.Text)
            cmkk.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
            cmkk.Parameters.AddWithValue("@dispno", cmbdispno.Text)
            cmkk.ExecuteNonQuery()

            MsgBox(" Save Order Sheet Succssesfully!", MsgBoxStyle.Information)

        Catch ex As Exception ' catch Error of data insert from Try Blok
            ' Any error from the weight or the details or options insert shows this message. If the
            ' details insert fails, the options row is not written.
            MsgBox("Error While Saving Order Sheet Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try


        ' These re-read the same text boxes as the earlier conversions and sit outside any Try. A
        ' failure here reaches btnsav_Click's Catch after the order sheet rows above may already
        ' be saved.
        Dim summ As Integer = 0
        Dim smam As Integer
        summ = txtqunt2.Text
        Dim balance As Integer

        smam = strtbal.Text
        balance = endbal.Text
        Try

            Dim cmd4 As MySqlCommand
            'issue order option
            Dim st1

            ' Records the issue itself, identified by txtId and the slip number. It carries the
            ' start and end bale values and the fixed department.
            st1 = "insert into issueorder values(@id,@osno,@idate,@qnty,@tno,@slipno,@status,@sbal,@ebal,@dd,@size,@asize,@dept,0,0)"
            cmd4 = New MySqlCommand(st1, TORVAVIK.components.con)
            cmd4.Parameters.AddWithValue("@id", txtId.Text)
            cmd4.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd4.Parameters.AddWithValue("@idate", dtpDate.Text)
            cmd4.Parameters.AddWithValue("@qnty", CStr(summ))
            cmd4.Parameters.AddWithValue("@tno", txttno.Text)
            cmd4.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd4.Parameters.AddWithValue("@status", sst)
            cmd4.Parameters.AddWithValue("@sbal", CStr(smam))
            cmd4.Parameters.AddWithValue("@ebal", CStr(balance))
            cmd4.Parameters.AddWithValue("@dd", txtdd.Text)
            cmd4.Parameters.AddWithValue("@size", cmbsize.Text)
            cmd4.Parameters.AddWithValue("@asize", TextBox2.Text)
            cmd4.Parameters.AddWithValue("@dept", dadi)
            cmd4.ExecuteNonQuery()

            ' end

            'issue details 
            Dim st2

            ' Stores the quality, design, colour and rate of the issue under the same id, sheet
            ' and slip as the issueorder row.
            st2 = "insert into isudetails values(@id,@osno,@slipno,@quality,@design,@color,@tno,@rate,@comitn)"
            Dim cmd5 As MySqlCommand
            cmd5 = New MySqlCommand(st2, TORVAVIK.components.con)
            cmd5.Parameters.AddWithValue("@id", txtId.Text)
            cmd5.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmd5.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmd5.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd5.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd5.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd5.Parameters.AddWithValue("@tno", txttno.Text)
            cmd5.Parameters.AddWithValue("@rate", txtratt.Text)
            cmd5.Parameters.AddWithValue("@comitn", txtcomitn.Text)
            cmd5.ExecuteNonQuery()


            Dim st3 As String
            ' Rate record for the issue. The literal 0 fills a fixed column between rate and
            ' comitn.
            st3 = "insert into isumasterrate values(@id,@osno,@slipno,@rate,0,@comitn,@quality,@design,@size)"
            Dim cmdg As MySqlCommand
            cmdg = New MySqlCommand(st3, TORVAVIK.components.con)
            cmdg.Parameters.AddWithValue("@id", txtId.Text)
            cmdg.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdg.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            cmdg.Parameters.AddWithValue("@rate", txtratt.Text)
            cmdg.Parameters.AddWithValue("@comitn", txtcomitn.Text)
            cmdg.Parameters.AddWithValue("@quality", txtquality.Text)
            cmdg.Parameters.AddWithValue("@design", txtdesign.Text)
            cmdg.Parameters.AddWithValue("@size", cmbsize.Text)
            cmdg.ExecuteNonQuery()


            Dim sqlsum
            ' Reads the sheetdetails row for this sheet and tno so its issued quantity can be
            ' increased. Only the first matching row is read.
            sqlsum = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
            Dim cmdsum As MySqlCommand
            cmdsum = New MySqlCommand(sqlsum, TORVAVIK.components.con)
            cmdsum.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdsum.Parameters.AddWithValue("@tno", txttno.Text)
            Dim drsum As MySqlDataReader
            Dim updatedqnt As Integer
            Dim updatedstartbale As String
            Dim updatedtno As Integer
            Try
                drsum = cmdsum.ExecuteReader
                drsum.Read()
                updatedqnt = drsum.GetValue(0)
                updatedtno = drsum.GetValue(4)
                ' Running issued quantity for the tno. For example, a stored isueqnty of 30 and
                ' summ 5 give 35. If no row exists, Read returns False, GetValue throws, the empty
                ' Catch swallows it, and updatedqnt keeps its default 0.
                updatedqnt = updatedqnt * 1 + summ


                updatedstartbale = drsum.GetString(2)
                drsum.Close()

            Catch
            Finally
                drsum.Close()
            End Try
            ' Writes the accumulated quantity back to every sheetdetails row with this sheet
            ' number and tno.
            sqlsum = "update sheetdetails set isueqnty=@qnty where osno=@osno and tno=@tno"
            Dim cmdsum8 As MySqlCommand
            cmdsum8 = New MySqlCommand(sqlsum, TORVAVIK.components.con)
            cmdsum8.Parameters.AddWithValue("@qnty", updatedqnt)
            cmdsum8.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdsum8.Parameters.AddWithValue("@tno", txttno.Text)
            cmdsum8.ExecuteNonQuery()
            ' Same read-add-write pattern at sheet level. For example, issueqnty 100 and summ 5
            ' store 105. This must run after the inserts above, so that one save adds the quantity
            ' exactly once.
            sqlsum = "select issueqnty from ordersheet where osno=@osno"
            Dim cmdsum0 As MySqlCommand
            cmdsum0 = New MySqlCommand(sqlsum, TORVAVIK.components.con)
            cmdsum0.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            Dim drsum0 As MySqlDataReader
            Dim updatedqnt0 As Integer
            ' Opened outside the inner Try, so a query failure goes to the outer Catch and shows
            ' the issue order error message.
            drsum0 = cmdsum0.ExecuteReader
            Try
                drsum0.Read()
                updatedqnt0 = drsum0.GetValue(0)

                updatedqnt0 = updatedqnt0 + summ

                drsum0.Close()

            Catch
            Finally
                drsum0.Close()
            End Try
            sqlsum = "update ordersheet set issueqnty=@qnty where osno=@osno"
            Dim cmdsum5 As MySqlCommand
            cmdsum5 = New MySqlCommand(sqlsum, TORVAVIK.components.con)
            cmdsum5.Parameters.AddWithValue("@qnty", updatedqnt0)
            cmdsum5.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
            cmdsum5.ExecuteNonQuery()

            'end

            MsgBox(" Save Issue Order Succssesfully!", MsgBoxStyle.Information)

        Catch ex As Exception ' catch Error of data insert from Try Blok

            ' Any failure in the issue order inserts or the two total updates lands here. Steps
            ' that already ran stay written.
            MsgBox("Error While Saving Issue Order Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
        End Try


        ' Focus ends on txtSlipNo, the last call.
        txtquality.Focus()
        txtSlipNo.Focus()
        'issue order end
rException:

    End Function

    'function for ohter table
    Function savQDSCS() As Boolean
        'save quality into quality table if doesn't exist
        Try
            ' save quality
            Dim sqo = "insert into quality values(@value)"

            ' Adds the entered quality to the quality lookup table. loadAll later reads this table
            ' into the quality dropdown. Each of the five inserts has its own Try with an empty
            ' Catch, so a failing insert is ignored and the later ones still run.
            Dim cmdo As MySqlCommand
            cmdo = New MySqlCommand(sqo, TORVAVIK.components.con)
            cmdo.Parameters.AddWithValue("@value", txtquality.Text)
            cmdo.ExecuteNonQuery()
            ' end save quality
        Catch ex As Exception

        End Try
        'save design into design table if doesn't exist
        Try
            ' save design
            Dim sqle = "insert into design values(@value)"

            ' Adds the design text to the design lookup table, which loadAll uses for txtdesign.
            Dim cmde As MySqlCommand
            cmde = New MySqlCommand(sqle, TORVAVIK.components.con)
            cmde.Parameters.AddWithValue("@value", txtdesign.Text)
            cmde.ExecuteNonQuery()
            'end of save design
        Catch ex As Exception

        End Try
        'save size into size table if doesn't exist
        Try
            ' save size
            Dim sqp = "insert into siz values(@value)"

            ' Adds the chosen size to the siz table, which feeds cmbsize in loadAll.
            Dim cmdp As MySqlCommand
            cmdp = New MySqlCommand(sqp, TORVAVIK.components.con)
            cmdp.Parameters.AddWithValue("@value", cmbsize.Text)
            cmdp.ExecuteNonQuery()
            'end of save size
        Catch ex As Exception

        End Try
        'save color into color table if doesn't exist
        Try
            ' save color
            Dim sql = "insert into color values(@value)"

            ' Adds the colour text to the color table, which loadAll reads into txtcolor.
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sql, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@value", txtcolor.Text)
            cmd.ExecuteNonQuery()
            'end of save color
        Catch ex As Exception

        End Try
        'save shape into shape table if doesn't exist
        Try
            ' save shape
            Dim sqU = "insert into shape values(@value)"

            ' Adds the shape text to the shape table, which loadAll uses for txtshape.
            Dim cmdU As MySqlCommand
            cmdU = New MySqlCommand(sqU, TORVAVIK.components.con)
            cmdU.Parameters.AddWithValue("@value", txtshape.Text)
            cmdU.ExecuteNonQuery()
            'end of save shape
        Catch ex As Exception

        End Try
    End Function
    Private Sub btnsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsav.Click
        ' Checks the required fields in a fixed order. The first empty one shows its message,
        ' takes focus and ends the click, so only one message appears per attempt. After that come
        ' the carpet number check, a confirmation, and then the saves.
        Try
            ' Field varification before save data
            '---------------------------------------

            '----------
            If TextBox2.Text = "" Then
                MsgBox("Please Enter Acctual Size Field .", MsgBoxStyle.Exclamation, "Required")
                TextBox2.Focus()
                Exit Sub
            End If
            If txtquality.Text = "" Then
                MsgBox("Please Enter Quality Field .", MsgBoxStyle.Exclamation, "Required")
                txtquality.Focus()
                Exit Sub
            End If
            If txtdesign.Text = "" Then
                MsgBox("Please Enter Design Field .", MsgBoxStyle.Exclamation, "Required")
                txtdesign.Focus()
                Exit Sub
            End If
            If txtcolor.Text = "" Then
                MsgBox("Please Enter Colour Field .", MsgBoxStyle.Exclamation, "Required")
                txtcolor.Focus()
                Exit Sub
            End If
            If cmbsize.Text = "" Then
                MsgBox("Please Enter Size Field .", MsgBoxStyle.Exclamation, "Required")
                cmbsize.Focus()
                Exit Sub
            End If
            If txtqunt2.Text = "" Then
                MsgBox("Please Enter Quantity Field .", MsgBoxStyle.Exclamation, "Required")
                txtqunt2.Focus()
                Exit Sub
            End If
            If txtId.Text = "" Then
                MsgBox("Please Enter Issue to Weaver .", MsgBoxStyle.Exclamation, "Required")
                txtId.Focus()
                Exit Sub
            End If
            If txtSlipNo.Text = "" Then
                MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Required")
                txtSlipNo.Focus()
                Exit Sub
            End If
            'receive 
            If txtOrderSheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtOrderSheet.Focus()
                Exit Sub
            End If
            If txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If
            If txtChallanNo.Text = "" Then
                MsgBox("Please Enter challan no.", MsgBoxStyle.Exclamation, "Challan No.")
                txtChallanNo.Focus()
                Exit Sub
            End If

            If txtcno.Text = "" Then
                MsgBox("Please Enter Carpet No.", MsgBoxStyle.Exclamation, "Carpet No.")
                txtcno.Focus()
                Exit Sub
            End If

            ' A carpet number that is not an integer throws here. The outer Catch shows the
            ' error, so nothing is saved.
            Dim crpno As Integer = txtcno.Text
            Dim chkcrp As String = False
            Dim cmd11 As MySqlCommand
            Dim sqlcrp As String

            ' Looks up the carpet number in the cno table. A match blocks the save.
            sqlcrp = "select cno from cno where cno=@cno"

            cmd11 = New MySqlCommand(sqlcrp, TORVAVIK.components.con)
            cmd11.Parameters.AddWithValue("@cno", CStr(crpno))
            Dim dr11 As MySqlDataReader = cmd11.ExecuteReader

            Try
                While dr11.Read
                    chkcrp = True
                    ' One row is enough to mark the carpet number as taken, so the loop leaves at
                    ' once.
                    GoTo oust
                End While
oust:
                dr11.Close()
            Catch ex As Exception
                dr11.Close()
            End Try
            ' chkcrp holds "True" or "False" as text. VB converts it when comparing with True.
            If chkcrp = True Then
                MsgBox("This Carpet No Allredy Exist ", MsgBoxStyle.Information, "Allredy Exist")
                Exit Sub
            End If

            Dim ms As DialogResult = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
            If ms = DialogResult.Yes Then
                ' Runs the order sheet and issue save, then saveReccarpt, then the lookup table
                ' inserts. Their return values are not used. An exception escaping any of them
                ' skips the later calls and reaches the Catch below.
                SaveDataorder()
                saveReccarpt()
                savQDSCS()
                ' Cleared only when all three calls return without throwing.
                txtqunt2.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtqunt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqunt2.KeyDown
        ' Pressing Enter in the quantity box moves focus to the rate box.
        If e.KeyCode = Keys.Enter Then
            txtratt.Focus()
        End If
    End Sub

    Private Sub txtqunt2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqunt2.KeyPress
        ' Only letters are blocked. Digits, spaces and symbols such as "-" or "/" still pass, so
        ' the Integer conversions in the save can still throw.
        If Char.IsLetter(e.KeyChar) Then

            e.Handled = True
        End If
    End Sub

    Private Sub txtqunt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqunt2.LostFocus

        ' cretBaleNo and then cmplt_tno run before the end bale is updated.
        cretBaleNo()

        cmplt_tno()

        Try
            ' End bale becomes the current end bale plus the quantity. For example, endbal "20"
            ' and quantity "5" give 20 * 1 + 5 = 25. This runs on every loss of focus, so leaving
            ' the box twice adds the quantity twice. Non-numeric text leaves endbal unchanged.
            endbal.Text = endbal.Text * 1 + txtqunt2.Text
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Fills the buyer code, quality, design, size, colour and shape boxes from their tables. Each
    ''' value goes into both Items and AutoCompleteCustomSource. Items are appended without
    ''' clearing, so a second call adds each value again.
    ''' </summary>
    Function loadAll() As Boolean
        'fill all txt field by loading existing data 
        Dim cmd30, cmd31, cmd32, cmd33, cmd34 As MySqlCommand
        Dim sql30 = "select distinct(bcode) from buyer"
        cmd30 = New MySqlCommand(sql30, con)
        ' Each reader is closed in its Finally before the next ExecuteReader, since the connection
        ' allows one open reader at a time. Read errors are swallowed, and the box keeps whatever
        ' was added before the error.
        Dim dr30 As MySqlDataReader = cmd30.ExecuteReader
        Try
            While dr30.Read
                txtbuyercode.Items.Add(dr30.GetString(0))
                txtbuyercode.AutoCompleteCustomSource.Add((dr30.GetString(0)))
            End While
            dr30.Close()
        Catch ex As Exception
        Finally
            dr30.Close()
        End Try

        ' Reads the quality lookup table that savQDSCS adds to, sorted by quality.
        Dim sqo = "select distinct(quality) from quality order by quality "

        Dim cmdo As MySqlCommand
        cmdo = New MySqlCommand(sqo, con)
        Dim dro As MySqlDataReader = cmdo.ExecuteReader
        Try
            While dro.Read

                txtquality.Items.Add(dro.GetString(0))
                txtquality.AutoCompleteCustomSource.Add((dro.GetString(0)))
            End While
            dro.Close()
        Catch ex As Exception
        Finally
            dro.Close()
        End Try
        Dim sqle = "select distinct(design) from design order by design "
        cmd31 = New MySqlCommand(sqle, con)
        Dim dre As MySqlDataReader = cmd31.ExecuteReader
        Try
            While dre.Read

                txtdesign.Items.Add(dre.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add((dre.GetString(0)))
            End While
            dre.Close()
        Catch ex As Exception
        Finally
            dre.Close()
        End Try
        ' Reads the siz table that savQDSCS adds to, sorted by size.
        Dim sqp = "select distinct(siz) from siz order by siz "
        cmd32 = New MySqlCommand(sqp, con)
        Dim drp As MySqlDataReader = cmd32.ExecuteReader
        Try
            While drp.Read

                cmbsize.Items.Add(drp.GetString(0))
                cmbsize.AutoCompleteCustomSource.Add((drp.GetString(0)))

            End While
            drp.Close()
        Catch ex As Exception
        Finally
            drp.Close()
        End Try
        'for color
        Dim sql = "select distinct(color) from color order by color "

        cmd33 = New MySqlCommand(sql, con)
        ' This reader is closed only in the Finally, which still runs on success, before the shape
        ' query opens the next one.
        Dim dr As MySqlDataReader = cmd33.ExecuteReader
        Try
            While dr.Read

                txtcolor.Items.Add(dr.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add((dr.GetString(0)))
            End While
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        'for shape
        Dim sqU = "select distinct(shape) from shape order by shape "

        cmd34 = New MySqlCommand(sqU, con)
        Dim drU As MySqlDataReader = cmd34.ExecuteReader
        Try
            While drU.Read

                txtshape.Items.Add(drU.GetString(0))
                txtshape.AutoCompleteCustomSource.Add((drU.GetString(0)))
            End While
            drU.Close()
        Catch ex As Exception
        Finally
            drU.Close()
        End Try

    End Function

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Hides the issue order panel and unchecks CheckBox9.
        Pnlissuorder.Visible = False
        CheckBox9.Checked = False
    End Sub
    Private Sub txtbuyercode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbuyercode.KeyDown
        ' Pressing Enter in the buyer code box moves focus to txtono.
        If e.KeyCode = Keys.Enter Then
            txtono.Focus()
        End If
    End Sub

    Private Sub txtbuyercode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbuyercode.SelectedIndexChanged

    End Sub

    Private Sub cmbprodmangr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbprodmangr.KeyDown
        ' Pressing Enter in cmbprodmangr moves focus to the quality box.
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
        End If
    End Sub

End Class
