' Shared state and helpers for the rest of the program, kept as module-level globals that any form
' can read or overwrite. Startup reads a path from an ini file for an OLE DB database, and
' ConnectToDatabase loads the default company and builds the MySQL connections con to con5.
' SetCompanyDbData and SetConnection later point those connections at a per-company database
' chosen from isdefault and CompanyID. The remaining helpers parse size, bale and date strings,
' spell numbers in lakh and crore grouping, and map permission keys to CISUsers.Section values.
' calculateArea, SeperateBales and sendDateToDTP return their results through module fields
' (cAREA, rAREA, StartBale, EndBale, strDATE and so on), so callers must read those fields right
' after the call.
Imports MySql.Data.MySqlClient
Imports CIS757365722073657474696e67
Module components
    Public bCode As String
    Public allOsno, allDate, allTqnt, allIsuqnt As String
    Public allLen, allBale As String
    Public allDd As String
    Public isdefault As String
    Public purnam As String
    Public purchno As String
    Public slp As String
    ''' <summary>
    ''' Set by connect to a fresh connection that has not been opened; callers open and close it
    ''' themselves.
    ''' </summary>
    Public con11 As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Filled by connect with the first field of data\dataconfig.ini and used directly as the
    ''' folder prefix of the .mdb path.
    ''' </summary>
    Public config As String = ""
    Public Aq As String
    Public Ad As String
    Public Ac As String
    Public PriNT_Val As String
    Public Buyer_Id As String
    Public Buyer_Code As String
    Public Buyer_Cod As String
    Public Finisher_Id As String
    Public Buyer_OSNO As String
    Public Tot_pcs As Integer
    Public size_setting As String
    Public Contractor_Id As String
    Public contractorIdIssue As String
    Public contractor_IDdetails As String
    Public IsOrderSaveToAllCompanies As Boolean

    Public CarpetName As String = "Carpet No."
    Public Invoice_in_IssueMaterial As String = "Bill No."
    Public POName As String = "Order.No."
    Public OSName As String = "Merchant"
    Public isOSName As Boolean = True
    Public PONO_IMP As Boolean = False
    ''' <summary>
    ''' Used by SetCompanyDbData to name the database when isdefault is not "Y"; while it is still
    ''' -1 the name becomes "Carpet_-1".
    ''' </summary>
    Public CompanyID As Int32 = -1

    ''' <summary>
    ''' These three lists are parallel by position. IsCompanyExists lower-cases its argument before
    ''' searching CompanyNameList, so names must be stored in lower case to be found.
    ''' </summary>
    Public CompanyIDList As New List(Of Integer)
    Public CompanyNameList As New List(Of String)
    Public IsDefaultList As New List(Of String)
    ''' <summary>
    ''' Appears in the backup file name and in the year label set by SetCompanyName.
    ''' </summary>
    Public CompanyYear As String

    ''' <summary>
    ''' Builds a backup folder under the program's startup path and a name from today's date
    ''' (day_month_year, no leading zeros), CompanyNam and CompanyYear, and stores both in the
    ''' private fields backuploc and BackupAs. It then hands them to a dbBR.dbBR object together
    ''' with the shared connection con.
    ''' </summary>
    Public Sub CreateBackup()
        Dim bk As New dbBR.dbBR
        backuploc = Application.StartupPath & "\DataBackup\"
        BackupAs = "Backup_" & (Format(Today, "d_M_yyyy") & " - " & CompanyNam & " - " & CompanyYear)
        If Trim(backuploc).Length = 0 Then
            MsgBox("No backup path defined!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Trim(BackupAs).Length = 0 Then
            MsgBox("No backup name defined!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Creates the folder on first use so the backup has somewhere to write.
        If Not My.Computer.FileSystem.DirectoryExists(backuploc) Then
            MkDir(backuploc)
        End If

        '***begin the backup
        bk.DatabaseConnection = con
        bk.BackupLocation = backuploc
        bk.BackupName = BackupAs
        ' StartBackup runs only after the connection, location and name are assigned. It works
        ' against whatever database con points at, which is the company most recently selected
        ' through SetCompanyDbData or SetConnection.
        bk.StartBackup()
    End Sub
    ''' <summary>
    ''' Reads the database folder from data\dataconfig.ini and checks that the Access database there
    ''' can be opened. Any failure, whether in reading the ini or in connecting, shows a message and
    ''' ends the whole program with End rather than returning.
    ''' </summary>
    Public Function connect() As Boolean
        Dim connectStr As String
        Try
            ' Uses the fixed file number 1, which GetImageDir also uses, so the two must not have
            ' a file open at the same time.
            FileOpen(1, (Application.StartupPath & "\data\dataconfig.ini"), OpenMode.Input)
            Input(1, config)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Data Configuration File Error! Program Terminated " & Err.Description)
            End
        End Try
        ' config is joined straight onto the file name, so the ini value must end with a path
        ' separator. A folder without a trailing backslash would merge into the file name.
        connectStr = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & config & "medical_store.mdb"
        Try
            con11 = New System.Data.OleDb.OleDbConnection
            con11.ConnectionString = connectStr
            ' Opening and closing once only proves the path and provider work. A new unopened
            ' connection with the same string is then left in con11.
            con11.Open()
            con11.Close()
            con11 = New System.Data.OleDb.OleDbConnection()
            con11.ConnectionString = connectStr
        Catch ex As Exception
            MsgBox("Failed To Connect With Database. Make Sure That Server Is Running or Database Path Is Correct!")
            End
        End Try

    End Function
    ''' <summary>
    ''' Host used in every MySQL connection string built in this module; change it before
    ''' ConnectToDatabase or SetCompanyDbData runs.
    ''' </summary>
    Public ServerAddress As String = "localhost"
    ''' <summary>
    ''' Opens mysqlcon, loads the default company's name and address from rows marked isdefault='Y',
    ''' and then prepares six connections to the carpet database, opening only con.
    ''' </summary>
    Public Function ConnectToDatabase() As Boolean
        mysqlcon = New MySqlConnection
        mysqlcon.ConnectionString = "database=mysql; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        ' This Open is outside any Try, so a server that cannot be reached raises to the caller
        ' before any company data is read.
        mysqlcon.Open()

        Dim sql_cmd As MySqlCommand
        Dim oMyDR As MySqlDataReader
        Dim SQL As String
        SQL = "select * from company where isdefault='Y'"
        sql_cmd = New MySqlCommand(SQL, mysqlcon)


        Try
            oMyDR = sql_cmd.ExecuteReader()
            ' Each matching row overwrites CompanyNam and CompanyAddress1 and refreshes the
            ' labels, so with several default rows the last one read wins. A failure here is
            ' swallowed and leaves the previous values in place.
            While oMyDR.Read()
                CompanyNam = oMyDR.GetValue(0)
                CompanyAddress1 = oMyDR.GetValue(1)
                SetCompanyName()
            End While
            oMyDR.Close()
        Catch ex As Exception

        End Try

        Dim path As Object
        path = Application.StartupPath & "\database"

        ' The connections below are the default company's, which SetCompanyDbData reads here.
        isdefault = "Y"
        ' All six connections get the same string; con1 to con5 stay closed here and are opened by
        ' whichever code uses them.
        con = New MySqlConnection
        con.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con1 = New MySqlConnection
        con1.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection()
        con4.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection()
        con5.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        ' A failed Open is ignored, leaving con closed, so the problem only surfaces when a caller
        ' first uses it.
        Try
            con.Open()

        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Picks the database from the global isdefault and CompanyID: "Y" gives Carpet, anything else
    ''' gives "Carpet_" plus the id (CompanyID 3 gives Carpet_3). Both globals must be set before
    ''' calling.
    ''' </summary>
    Public Sub SetCompanyDbData()
        Dim db As String
        If isdefault = "Y" Then
            db = "Carpet"
        Else
            db = "Carpet_" & CompanyID
        End If

        ' Only con is closed before it is replaced; con1 to con5 are replaced as they stand.
        If con IsNot Nothing Then con.Close()
        con = New MySqlConnection
        con.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con1 = New MySqlConnection
        con1.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection()
        con4.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection()
        con5.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        ' Only con is opened. Any exception from Open or from SetCompanyName is swallowed, so the
        ' labels may not be refreshed.
        Try
            con.Open()
            SetCompanyName()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Copies the company name, address and year globals into the labels on prntrec. It is called
    ''' from ConnectToDatabase and SetCompanyDbData, both inside Try blocks that swallow errors.
    ''' </summary>
    Public Sub SetCompanyName()
        prntrec.lblCompanyName.Text = CompanyNam
        prntrec.lblCompanyAddress.Text = CompanyAddress1
        prntrec.lblyear.Text = CompanyYear
    End Sub
    ''' <summary>
    ''' Normalises a size such as " 5.2 x 8.0 " to "5.2X8.0". It splits at the first x or X, trims
    ''' both sides and rejoins them with an upper-case X. Later separators stay inside the breadth
    ''' part. Input without any x is returned unchanged and untrimmed.
    ''' </summary>
    Public Function ValidateSize(ByVal strSize As String) As String
        Dim bIsExists As Boolean = False
        Dim i As Integer
        Dim strLength As String
        Dim strBreath As String
        For i = 1 To strSize.Length
            If Mid(strSize, i, 1) = "x" Or Mid(strSize, i, 1) = "X" Then
                strLength = Trim(Mid(strSize, 1, i - 1))
                strBreath = Trim(Mid(strSize, i + 1))
                bIsExists = True
                Exit For
            End If
        Next
        If bIsExists Then
            Return strLength & "X" & strBreath
        Else
            Return strSize
        End If
    End Function
    ''' <summary>
    ''' Splits a bale range at the first "-" into the module fields StartBale and EndBale, so
    ''' "12-20" gives "12" and "20". Without a dash, both fields get the whole input, so "7" means
    ''' bale 7 to 7. Neither part is trimmed, and callers read the fields rather than the return
    ''' value.
    ''' </summary>
    Public Function SeperateBales(ByVal strBales As String) As Boolean
        Dim i As Integer
        Dim bIsExists As Boolean = False
        For i = 1 To strBales.Length
            If Mid(strBales, i, 1) = "-" Then
                StartBale = Mid(strBales, 1, i - 1)
                EndBale = Mid(strBales, i + 1)
                bIsExists = True
                Exit For
            End If
        Next
        If Not bIsExists Then
            StartBale = strBales
            EndBale = strBales
        End If
    End Function

    Public StartBale As String
    Public EndBale As String
    ''' <summary>
    ''' Steps the form's opacity down from 1.0 to 0.1 in ten steps and then closes it. Each step
    ''' sleeps 10 ms on the calling thread, so the UI is blocked for about 100 ms.
    ''' </summary>
    Public Function FadeClose(ByVal frmForm As System.Windows.Forms.Form) As Boolean
        'Fade out the effect by changing the form's opacity from 1 to 0
        Dim intCounter As Int16 = 1
        For intCounter = 10 To 1 Step -1
            ' Dividing by 10 yields a Double, so counter 7 sets opacity 0.7. The last value set is
            ' 0.1, never 0.
            frmForm.Opacity = (intCounter / 10)
            System.Threading.Thread.Sleep(10)
        Next
        frmForm.Close()
    End Function
    ''' <summary>
    ''' Same ten-step fade as FadeClose, except the form is left open at 0.1 opacity.
    ''' </summary>
    Public Function FadeOut(ByVal frmForm As System.Windows.Forms.Form) As Boolean
        'Fade out the effect by changing the form's opacity from 1 to 0
        Dim intCounter As Int16 = 1
        For intCounter = 10 To 1 Step -1
            frmForm.Opacity = (intCounter / 10)
            System.Threading.Thread.Sleep(10)
        Next

    End Function
    Public strDATE As String
    Public strMONTH As String
    Public strYEAR As String
    ''' <summary>
    ''' Splits on "/" and stores the first three parts in strDATE, strMONTH and strYEAR by position,
    ''' so "a/b/c" gives a, b and c. Input with fewer than two slashes throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function sendDateToDTP(ByVal dtpDat As String) As Boolean
        Dim str() As String
        Dim s As String = dtpDat
        str = s.Split("/")

        strDATE = (str(0))
        strMONTH = (str(1))
        strYEAR = str(2)
    End Function
    ''' <summary>
    ''' Computes an area from a size string and a unit mode and writes it into the module fields
    ''' cAREA (rounded for display), rAREA, and in most modes cLENGTH and cBREADTH. It returns True
    ''' once a mode is handled or an error message has been shown. An unrecognised calculatein
    ''' leaves every field untouched and returns False.
    ''' </summary>
    Public Function calculateArea(ByVal value As String, ByVal calculatein As String) As Boolean
        Dim i As Integer
        Dim intAInteger As Integer
        Dim strALmd As String
        Dim strBLmd As String
        Dim StrWH As String
        Dim StrAnything As String
        Dim strB As Decimal ' To Hold Breadth Portion
        Dim strC As Decimal ' To Hold Length Portion
        Dim strA As String ' To Hold Combination
        Dim strBd As String
        Dim intD As Integer
        Dim intZ As Integer
        Dim intFirst As Integer
        Dim strW As String
        Dim intStartpoint As Integer
        Dim bIsDecimal As Boolean
        Dim strWSYG As String
        Dim intLn As Integer
        Dim intEA As Integer
        Dim intE1 As Integer
        Dim strCMTR As String
        Dim strIMPR As String
        Dim strAC As String
        Dim strAIMPR As String
        Dim FinalNumberInteger As Integer
        Dim NBX As Integer
        Dim StrFin As String
        Dim e As Exception
        Dim ex As Decimal
        Dim ae As Exception
        Try
            intAInteger = CInt(Mid(value, 1, 1))

        Catch e
        End Try
        ' Any value that converts to a decimal is treated as a diameter in cm, whatever
        ' calculatein says. For example "200" gives 3.14 * 100^2 / 10000 = 3.14, formatted
        ' "3.1400". Only sizes with a separator reach the mode branches below.
        Try
            ex = CDec(value)
            cAREA = Format(3.14 * (CDbl(value) / 2) ^ 2 / 10000, "0.0000")
            rAREA = cAREA
            calculateArea = True
            Exit Function
        Catch ae
        End Try

        ' Both round modes use the same diameter formula as above; a conversion failure shows a
        ' message box instead of throwing.
        If calculatein = "Meter, Round" Then
            Try
                cAREA = Format(3.14 * (CDbl(value) / 2) ^ 2 / 10000, "0.0000")
                rAREA = cAREA
                calculateArea = True
            Catch ae
                MsgBox("Vale Entered In Incorrect Format", MsgBoxStyle.Critical, "Format Error")
            End Try
        ElseIf calculatein = "Round" Then
            Try
                cAREA = Format(3.14 * (CDbl(value) / 2) ^ 2 / 10000, "0.0000")
                rAREA = cAREA
                calculateArea = True
            Catch
                MsgBox("Vale Entered In Incorrect Format", MsgBoxStyle.Critical, "Format Error")
            End Try

        Else
            ' The loop splits "A.BxC.D" into four digit strings: strAIMPR gets A, strIMPR gets B,
            ' strCMTR gets C and strAC gets D. For example, "5.6x8.2" gives "5", "6", "8" and "2".
            strAIMPR = ""
            strIMPR = ""
            strCMTR = ""
            strAC = ""
            StrWH = value

            intEA = 0
            intE1 = 0
            intZ = 0

            For i = 1 To StrWH.Length

                ' Two spaces in a row stop the calculation with a message and return True, leaving
                ' the previous cAREA and rAREA. Mid past the end returns "", so the last character
                ' never triggers this.
                If Mid(StrWH, i, 1) = " " And Mid(StrWH, i + 1, 1) = " " Then
                    MsgBox("Please remove extra spaces!")
                    calculateArea = True
                    Exit Function
                End If
                ' The first x, X or * switches to the second dimension. Every separator also
                ' resets the dot flag, so each dimension tracks its own fraction.
                If Mid(StrWH, i, 1) = "x" Or Mid(StrWH, i, 1) = "X" Or Mid(StrWH, i, 1) = "*" Then ' To Seperate first Portion
                    intZ = 1
                    intE1 = 0
                Else
                    If intZ = 0 Then
                        ' Once a dot is seen, all further characters of that dimension go to the
                        ' fraction part, so "5.6.1" gives whole part 5 and fraction "61".
                        If Mid(StrWH, i, 1) = "." Then
                            intE1 = 1
                        Else
                            If intE1 = 0 Then
                                strAIMPR = strAIMPR & Mid(StrWH, i, 1)
                            End If
                            If intE1 = 1 Then
                                strIMPR = strIMPR & Mid(StrWH, i, 1)
                            End If
                        End If
                    End If
                    If intZ = 1 Then
                        If Mid(StrWH, i, 1) = "." Then
                            intE1 = 1

                        Else
                            If intE1 = 0 Then
                                strCMTR = strCMTR & Mid(StrWH, i, 1)
                            End If
                            If intE1 = 1 Then
                                strAC = strAC & Mid(StrWH, i, 1)
                            End If
                        End If
                    End If
                End If
            Next

            ' Missing parts become "0" so the Int conversions below cannot fail on empty text;
            ' "5x8" gives fractions of 0.
            If strIMPR = "" Then strIMPR = "0"
            If strAC = "" Then strAC = "0"
            If strAIMPR = "" Then strAIMPR = "0"
            If strCMTR = "" Then strCMTR = "0"

            Try
                ' Here the dot separates feet from inches. Each side becomes total inches (feet *
                ' 12 + inches), then cm via 2.54, and cm² is divided by 10000. "5.6x8.2" gives 66
                ' and 98 inches, so 167.64 * 248.92 / 10000 = 4.17. Fraction digits are read as a
                ' whole number of inches, so ".10" is 10 inches.
                If calculatein = "All in Meter" Then

                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)

                    cLENGTH = (CDec(strB) * 2.54)
                    cBREADTH = CDec(strC) * 2.54
                    cAREA = (cLENGTH * cBREADTH) / 10000
                    ' Assigning the formatted string back to a Decimal rounds the stored value to
                    ' two places.
                    cAREA = Format(cAREA, "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "MeterGaj" Then
                    strB = Int(strIMPR)
                    strB = strB + Int(strAIMPR)

                    strC = Int(strAC)
                    strC = strC + Int(strCMTR)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = (cLENGTH * cBREADTH) / 10000
                    cAREA = cAREA * 1.196
                    cAREA = Format(cAREA, "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Meter" Then
                    strB = Int(strIMPR)
                    strB = Int(strAIMPR) & "." & strB

                    strC = Int(strAC)
                    strC = Int(strCMTR) & "." & strC
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = cLENGTH * cBREADTH
                    cAREA = Format(cAREA, "0.0000")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Feet" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = CDec(strB)
                    cBREADTH = CDec(strC)
                    cAREA = (cLENGTH * cBREADTH) / 144
                    cAREA = Format(cAREA, "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Piece" Then
                    cAREA = 1
                    calculateArea = True
                ElseIf calculatein = "Pcs" Then
                    cAREA = 1
                    calculateArea = True
                ElseIf calculatein = "Inch" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = cLENGTH * cBREADTH / 20805.35
                    cAREA = Format(cAREA, "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Yard" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Yard2" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.000")
                    rAREA = cAREA
                    StrAnything = Format(cAREA, "0.000")
                    intFirst = Len(StrAnything)
                    bIsDecimal = False
                    strW = ""
                    strWSYG = ""


                    For intStartpoint = 1 To intFirst
                        If Mid(StrAnything, intStartpoint, 1) = "." Then
                            bIsDecimal = True

                        Else
                            If bIsDecimal Then
                                strW = strW & Mid(StrAnything, intStartpoint, 1)

                            End If
                            If Not bIsDecimal Then
                                strWSYG = strWSYG & Mid(StrAnything, intStartpoint, 1)

                            End If
                        End If
                    Next
                    If strW = "" Then strW = "00"
                    If strWSYG = "" Then strWSYG = "00"
                    strALmd = ""
                    FinalNumberInteger = CInt(strW)
                    NBX = FinalNumberInteger \ 10

                    ' A result of 8 or 9 comes from a fraction such as "085", so the zero is
                    ' written back explicitly: 2.085 becomes "2.08", not "2.8".
                    If NBX = 8 Then
                        strALmd = "08"
                    ElseIf NBX = 9 Then
                        strALmd = "09"
                    Else
                        NBX = Format(NBX, "00")
                    End If
                    If NBX = 8 Then
                        Try
                            StrFin = strWSYG & "." & strALmd
                        Catch ae
                        End Try
                    ElseIf NBX = 9 Then
                        Try
                            StrFin = strWSYG & "." & strALmd
                        Catch ae
                        End Try
                    Else
                        StrFin = strWSYG & "." & NBX
                    End If


                    ' rAREA holds the cut-down value and cAREA is the same value formatted to two
                    ' places.
                    rAREA = CDec(StrFin)
                    cAREA = Format(rAREA, "0.00")
                    calculateArea = True
                ElseIf calculatein = "Y" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = Format(((cLENGTH * cBREADTH) / 1296), "0.00")
                    rAREA = cAREA
                    calculateArea = True
                ElseIf calculatein = "Yardnm" Then
                    strB = Int(strIMPR)
                    strB = strB + (Int((strAIMPR)) * 12)

                    strC = Int(strAC)
                    strC = strC + (Int((strCMTR)) * 12)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = Format(((cLENGTH * cBREADTH) / 1296), "0.00")
                    rAREA = cAREA
                    StrAnything = Format(cAREA, "0.00")
                    intFirst = Len(StrAnything)
                    bIsDecimal = False
                    strW = ""
                    strWSYG = ""


                    For intStartpoint = 1 To intFirst
                        If Mid(StrAnything, intStartpoint, 1) = "." Then
                            bIsDecimal = True

                        Else
                            If bIsDecimal Then
                                strW = strW & Mid(StrAnything, intStartpoint, 1)

                            End If
                            If Not bIsDecimal Then
                                strWSYG = strWSYG & Mid(StrAnything, intStartpoint, 1)

                            End If
                        End If
                    Next
                    If strW = "" Then strW = "00"
                    If strWSYG = "" Then strWSYG = "0"
                    intLn = CInt(strW) * 100

                    intD = intLn \ 625
                    intD = Format(intD, "0")
                    strA = strWSYG & "." & intD

                    ' intD is at most 15, so intD * 625 never exceeds 9375, and the "0000" format
                    ' keeps it at four digits after the dot.
                    strBd = Format((intD * 625), "0000").ToString
                    strBLmd = ""
                    rAREA = strWSYG & "." & strBd

                    cAREA = Format(rAREA, "0.00")
                    calculateArea = True
                ElseIf calculatein = "Meter Cm" Then
                    strB = Int(strIMPR)
                    strB = strB + Int(strAIMPR)
                    strC = Int(strAC)
                    strC = strC + Int(strCMTR)
                    cLENGTH = strB
                    cBREADTH = strC
                    cAREA = (cLENGTH * cBREADTH) / 10000
                    cAREA = Format(cAREA, "0.0000")
                    rAREA = cAREA
                    calculateArea = True
                End If
            Catch e
                MsgBox("Value entered is in incorrect format! Enter feet.inch X feet.inch format. " & e.Message)
                calculateArea = True
            End Try
        End If

    End Function
   
    ''' <summary>
    ''' Returns True when Date1 falls on or before Date2, comparing year, then month, then day. Each
    ''' date is read by its length: 8 characters as d/m/yyyy, 10 as dd/mm/yyyy, and 9 by where the
    ''' first "/" or "-" sits. Any other length leaves that date's parts at 0.
    ''' </summary>
    Public Function CheckGreaterMonth(ByVal Date1 As String, ByVal Date2 As String) As Boolean
        Dim intDate1 As Integer
        Dim intMonth1 As Integer
        Dim intYear1 As Integer
        Dim intDate2 As Integer
        Dim intMonth2 As Integer
        Dim intYear2 As Integer
        Dim intCounter As Integer
        Dim intSDate As Integer
        Dim intSDate2 As Integer
        Dim bIsFound As Boolean = False
        intDate1 = 0
        intMonth1 = 0
        intYear1 = 0
        intDate2 = 0
        intMonth2 = 0
        intYear2 = 0

        ' Fixed positions assume one-digit day and month with a separator after each. The year is
        ' everything from character 5 onward.
        If Date1.Length = 8 Then
            intDate1 = CInt(Mid(Date1, 1, 1))
            intMonth1 = CInt(Mid(Date1, 3, 1))
            intYear1 = CInt(Mid(Date1, 5))
        End If
        If Date1.Length = 10 Then
            intDate1 = CInt(Mid(Date1, 1, 2))
            intMonth1 = CInt(Mid(Date1, 4, 2))
            intYear1 = CInt(Mid(Date1, 7))
        End If
        If Date1.Length = 9 Then
            ' With 9 characters, a separator at position 2 means d/mm/yyyy and one at position 3
            ' means dd/m/yyyy.
            For intCounter = 1 To Date1.Length
                If Mid(Date1, intCounter, 1) = "/" Or _
                Mid(Date1, intCounter, 1) = "-" Then
                    intSDate = intCounter
                    Exit For
                End If
            Next
            If intSDate = 2 Then
                intDate1 = CInt(Mid(Date1, 1, 1))
                intMonth1 = CInt(Mid(Date1, 3, 2))
                intYear1 = CInt(Mid(Date1, 6))
            End If
            If intSDate = 3 Then
                intDate1 = CInt(Mid(Date1, 1, 2))
                intMonth1 = CInt(Mid(Date1, 4, 1))
                intYear1 = CInt(Mid(Date1, 6))
            End If
        End If

        If Date2.Length = 8 Then
            intDate2 = CInt(Mid(Date2, 1, 1))
            intMonth2 = CInt(Mid(Date2, 3, 1))
            intYear2 = CInt(Mid(Date2, 5))
        End If
        If Date2.Length = 10 Then
            intDate2 = CInt(Mid(Date2, 1, 2))
            intMonth2 = CInt(Mid(Date2, 4, 2))
            intYear2 = CInt(Mid(Date2, 7))
        End If
        If Date2.Length = 9 Then
            For intCounter = 1 To Date2.Length
                If Mid(Date2, intCounter, 1) = "/" Or _
                Mid(Date2, intCounter, 1) = "-" Then
                    intSDate2 = intCounter
                    Exit For
                End If
            Next
            If intSDate2 = 2 Then
                intDate2 = CInt(Mid(Date2, 1, 1))
                intMonth2 = CInt(Mid(Date2, 3, 2))
                intYear2 = CInt(Mid(Date2, 6))
            End If
            If intSDate2 = 3 Then
                intDate2 = CInt(Mid(Date2, 1, 2))
                intMonth2 = CInt(Mid(Date2, 4, 1))
                intYear2 = CInt(Mid(Date2, 6))
            End If

        End If

        If intYear1 = intYear2 Then
            If intMonth1 = intMonth2 Then
                If intDate1 <= intDate2 Then
                    CheckGreaterMonth = True
                Else
                    CheckGreaterMonth = False
                End If
            ElseIf intMonth1 < intMonth2 Then
                CheckGreaterMonth = True
            Else
                CheckGreaterMonth = False
            End If
        ElseIf intYear1 < intYear2 Then
            CheckGreaterMonth = True
        Else
            ' When the first year is later, the function exits with its default result, False.
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Swaps the first two "/" separated parts of strDate1 in place through ByRef, so "a/b/c"
    ''' becomes "b/a/c". With fewer than two slashes the "#" placeholders remain; "a/b" becomes
    ''' "#/a/#". The loop stops one character short, so a trailing slash is never seen.
    ''' </summary>
    Public Function CustomToShortDate(ByRef strDate1 As String) As Boolean
        Dim i As Integer
        Dim strYear As String = "#"
        Dim strMonth As String = "#"
        Dim strDate As String = "#"
        Dim intPrePos As Integer = 0

        For i = 1 To strDate1.Length - 1
            If Mid(strDate1, i, 1) = "/" Then
                If strYear = "#" Then
                    strYear = Trim(Mid(strDate1, 1, i - 1))
                    intPrePos = i + 1
                ElseIf strMonth = "#" Then
                    strMonth = Trim(Mid(strDate1, intPrePos, i - intPrePos))
                    strDate = Trim(Mid(strDate1, i + 1))
                    Exit For
                End If
            End If
        Next
        strDate1 = strMonth & "/" & strYear & "/" & strDate
    End Function
    ''' <summary>
    ''' Swaps the first two parts of each date and then parses them with Date.Parse under the
    ''' current culture. It returns True when the first is on or after the second. Text that cannot
    ''' be parsed throws FormatException to the caller.
    ''' </summary>
    Public Function IsDateGreater(ByVal strFirstDate As String, ByVal strSecondDate As String) As Boolean
        Dim dtFirst As Date
        Dim dtSecond As Date

        CustomToShortDate(strFirstDate)
        ' ToShortDateString is turned back into a Date on assignment, dropping any time of day
        ' before the comparison.
        dtFirst = Date.Parse(strFirstDate).ToShortDateString

        CustomToShortDate(strSecondDate)
        dtSecond = Date.Parse(strSecondDate).ToShortDateString

        Select Case dtFirst
            Case Is >= dtSecond
                IsDateGreater = True
            Case Is < dtSecond
                IsDateGreater = False

        End Select
    End Function
    ''' <summary>
    ''' Returns the word for the last digit of n as text. A last digit of 0 leaves the result as
    ''' Nothing, which compares equal to "" in Visual Basic, the test the callers use.
    ''' </summary>
    Public Function RetStrSingle(ByVal n As Double) As String
        Dim strNumber As Double
        Dim strTemp As String

        If IsDBNull(n) Then
            Exit Function
        End If
        ' Right converts n to a string first, so 47 gives "7" and 4.5 gives "5".
        strNumber = Right(n, 1)

        Select Case strNumber
            Case Is = 1
                strTemp = "One"
            Case Is = 2
                strTemp = "Two"
            Case Is = 3
                strTemp = "Three"
            Case Is = 4
                strTemp = "Four"
            Case Is = 5
                strTemp = "Five"
            Case Is = 6
                strTemp = "Six"
            Case Is = 7
                strTemp = "Seven"
            Case Is = 8
                strTemp = "Eight"
            Case Is = 9
                strTemp = "Nine"
        End Select
        RetStrSingle = strTemp

    End Function

    ''' <summary>
    ''' Maps a tens digit from 2 to 9 to its word; 0, 1 or any other value returns Nothing.
    ''' </summary>
    Public Function RetStrSecond(ByVal n As Double) As String
        Select Case n
            Case Is = 2
                RetStrSecond = "Twenty"
            Case Is = 3
                RetStrSecond = "Thirty"
            Case Is = 4
                RetStrSecond = "Forty"
            Case Is = 5
                RetStrSecond = "Fifty"
            Case Is = 6
                RetStrSecond = "Sixty"
            Case Is = 7
                RetStrSecond = "Seventy"
            Case Is = 8
                RetStrSecond = "Eighty"
            Case Is = 9
                RetStrSecond = "Ninety"
        End Select

    End Function
    ''' <summary>
    ''' Spells a value from 0 to 99: 10 to 20 come from the table, 0 gives "", and the rest give
    ''' tens word + " " + units word. For 47, the units part is "Seven", (47 - 7) / 10 = 4 gives
    ''' "Forty", so the result is "Forty Seven". For 7 the tens part is 0 and only "Seven" is
    ''' returned. Only the last two digits of larger values are used.
    ''' </summary>
    Public Function RetStrTwo(ByVal n As Double) As String
        Dim FirstNumber As Double
        Dim SingleNumber As String
        Dim TempStringSingle As String

        If n < 21 And n > 9 Then
            Select Case n
                Case Is = 10
                    RetStrTwo = "Ten"
                Case Is = 11
                    RetStrTwo = "Elevan"
                Case Is = 12
                    RetStrTwo = "Twelve"
                Case Is = 13
                    RetStrTwo = "Thirteen"
                Case Is = 14
                    RetStrTwo = "Fourteen"
                Case Is = 15
                    RetStrTwo = "Fifteen"
                Case Is = 16
                    RetStrTwo = "Sixteen"
                Case Is = 17
                    RetStrTwo = "Seventeen"
                Case Is = 18
                    RetStrTwo = "Eighteen"
                Case Is = 19
                    RetStrTwo = "Ninteen"
                Case Is = 20
                    RetStrTwo = "Twenty"
            End Select
            Exit Function
        ElseIf n = 0 Then
            RetStrTwo = ""
            Exit Function
        End If


        FirstNumber = Right(n, 1)

        SingleNumber = RetStrSingle(FirstNumber)

        ' Keeps just the last two digits, so the tens digit is isolated after the units digit is
        ' subtracted.
        n = Right(n, 2)

        n = n - (Right(n, 1))

        If n = 0 Then
            RetStrTwo = SingleNumber
            Exit Function
        End If

        n = n / 10

        TempStringSingle = RetStrSecond(n)

        RetStrTwo = TempStringSingle + " " + SingleNumber

    End Function
    ''' <summary>
    ''' Spells a number using lakh and crore grouping: units and tens, hundreds, two-digit
    ''' thousands, lakhs and crores, and a single hundred-crore digit. Each stage rebuilds
    ''' TextNumber from all parts so far, joined with spaces, so output can hold doubled spaces.
    ''' 123456 gives "One Lac  Twenty Three Thousand Four Hundred Fifty Six".
    ''' </summary>
    Public Function TextNumber(ByVal Number) As String

        Dim FirstHundred As Double

        Dim SecondThousand As Double

        Dim RestNumber As Double

        Dim FinalNumber As Double

        Dim HundredCrore As Double

        Dim RetLac As String

        Dim RetCrore As String

        Dim RetHunderd As String

        Dim RetHundredCrore As String

        Dim RetThousand As String

        Dim SignNumber As Double

        Dim RetSingleNumber As String

        Dim RetSecondNumber As String

        Dim RetMinus As String

        Dim Temp1 As Integer

        ' Any runtime error jumps to L0 and returns whatever TextNumber held at that moment.
        On Error GoTo L0

        ' An empty string returns Nothing; text that is not numeric returns "Non Numeric text".
        If Number = "" Then
            Exit Function
        End If


        If IsNumeric(Number) <> True Then

            TextNumber = "Non Numeric text"

            Exit Function

        End If

        ' A sign at the start or end is stripped before conversion. Only a leading "-" is checked
        ' again at the end to add " Minus ".
        If Left(Number, 1) = "-" Or Left(Number, 1) = "+" Then

            Temp1 = Len(Number)

            SignNumber = CDbl(Mid(Number, 2, Temp1))

        ElseIf Right(Number, 1) = "+" Or Right(Number, 1) = "-" Then

            Temp1 = Len(Number)

            SignNumber = CDbl(Mid(Number, 1, Temp1 - 1))

        Else

            SignNumber = CDbl(Number)

        End If


        ' Formatting with no decimal places rounds to a whole number, so "12.6" is spelled as 13.
        SignNumber = Format(SignNumber, "#################0")

        FinalNumber = CDbl(Right(SignNumber, 2))

        ' For 10 to 20, the whole word sits in RetSingleNumber and RetSecondNumber stays Nothing,
        ' so later joins still put the teen word last.
        If FinalNumber > 9 And FinalNumber < 21 Then

            Select Case FinalNumber

                Case Is = 10

                    RetSingleNumber = "Ten"

                Case Is = 11

                    RetSingleNumber = "Elevan"

                Case Is = 12

                    RetSingleNumber = "Twelve"

                Case Is = 13

                    RetSingleNumber = "Thirteen"

                Case Is = 14

                    RetSingleNumber = "Fourteen"

                Case Is = 15

                    RetSingleNumber = "Fifteen"

                Case Is = 16

                    RetSingleNumber = "Sixteen"

                Case Is = 17

                    RetSingleNumber = "Seventeen"

                Case Is = 18

                    RetSingleNumber = "Eighteen"

                Case Is = 19

                    RetSingleNumber = "Ninteen"

                Case Is = 20

                    RetSingleNumber = "Twenty"

            End Select
            TextNumber = RetSingleNumber
        Else

            RestNumber = CDbl(Right(SignNumber, 1))

            RetSingleNumber = RetStrSingle(RestNumber)

            FinalNumber = FinalNumber - RestNumber

            FinalNumber = FinalNumber / 10

            RetSecondNumber = RetStrSecond(FinalNumber)

            TextNumber = RetSecondNumber & " " & RetSingleNumber
        End If

        ' Right(SignNumber, 3) minus Right(SignNumber, 2) leaves only the hundreds digit times
        ' 100. For 123456, that is 456 - 56 = 400, which divides to 4, giving "Four Hundred".
        FirstHundred = CDbl(Right(SignNumber, 3))

        FirstHundred = FirstHundred - CDbl(Right(SignNumber, 2))

        FirstHundred = FirstHundred / 100

        If RetStrSingle(FirstHundred) = "" Then

            RetHunderd = ""

        Else

            RetHunderd = RetStrSingle(FirstHundred) & " Hundred"

        End If

        TextNumber = RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber
        TextNumber = RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber

        ' Same digit isolation for thousands: 23456 - 456 = 23000, divided by 1000 gives 23, which
        ' RetStrTwo spells as "Twenty Three".
        SecondThousand = CDbl(Right(SignNumber, 5))

        SecondThousand = SecondThousand - CDbl(Right(SignNumber, 3))

        SecondThousand = SecondThousand / 1000


        If RetStrTwo(SecondThousand) = "" Then

            RetThousand = ""

        Else

            RetThousand = RetStrTwo(SecondThousand) & " Thousand"

        End If
        TextNumber = RetThousand & " " & RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber

        ' The lakh group applies only from 100000 upward. For 123456, 123456 - 23456 = 100000,
        ' divided by 100000 gives 1, producing "One Lac ". RetLac is a String, so this arithmetic
        ' depends on implicit conversion.
        If SignNumber > 99999 Then

            RetLac = CDbl(Right(SignNumber, 7))

            RetLac = RetLac - CDbl(Right(SignNumber, 5))

            RetLac = RetLac / 100000

            If RetStrTwo(RetLac) = "" Then

                RetLac = ""

            Else

                RetLac = RetStrTwo(RetLac) & " Lac "
            End If
            TextNumber = RetLac & " " & RetThousand & " " & RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber
        End If


        ' The crore group applies from 10000000 and takes the two digits above the lakhs.
        If SignNumber > 9999999 Then

            RetCrore = CDbl(Right(SignNumber, 9))

            RetCrore = RetCrore - CDbl(Right(SignNumber, 7))

            RetCrore = RetCrore / 10000000

            RetCrore = RetStrTwo(RetCrore) & " Crore "

            TextNumber = RetCrore & " " & RetLac & " " & RetThousand & " " & RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber

        End If

        ' The hundred-crore digit is added only when it is not zero.
        If SignNumber > 999999999 Then

            HundredCrore = CDbl(Right(SignNumber, 10))

            HundredCrore = HundredCrore - CDbl(Right(SignNumber, 9))

            HundredCrore = HundredCrore / 1000000000

            If RetStrSingle(HundredCrore) = "" Then

                RetHundredCrore = ""

            Else

                RetHundredCrore = RetStrSingle(HundredCrore) & " hundred"

                TextNumber = RetHundredCrore & " " & RetCrore & " " & RetLac & " " & RetThousand & " " & RetHunderd & " " & RetSecondNumber & " " & RetSingleNumber

            End If

        End If

        ' Values above 9999999999 replace all the words with a fixed message.
        If SignNumber > 9999999999 Then

            TextNumber = "More than 999 Crores"

        End If

        If Left(Number, 1) = "-" Then

            RetMinus = TextNumber

            TextNumber = " Minus " & RetMinus

        End If
L0:
    End Function

    ''' <summary>
    ''' Returns the image folder stored in data\imgconfig.ini. On first run it creates that file
    ''' holding the startup Images\ path and creates the folder. The data folder must already exist,
    ''' because FileOpen does not create directories.
    ''' </summary>
    Public Function GetImageDir() As String
        Dim conf1 As String = Application.StartupPath & "\data\imgconfig.ini"
        If Not My.Computer.FileSystem.FileExists(conf1) Then
            FileOpen(1, conf1, OpenMode.Output, OpenAccess.Default)
            ' Write puts the text in quotes and Input strips them, so the path is read back
            ' exactly as written.
            Write(1, Application.StartupPath & "\Images\")
            FileClose(1)
            ' The Images folder is created only when the ini file is first written; a path edited
            ' into the ini later is returned without being created.
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Images\") Then
                MkDir(Application.StartupPath & "\Images\")
            End If
        End If
        ' File number 1 is also used by connect, so these calls must not overlap with another open
        ' on that number.
        GetImageDir = ""
        FileOpen(1, conf1, OpenMode.Input)
        Input(1, GetImageDir)

        FileClose(1)


    End Function
    ''' <summary>
    ''' Lower-cases the key and returns the first matching CISUsers.Section. Literals written in
    ''' mixed case are lowered before comparing. Several keys share a member: "twsdyngissue" and
    ''' "twsdyeingreport" both give Reports_TwistDyingIssue, and "materialstock" and
    ''' "materialstockreport" both give MaterialStock. An unknown key returns the enum's default
    ''' value.
    ''' </summary>
    Public Function StringToSection(ByVal str As String) As CISUsers.Section
        str = str.ToLower
        If str = "dataentry" Then
            Return CISUsers.Section.DataEntry
        ElseIf str = "finisings" Then
            Return CISUsers.Section.Finisings
        ElseIf str = "reports" Then
            Return CISUsers.Section.Reports
        ElseIf str = "setup" Then
            Return CISUsers.Section.Setup
        ElseIf str = "openingentry" Then
            Return CISUsers.Section.OpeningEntry
        ElseIf str = "colorreader" Then
            Return CISUsers.Section.ColorReader
        ElseIf str = "ImageDesigner".ToLower Then
            Return CISUsers.Section.ImageDesigner
        ElseIf str = "Bankac".ToLower Then
            Return CISUsers.Section.Bankac
        ElseIf str = "RestoreBackup".ToLower Then
            Return CISUsers.Section.Restore
        ElseIf str = "openingentry" Then
            Return CISUsers.Section.OpeningEntry
        ElseIf str = "colorreader" Then
            Return CISUsers.Section.ColorReader
        ElseIf str = "configuration".ToLower Then
            Return CISUsers.Section.Configuration
        ElseIf str = "ordersheet".ToLower Then
            Return CISUsers.Section.OrderSheet
        ElseIf str = "MaterialsReq".ToLower Then
            Return CISUsers.Section.MaterialRequirment
        ElseIf str = "MaterialsOrder".ToLower Then
            Return CISUsers.Section.MaterialsOrder
        ElseIf str = "purchasematerial".ToLower Then
            Return CISUsers.Section.PurchaseMaterial
        ElseIf str = "Purchasecarpet".ToLower Then
            Return CISUsers.Section.PurchaseCarpet
        ElseIf str = "EditQultDisgn".ToLower Then
            Return CISUsers.Section.EditQultDisgn
        ElseIf str = "Issueorder".ToLower Then
            Return CISUsers.Section.IssueOrder
        ElseIf str = "CalculateMaterials".ToLower Then
            Return CISUsers.Section.CalculateMaterials
        ElseIf str = "Issuematerial".ToLower Then
            Return CISUsers.Section.IssueMaterials
        ElseIf str = "TwsDyngIssue".ToLower Then
            Return CISUsers.Section.Reports_TwistDyingIssue
        ElseIf str = "Contractorslist".ToLower Then
            Return CISUsers.Section.ContractorsList
        ElseIf str = "BuyerList".ToLower Then
            Return CISUsers.Section.BuyersList
        ElseIf str = "FinisherList".ToLower Then
            Return CISUsers.Section.FinisherList
        ElseIf str = "ReceiveCarpet".ToLower Then
            Return CISUsers.Section.ReceiveCarpet
        ElseIf str = "DebitCreditMaterial".ToLower Then
            Return CISUsers.Section.ReceiveMaterials
        ElseIf str = "Gatepass".ToLower Then
            Return CISUsers.Section.Gatepass
        ElseIf str = "TwstDyngReceive".ToLower Then
            Return CISUsers.Section.recive_TwistDingReciver
        ElseIf str = "PackingList".ToLower Then
            Return CISUsers.Section.PackingList
        ElseIf str = "Payment".ToLower Then
            Return CISUsers.Section.Payment
        ElseIf str = "AllOrders".ToLower Then
            Return CISUsers.Section.AllOrders
        ElseIf str = "AllIssuedOrders".ToLower Then
            Return CISUsers.Section.AllIssuedOrders
        ElseIf str = "NotRecived".ToLower Then
            Return CISUsers.Section.ReceiveStatus
        ElseIf str = "OrderSummery".ToLower Then
            Return CISUsers.Section.OrderSummery
        ElseIf str = "OrderIssueRec".ToLower Then
            Return CISUsers.Section.OrderIssueRec
        ElseIf str = "ProductionReport".ToLower Then
            Return CISUsers.Section.ProductionReport
        ElseIf str = "AllStock".ToLower Then
            Return CISUsers.Section.AllStock
        ElseIf str = "BuyerOrderStatus".ToLower Then
            Return CISUsers.Section.BuyerOrderStatus
        ElseIf str = "MaterialStock".ToLower Then
            Return CISUsers.Section.MaterialStock
        ElseIf str = "materialorderpur" Then
            Return CISUsers.Section.MaterialOrderPurch
        ElseIf str = "materialissuerec" Then
            Return CISUsers.Section.MaterialIssueReciv
        ElseIf str = "purchasematdetail" Then
            Return CISUsers.Section.PurchaseMateriald
        ElseIf str = "purchasematsum" Then
            Return CISUsers.Section.PurchaseMatsumm
        ElseIf str = "twsdyeingreport" Then
            Return CISUsers.Section.Reports_TwistDyingIssue
        ElseIf str = "exportcontreport" Then
            Return CISUsers.Section.WorkOrderStatus
        ElseIf str = "finishingstatus" Then
            Return CISUsers.Section.Finishing_status
        ElseIf str = "pobalreport" Then
            Return CISUsers.Section.PObal_Report
        ElseIf str = "printimage" Then
            Return CISUsers.Section.PrintImage
        ElseIf str = "finishingreport" Then
            Return CISUsers.Section.FinishingReport
        ElseIf str = "finishingbalance" Then
            Return CISUsers.Section.FinishingBalance
        ElseIf str = "bazarregister" Then
            Return CISUsers.Section.Bazar_Register_Report
        ElseIf str = "matconsumprep" Then
            Return CISUsers.Section.Mat_ConsumpReport
        ElseIf str = "packinglistreport" Then
            Return CISUsers.Section.Packinglist_report
        ElseIf str = "invoice" Then
            Return CISUsers.Section.Invoice_Prints
        ElseIf str = "paymentreport" Then
            Return CISUsers.Section.paymentr
        ElseIf str = "stockstatus" Then
            Return CISUsers.Section.Stockstatusr
        ElseIf str = "branchcreation" Then
            Return CISUsers.Section.Branch_Creation
        ElseIf str = "buyercreation" Then
            Return CISUsers.Section.Buyer_Creation
        ElseIf str = "contratcorscreation" Then
            Return CISUsers.Section.Contractors_Creation
        ElseIf str = "finisherscreation" Then
            Return CISUsers.Section.Finishers_Creation

        ElseIf str = "finishingrate" Then
            Return CISUsers.Section.FinishingRate
        ElseIf str = "finishinglist" Then
            Return CISUsers.Section.finishinglist
        ElseIf str = "contractorslistreport" Then
            Return CISUsers.Section.contractorsreportr
        ElseIf str = "buyerlistreport" Then
            Return CISUsers.Section.buyerlistr
        ElseIf str = "createcollection" Then
            Return CISUsers.Section.createcollection
        ElseIf str = "materialsettings" Then
            Return CISUsers.Section.materialsettings
        ElseIf str = "sizesettings" Then
            Return CISUsers.Section.sizesettings
        ElseIf str = "sizesettings1" Then
            Return CISUsers.Section.sizesettings1
        ElseIf str = "finishingtype" Then
            Return CISUsers.Section.finishingtypec
        ElseIf str = "finishingstock" Then
            Return CISUsers.Section.finishingstock
        ElseIf str = "weaversstock" Then
            Return CISUsers.Section.weaversstock
        ElseIf str = "materialstockreport" Then
            Return CISUsers.Section.MaterialStock
        ElseIf str = "dyeingstock" Then
            Return CISUsers.Section.dyeingstock
        ElseIf str = "carpetetockentry" Then
            Return CISUsers.Section.carpetetockentry
        ElseIf str = "userconfig" Then
            Return CISUsers.Section.userconfig
        ElseIf str = "programsetting" Then
            Return CISUsers.Section.programsetting
        ElseIf str = "backupoption" Then
            Return CISUsers.Section.backupoption
        ElseIf str = "networkoption" Then
            Return CISUsers.Section.networkoption
        ElseIf str = "users" Then
            Return CISUsers.Section.users
        ElseIf str = "administration" Then
            Return CISUsers.Section.administration
        ElseIf str = "startupsecurity" Then
            Return CISUsers.Section.startupsecurity

        End If
    End Function

    ''' <summary>
    ''' Does the same database choice as SetCompanyDbData but from its arguments, and rebuilds only
    ''' con. The globals isdefault and CompanyID and connections con1 to con5 are left as they were,
    ''' and an Open failure is swallowed.
    ''' </summary>
    Public Sub SetConnection(ByVal isDefaultCompany As String, ByVal compID As Integer)
        Dim db As String
        If isDefaultCompany = "Y" Then
            db = "Carpet"
        Else
            db = "Carpet_" & compID
        End If

        If con IsNot Nothing Then con.Close()
        con = New MySqlConnection
        con.ConnectionString = "database=" & db & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        Try
            con.Open()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The argument is lower-cased and matched exactly with IndexOf, so a name stored in the list
    ''' with capitals never matches.
    ''' </summary>
    Public Function IsCompanyExists(ByVal companyName As String) As Boolean
        Dim index As Integer = CompanyNameList.IndexOf(companyName.ToLower)
        If index > -1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Makes "Lac" plural in TextNumber output unless the word before it is "One". "Twenty One Lac"
    ''' stays singular, while "Two Lac" becomes "Two Lacs". Splitting on a single space keeps the
    ''' empty entries from doubled spaces, so rejoining preserves that spacing, and only the first
    ''' "Lac" is checked.
    ''' </summary>
    Public Function CheckForLakhs(ByVal num As String) As String
        Dim strPrev As String
        Dim strResult As String
        Dim words() As String
        Dim i As Integer
        Dim bIsFound As Boolean
        words = num.Split(" ")
        bIsFound = False
        For i = 0 To words.Length - 1
            If words(i) = "Lac" Then
                strPrev = words(i - 1)
                bIsFound = True
                Exit For
            End If
        Next
        If bIsFound Then
            If strPrev <> "One" Then
                words(i) = "Lacs"
            End If
        End If
        For i = 0 To words.Length - 1
            strResult = strResult & " " & words(i)
        Next
        Return Trim(strResult)
    End Function

    Public UserPermission As New CISUsers
    Public SHOW_KHAP_SIZE As Boolean = True
    Public IS_ADMIN As Boolean = True
    Public PROMPT_FOR_UID As Boolean = False
    Public AUTO_BACKUP As Boolean = False
    Public PRIMARY_BACKUP_LOCATION As String = "NA"
    Public SECONDARY_BACKUP_LOCATION As String = "NA"
    Public UserName As String = ""
    Public CompanyAddress1 As String
    Public StartBaleNo As Integer = 1
    Public con As MySqlConnection
    Public con1 As MySqlConnection
    Public con2 As MySqlConnection
    Public con3 As MySqlConnection
    Public con4 As MySqlConnection
    Public mysqlcon As MySqlConnection
    Public con5 As MySqlConnection
    ''' <summary>
    ''' Shown and used in backup names until ConnectToDatabase reads the default company row.
    ''' </summary>
    Public CompanyNam As String = "PelriVan"
    Public Buyer_update As Boolean = False
    Public OSNO_Bool As Boolean = False
    Public Buyer_Boolean As Boolean = False
    Public Buyer_bool As Boolean = False
    Public Finisher_update As Boolean = False
    Public BuyerOSNOBool As Boolean = False
    Public contractor_update As Boolean = False
    Public contractorFromIssue As Boolean = False
    Public contractordetail As Boolean = False
    Public wiz_osno As String = ""
    Public boolQUALITY As Boolean = False
    Public boolDESIGN As Boolean = False
    Public boolSIZE As Boolean = False
    ''' <summary>
    ''' Assigning False to a String stores the text "False", so these fields have to be compared as
    ''' strings.
    ''' </summary>
    Public mkbil As String = False
    Public mkbilFin As String = False
    Public gatpas As String = False
    Public finrep As String = False
    Public salrep As String = False
    Public sale_item As Integer = 0
    Public sale_itemprt As Integer = 0
    Public compgst As String = ""
    Public compmob As String = ""
    Public rept As String = ""
    Public compmail As String = ""
    Public comppersn As String = ""
    Public compadrs2 As String = ""
    Public prnt0 As String = False
    ''' <summary>
    ''' Written by calculateArea. cAREA holds the rounded value for display; rAREA holds the working
    ''' value and is skipped by the Piece and Pcs modes.
    ''' </summary>
    Public cAREA, rAREA, cLENGTH, cBREADTH As Decimal
    Public listWIZARD1 As New List(Of String)
    Public listWIZARD2 As New List(Of String)
    Public listWIZARD3 As New List(Of String)
    Public listWIZARD4 As New List(Of String)
    Public EnterStockTable As String
    Public tabWIZARD1 As String
    Public tabWIZARD2 As String
    Public tabWIZARD3 As String
    Public boolCOLOR As Boolean
    Public st As String
    Public adjustedSIZE As String
    Public lognam As String
    Public imagedir As String
    ''' <summary>
    ''' Set by CreateBackup just before use; nothing else in this module reads these two fields.
    ''' </summary>
    Private BackupAs As String
    Private backuploc As String
    Public user As String
    Public pwd As String
    Public AttachImage As Boolean
    Public config1 As String

    ''' <summary>
    ''' Error path of an Excel export: closes the workbook unsaved, quits Excel and releases the
    ''' application, the workbook and the sheets given, so no Excel is left running.
    ''' </summary>
    Public Sub quitExcel(ByVal app As Object, ByVal book As Object, ByVal ParamArray sheets() As Object)
        ' The calls are late-bound on Object, which needs Option Strict Off. Close(False) discards
        ' unsaved changes before Quit.
        book.Close(False)
        app.Quit()
        ' Releases the sheets first, then the workbook, then the application. A failed release is
        ' ignored so the remaining objects are still released.
        For Each obj As Object In sheets.Concat({book, app})
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            Catch ex As Exception
            End Try
        Next
        ' Forces a collection so any remaining runtime wrappers are finalised and Excel can exit.
        GC.Collect()
    End Sub

    ' A NULL or blank quantity, rate or VAT counts as 0, as the purchase edit form takes a blank VAT.
    Public Function LineValue(ByVal v As Object) As Decimal
        If IsDBNull(v) OrElse Trim(CStr(v)) = "" Then
            Return 0
        End If
        ' Only DBNull and blank text become 0; any other text that is not a number, such as "abc",
        ' makes CDec throw InvalidCastException.
        Return CDec(v)
    End Function

End Module
