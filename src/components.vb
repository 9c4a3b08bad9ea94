' Holds the program-wide state that forms read and write, and the helpers they share. The connect
' routines fill the company fields from the default row of the company table. The company-switch
' routines then rebuild the MySQL connection objects against either the "carpet" database or a
' "Carpet_<id>" database. The parsing helpers often return their results through module fields
' rather than return values: SeperateBales fills StartBale and EndBale, sendDateToDTP fills the
' three date parts, and calculateArea fills cLENGTH, cBREADTH, cAREA and usually rAREA. Callers
' must read those fields right after the call. The remaining helpers cover number-to-words in the
' lakh/crore scheme, small settings files under the startup folder, and mapping section names to
' CISUsers.Section values.
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports dbBR
Imports CIS757365722073657474696e67
Module components
    ''' <summary>
    ''' OLE DB connection built by connect against the medical_store.mdb file; connect leaves it
    ''' closed.
    ''' </summary>
    Public con11 As OleDbConnection
    ''' <summary>
    ''' Main MySQL connection. Only this one is opened by the connect and company-switch routines,
    ''' which close and replace it each time the company changes.
    ''' </summary>
    Public con As MySqlConnection
    ''' <summary>
    ''' con1 to con5 get the same connection string as con whenever it is rebuilt, but are never
    ''' opened here; callers must open them.
    ''' </summary>
    Public con1 As MySqlConnection
    Public con2 As MySqlConnection
    Public con3 As MySqlConnection
    Public con4 As MySqlConnection
    Public mysqlcon As MySqlConnection
    Public con5 As MySqlConnection
    ''' <summary>
    ''' con6 is set only by the two ConnectToDatabase routines, so switching company leaves it on
    ''' the "carpet" database.
    ''' </summary>
    Public con6 As MySqlConnection
    ''' <summary>
    ''' ConnectToDatabase2 overwrites this with "localhost", while ConnectToDatabase uses whatever
    ''' was assigned before it runs.
    ''' </summary>
    Public ServerAddress As String
    ''' <summary>
    ''' Output fields: SeperateBales writes StartBale and EndBale; sendDateToDTP writes the three
    ''' date parts.
    ''' </summary>
    Public StartBale, EndBale, strDATE, strMONTH, strYEAR As String
    Public boolQUALITY As Boolean = False, boolDESIGN As Boolean = False, boolSIZE As Boolean = False
    Public benam As String
    Public Mtrrd As Boolean = False, gstprnt As Boolean = False
    Public tabWIZARD1, tabWIZARD2, tabWIZARD3 As String
    Public wiz_osno As String, boolCOLOR As Boolean
    Public bCode As String, allOsno, allDate, allTqnt, allIsuqnt, allLen, allBale, allDd As String, isdefault As String
    Public purnam, purchno, phno, gst As String
    Public AttachImage As Boolean
    Public st, adjustedSIZE As String
    Public imagedir As String, config1 As String
    Public Aq, Ad, Ac As String
    Public PriNT_Val As String

    Public nm As String
    Public Buyer_Id As String
    Public Buyer_Code As String
    Public Buyer_Cod As String
    Public Finisher_Id As String
    Public Buyer_OSNO As String
    Public Tot_pcs As Integer
    Public size_setting As String
    Public lognam As String = ""
    Public user As String
    Public pwd As String
    Public Contractor_Id As String
    Public contractorIdIssue As String
    Public contractor_IDdetails As String
    Public IsOrderSaveToAllCompanies As Boolean
    Public sale_itemprt As Integer = 0
    ''' <summary>
    ''' Output fields of calculateArea. cAREA is the rounded area; cLENGTH and cBREADTH are the
    ''' combined length and breadth values used in the formula.
    ''' </summary>
    Public cAREA, rAREA, cLENGTH, cBREADTH As Decimal
    Public ord_no As String = ""
    Public prntdgn As Integer = 0
    Public cmbosn As String = ""
    Public cmbqlt As String = "", cmbdsgn As String = "", cmbcolr As String = "", cmbssiz As String = ""
    ''' <summary>
    ''' These flags are Strings, so assigning False stores the text "False" and any test on them
    ''' compares text.
    ''' </summary>
    Public prnt0 As String = False
    Public mkbil As String = False
    Public dbtnot As String = False
    Public mkbilFin As String = False
    Public gatpas As String = False
    Public finrep As String = False
    Public salrep As String = False
    Public compgst As String = ""
    Public compmob As String = ""
    Public compmail As String = ""
    Public comppersn As String = ""
    Public compadrs2 As String = ""
    Public EnterStockTable As String
    ''' <summary>
    ''' Stays -1 until ConnectToDatabase2 reads a default company row. It is used with isdefault to
    ''' build a "Carpet_" database name.
    ''' </summary>
    Public CompanyID As Integer = -1, bazar As Integer = 0, sale_item As Integer = 0
    Public IS_ADMIN As Boolean = True
    Public PROMPT_FOR_UID As Boolean = False
    Public AUTO_BACKUP As Boolean = False
    Public PRIMARY_BACKUP_LOCATION As String = "NA"
    Public SECONDARY_BACKUP_LOCATION As String = "NA"
    Public UserName As String = ""
    Public imgnm As Integer = 0
    Public Buyer_update As Boolean = False
    Public PONO_IMP As Boolean = False
    Public Buyer_bool As Boolean = False
    Public Buyer_Boolean As Boolean = False
    Public OSNO_Bool As Boolean = False
    Public chkdtel As Integer = 0
    Public Finisher_update As Boolean = False
    Public BuyerOSNOBool As Boolean = False
    Public contractor_update As Boolean = False
    Public contractorFromIssue As Boolean = False
    Public contractordetail As Boolean = False
    Public CarpetName As String = "Carpet No."
    Public Invoice_in_IssueMaterial As String = "Bill No."
    Public POName As String = "Order.No."
    Public OSName As String = "Merchant"
    Public isOSName As Boolean = True
    ''' <summary>
    ''' Parallel lists filled together by ConnectToDatabase2: the same index gives a company's id,
    ''' its lower-cased name and its isdefault flag.
    ''' </summary>
    Public CompanyIDList As New List(Of Integer)
    Public CompanyNameList As New List(Of String)
    Public IsDefaultList As New List(Of String)
    Public rbutn As Integer = 0
    Public SHOW_KHAP_SIZE As Boolean = True
    Public listWIZARD1 As New List(Of String)
    Public listWIZARD2 As New List(Of String)
    Public listWIZARD3 As New List(Of String)
    Public listWIZARD4 As New List(Of String)
    Public config As String = ""
    Public onlin As String = False
    Public prntt As Integer = 0
    ''' <summary>
    ''' Placeholders shown on the print form until a default company row is read.
    ''' </summary>
    Public CompanyNam As String = "Sample Company"
    Public CompanyYear As String = " 2023-24"
    Public CompanyAddress1 As String = " Sample City"
    Public UserPermission As New CISUsers
    Public slp As String = ""
    Public StartBaleNo As Integer = 1

    ''' <summary>
    ''' Plain product of quantity and rate in Decimal, so 2.5 and 40 give 100.0 with no rounding.
    ''' </summary>
    Public Function calculate_amount(ByVal qnty As Decimal, ByVal rate As Decimal) As Decimal
        Dim amount1 As Decimal = 0
        amount1 = qnty * rate ' ' func==> calculate The amount
        Return amount1
    End Function
    ''' <summary>
    ''' Module-private; CreateBackup rebuilds both on every call.
    ''' </summary>
    Dim BackupAs As String
    Dim backuploc As String
    ''' <summary>
    ''' Builds a folder path under the startup folder, plus a name made from today's date (format
    ''' d_M_yyyy, no leading zeros), the company name and the year. It then hands both to the dbBR
    ''' backup object with the current main connection.
    ''' </summary>
    Sub CreateBackup()
        Dim obj As dbBR.dbBR = New dbBR.dbBR() ' Create An Object Of The Backup Class
        backuploc = Application.StartupPath & "\DataBackup\"
        BackupAs = "Backup_" & Format(Date.Today, "d_M_yyyy") & " - " & CompanyNam & " - " & CompanyYear ' Automaically Generates the Backup Name
        If Trim(backuploc).Length = 0 Then
            MsgBox("No backup path defined!", MsgBoxStyle.Information)
        ElseIf Trim(BackupAs).Length = 0 Then
            MsgBox("No backup name defined!", MsgBoxStyle.Information)
        Else
            ' Creates the DataBackup folder on first use so the backup object is given an existing
            ' location.
            If My.Computer.FileSystem.DirectoryExists(backuploc) = False Then
                MkDir(backuploc)
            End If
            ' The backup uses con, so it covers whichever database con was last pointed at by a
            ' company switch.
            obj.DatabaseConnection = con
            obj.BackupLocation = backuploc
            obj.BackupName = BackupAs
            obj.StartBackup() ' Start The Backup
        End If
    End Sub
    ''' <summary>
    ''' Appends a timestamp line with the function and section, the log text and a separator line to
    ''' data\error.log. It uses file number 1 like the other file helpers here, so it must not run
    ''' while one of them holds that number open.
    ''' </summary>
    Function WriteLog(ByVal log As String, ByVal functionName As String, ByVal section As String)
        FileOpen(1, Application.StartupPath & "\data\error.log", OpenMode.Append)
        EOF(1)
        ' WriteLine writes each value as a quoted field, so every log line appears inside quotes.
        WriteLine(1, New Object() {DateTime.Now.ToString & " " & functionName & " " + section})
        WriteLine(1, New Object() {log})
        WriteLine(1, New Object() {"************************************************************************"})
        FileClose(1)
    End Function
    ''' <summary>
    ''' Reads the first value of data\dataconfig.ini into config and uses it as the folder that
    ''' holds medical_store.mdb. Either failure ends the whole process through End.
    ''' </summary>
    Public Function connect() As Boolean
        Try
            ' Input reads only the first comma- or line-delimited value, so only that part of the
            ' file becomes config.
            FileOpen(1, Application.StartupPath + "\data\dataconfig.ini", OpenMode.Input)
            Input(1, config)
            FileClose(1)
        Catch ex As Exception
            MsgBox("Data Configuration File Error! Program Terminated " & Err.Description)
            End
        End Try
        ' config is joined directly to the file name, so it must end with a path separator;
        ' "D:\data\" gives Data Source=D:\data\medical_store.mdb.
        Dim dbstr As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & config & "medical_store.mdb"
        Try
            con11 = New OleDbConnection
            con11.ConnectionString = dbstr
            ' The opened connection is then closed and replaced by a new, closed one with the same
            ' string, so this open only proves the file can be reached.
            con11.Open()
            con11.Close()
            con11 = New OleDbConnection
            con11.ConnectionString = dbstr
        Catch ex As Exception
            MsgBox("Failed To Connect With Database. Make Sure That Server Is Running or Database Path Is Correct!")
            End
        End Try
    End Function
    ''' <summary>
    ''' Same switch as SetCompanyDbData, but a failed open shows a message. The database is "Carpet"
    ''' when isdefault is "Y", otherwise "Carpet_" plus CompanyID, so CompanyID 3 gives Carpet_3.
    ''' </summary>
    Public Sub SetCompanyDbData2()
        Dim strCnctName As String
        If isdefault = "Y" Then
            strCnctName = "Carpet"
        Else
            strCnctName = "Carpet_" + CStr(CompanyID)
        End If
        ' Closes the old main connection before it is replaced, so its server session is not left
        ' open.
        If con IsNot Nothing Then con.Close()
        con = New MySqlConnection
        con.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con1 = New MySqlConnection
        con1.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection
        con4.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection
        con5.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        Try
            con.Open()
            ' Runs only after the open succeeds, so on failure the print-form labels keep the
            ' previous company's text.
            SetCompanyName()
        Catch ex As Exception
            MsgBox("Unable To Connect To The Local Server!", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Maps a command word, compared case-sensitively, to a modal form. Unknown words do nothing.
    ''' </summary>
    Public Sub ProcessCommand(ByVal Command As String, ByVal controlForm As Form)
        If Command = "ordersheet" Then
            Dim obj = New ordersheet
            ' ShowDialog blocks until the form closes, so Focus runs only afterwards.
            obj.ShowDialog()
            obj.Focus()
        End If
        If Command = "VendorOrderSheet" Then
            Dim obj = New Issueorder2
            obj.ShowDialog()
            obj.Focus()
        End If
        If Command = "Map_Details" Then
            Dim obj = New Map_Details
            obj.ShowDialog()
            obj.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Connects to the fixed host "localhost", loads the default company's fields and the full
    ''' company list, then points con through con6 at the "carpet" database and opens con. The
    ''' result is never assigned, so callers always get False.
    ''' </summary>
    Public Function ConnectToDatabase2() As Boolean
        ServerAddress = "localhost"
        mysqlcon = New MySqlConnection
        mysqlcon.ConnectionString = "database=mysql; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        ' This open is outside any Try, so a server that cannot be reached raises the error to the
        ' caller.
        mysqlcon.Open()
        Dim Query As String
        Dim Command As MySqlCommand
        Dim Reader As MySqlDataReader
        ' Columns 0, 1 and 11 are read by position, so the company table's column order must stay
        ' fixed. If several rows are marked default, the last one read wins.
        Query = "select * from company where isdefault='Y'"
        Command = New MySqlCommand(Query, mysqlcon)
        Try
            Reader = Command.ExecuteReader
            While Reader.Read
                CompanyNam = Reader.GetValue(0)
                CompanyAddress1 = Reader.GetValue(1)
                CompanyYear = Reader.GetValue(11)
                isdefault = "Y"
                ' A DBNull in id, mobile, email or gstno makes these assignments throw. The empty
                ' Catch then also skips filling the company lists.
                CompanyID = Reader("id")
                compmob = Reader("mobile")
                compmail = Reader("email")
                compgst = Reader("gstno")
                SetCompanyName()
            End While
            Reader.Close()
            ' Every company, for the code that repeats a change in each company's database.
            CompanyIDList.Clear() : CompanyNameList.Clear() : IsDefaultList.Clear()
            Reader = New MySqlCommand("select id, name, isdefault from company", mysqlcon).ExecuteReader
            While Reader.Read
                CompanyIDList.Add(Reader.GetValue(0))
                ' Names are stored lower-cased so IsCompanyExists can match without regard to
                ' case.
                CompanyNameList.Add(LCase(Reader.GetString(1)))
                IsDefaultList.Add(Reader.GetString(2))
            End While
            Reader.Close()
        Catch ex As Exception

        End Try
        Dim databaseDirectory As Object = Application.StartupPath & "\database"
        'Starting Dbconnectivity 
        Dim contxt As String
        ' Always "carpet" here whatever the default company is; choosing another company's
        ' database is left to SetCompanyDbData or SetConnection.
        con = New MySqlConnection
        contxt = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        con.ConnectionString = contxt
        con1 = New MySqlConnection
        con1.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection
        con4.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection
        con5.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con6 = New MySqlConnection
        con6.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        ' A failed open is swallowed, so callers find con still closed.
        Try
            con.Open()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same flow as ConnectToDatabase2, but it keeps the ServerAddress set by the caller. It reads
    ''' only the name, address and year, and leaves isdefault, CompanyID and the company lists
    ''' untouched. The result is never assigned, so it is False.
    ''' </summary>
    Public Function ConnectToDatabase() As Boolean
        ServerAddress = ServerAddress
        mysqlcon = New MySqlConnection
        mysqlcon.ConnectionString = "database=mysql; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        mysqlcon.Open()
        Dim Query As String
        Dim Command As MySqlCommand
        Dim Reader As MySqlDataReader
        Query = "select * from company where isdefault='Y'"
        Command = New MySqlCommand(Query, mysqlcon)
        Try
            Reader = Command.ExecuteReader
            While Reader.Read
                CompanyNam = Reader.GetValue(0)
                CompanyAddress1 = Reader.GetValue(1)
                CompanyYear = Reader.GetValue(11)
                SetCompanyName()
            End While
            Reader.Close()
        Catch ex As Exception

        End Try
        Dim databaseDirectory As Object = Application.StartupPath & "\database"
        'Starting Dbconnectivity 
        Dim contxt As String
        con = New MySqlConnection
        contxt = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        con.ConnectionString = contxt
        con1 = New MySqlConnection
        con1.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection
        con4.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection
        con5.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con6 = New MySqlConnection
        con6.ConnectionString = "database=carpet; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        Try
            con.Open()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Silent version of SetCompanyDbData2: a failed open leaves con closed with no message and the
    ''' labels unchanged.
    ''' </summary>
    Public Sub SetCompanyDbData()
        Dim strCnctName As String
        If isdefault = "Y" Then
            strCnctName = "Carpet"
        Else
            strCnctName = "Carpet_" + CStr(CompanyID)
        End If
        If con IsNot Nothing Then con.Close()
        con = New MySqlConnection
        con.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con1 = New MySqlConnection
        con1.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con2 = New MySqlConnection
        con2.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con3 = New MySqlConnection
        con3.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con4 = New MySqlConnection
        con4.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"

        con5 = New MySqlConnection
        con5.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        Try
            con.Open()
            SetCompanyName()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current company name, address and year onto the prntrec form's labels. Each
    ''' connect and switch routine calls it, so the labels track the selected company.
    ''' </summary>
    Public Sub SetCompanyName()
        prntrec.lblCompanyName.Text = CompanyNam
        prntrec.lblCompanyAddress.Text = CompanyAddress1
        prntrec.lblyear.Text = CompanyYear
    End Sub
    ''' <summary>
    ''' Finds the first "x" or "X", trims both sides and rejoins them with "X", so "12 x 9" becomes
    ''' "12X9". Only that first mark is used, so "5x6x7" gives "5X6x7". Text without x is returned
    ''' unchanged.
    ''' </summary>
    Public Function ValidateSize(ByVal strSize As String) As String
        Dim n As Integer
        Dim w, h As String
        Dim boolRes As Boolean = False
        For n = 1 To strSize.Length
            If Mid(strSize, n, 1) = "x" Or Mid(strSize, n, 1) = "X" Then
                w = Trim(Mid(strSize, 1, n - 1))
                h = Trim(Mid(strSize, n + 1))
                boolRes = True
                Exit For
            End If
        Next n
        If boolRes = True Then
            Return w & "X" & h
        Else
            Return strSize
        End If
    End Function
    ''' <summary>
    ''' Splits at the first hyphen into StartBale and EndBale without trimming, so "10-25" gives
    ''' "10" and "25". With no hyphen both get the whole text. The result is left at its default
    ''' False; callers read the two fields.
    ''' </summary>
    Public Function SeperateBales(ByVal strBales As String) As Boolean
        Dim n As Integer
        Dim boolRes As Boolean = False
        For n = 1 To strBales.Length
            If Mid(strBales, n, 1) = "-" Then
                StartBale = Mid(strBales, 1, n - 1)
                EndBale = Mid(strBales, n + 1)
                boolRes = True
                Exit For
            End If
        Next n
        If Not boolRes Then
            StartBale = strBales
            EndBale = strBales
        End If
    End Function
    ''' <summary>
    ''' Steps Opacity from 1.0 down to 0.1 in ten steps with 10 ms pauses, blocking the calling
    ''' thread about 100 ms, then closes the form.
    ''' </summary>
    Public Function FadeClose(ByVal frmForm As Form) As Boolean
        Dim i As Short = 1
        i = 10
        Do While i >= 1
            frmForm.Opacity = i / 10
            System.Threading.Thread.Sleep(10)
            i = i - 1
        Loop
        frmForm.Close()
    End Function
    ''' <summary>
    ''' Same fade as FadeClose without closing, so the form is left at 0.1 opacity.
    ''' </summary>
    Public Function FadeOut(ByVal frmForm As Form) As Boolean
        Dim i As Short = 1
        i = 10
        Do While i >= 1
            frmForm.Opacity = i / 10
            System.Threading.Thread.Sleep(10)
            i = i - 1
        Loop
    End Function
    ''' <summary>
    ''' Splits on "/" and assigns the first, second and third parts in order. Text with fewer than
    ''' two slashes throws an index error.
    ''' </summary>
    Public Function sendDateToDTP(ByVal dtpDat As String) As Boolean
        Dim DateArr As String() = dtpDat.Split("/")
        strDATE = DateArr(0)
        strMONTH = DateArr(1)
        strYEAR = DateArr(2)
    End Function
    ''' <summary>
    ''' Parses "feet.inch X feet.inch" (separator x, X or *) and applies the formula named by
    ''' calculatein, writing the module output fields. It returns True after a result and also after
    ''' the extra-space and format-error messages. It returns False when the first character is not
    ''' a digit, when a round value fails, or when calculatein matches no branch, which leaves the
    ''' outputs as they were.
    ''' </summary>
    Public Function calculateArea(ByVal value As String, ByVal calculatein As String) As Boolean
        Dim n, m As Integer
        Dim i, j As Decimal
        Dim strLength, strBreadth As String
        Dim strLengthFeet, strLengthInch As String
        Dim strBreadthFeet, strBreadthInch As String
        Dim firstDigit As Integer
        Try
            ' Converting the first character to Integer throws for a non-digit or an empty value,
            ' which is how non-numeric input is rejected.
            firstDigit = Mid(value, 1, 1) ' ' Check Whether The Value Is Numeric
        Catch ex As Exception
            calculateArea = False
            Exit Function
        End Try
        ' The whole value is taken as a diameter: 3.14 × (d/2)² / 10000 to three places, so 200
        ' gives 3.140. A bad value shows a message and falls through to return False.
        If calculatein = "Meter, Round" Then
            Try
                cAREA = Format((3.14 * ((value / 2) ^ 2) / 10000), "0.000")  ' ' Area of Round
                rAREA = cAREA
                Return True
            Catch ex As Exception
                MsgBox("Vale Entered In Incorrect Format", MsgBoxStyle.Critical, "Format Error")
            End Try
            Exit Function
        End If
        If calculatein = "Round" Then
            Try
                cAREA = Format((3.14 * ((value / 2) ^ 2) / 10000), "0.000")  ' ' Area of Round
                rAREA = cAREA
                Return True
            Catch ex As Exception
                MsgBox("Vale Entered In Incorrect Format", MsgBoxStyle.Critical, "Format Error")
            End Try
            Exit Function
        End If
        strLength = "" ' ' if length is in meter
        strBreadth = ""
        strLengthFeet = ""
        strLengthInch = "" ' find out for feet length if length is in feet(Goje)
        strBreadthFeet = ""
        strBreadthInch = ""
        Dim strDetect As String = value
        Dim inBreadth As Integer = 0  ' ' Set All the deafult values
        Dim inInch As Integer = 0
        Dim skip As Integer = 0
        Dim tot As Integer = strDetect.Length
        For m = 1 To tot
            ' Mid past the end returns "", so the last character never triggers this. Two spaces
            ' in a row stop with a message and return True, leaving the outputs unchanged.
            If Mid(strDetect, m, 1) = " " And Mid(strDetect, m + 1, 1) = " " Then  ' ' if user gives two space
                MsgBox("Please remove extra spaces!")
                Return True
            End If
            ' A separator switches collection to the breadth and resets inInch, so the breadth
            ' starts again in its whole part.
            If Mid(strDetect, m, 1) = "x" Or Mid(strDetect, m, 1) = "X" Or Mid(strDetect, m, 1) = "*" Then
                inBreadth = 1
                inInch = 0
            Else
                If inBreadth = 0 Then  ' ' Extract Feeet And inch From Length Values
                    ' The first dot moves the length into its inch part. Later characters, spaces
                    ' included, are appended to strLengthInch until the separator.
                    If Mid(strDetect, m, 1) = "." Then
                        inInch = 1
                        GoTo rnl
                    End If
                    If inInch = 0 Then
                        strLengthFeet = strLengthFeet + Mid(strDetect, m, 1)
                    End If
                    If inInch = 1 Then
                        strLengthInch = strLengthInch + Mid(strDetect, m, 1)
                    End If
                End If
                If inBreadth = 1 Then ' ' Extract feet And Inch From Breadth Values
                    If Mid(strDetect, m, 1) = "." Then
                        inInch = 1
                    Else
                        If inInch = 0 Then
                            strBreadthFeet = strBreadthFeet + Mid(strDetect, m, 1)
                        End If
                        If inInch = 1 Then
                            strBreadthInch = strBreadthInch + Mid(strDetect, m, 1)
                        End If
                    End If
                End If
            End If
rnl:
        Next m
        ' Empty parts become "0", so "5X8" is read as 5.0 by 8.0.
        If strLengthInch = "" Then strLengthInch = "0"
        If strBreadthInch = "" Then strBreadthInch = "0"
        If strLengthFeet = "" Then strLengthFeet = "0"
        If strBreadthFeet = "" Then strBreadthFeet = "0"
        Try
            ' Whole parts are feet ×12 plus the inch part, then converted to centimetres;
            ' "5.6X8.0" gives 66 and 96 inches, 167.64 × 243.84 / 10000 = 4.0877, rounded to 4.09.
            If calculatein = "All in Meter" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i * 2.54
                cBREADTH = j * 2.54
                cAREA = (cLENGTH * cBREADTH) / 10000
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "MeterGaj" Then
                i = Int(strLengthInch)
                i = i + Int(strLengthFeet)
                j = Int(strBreadthInch)
                j = j + Int(strBreadthFeet)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 10000
                cAREA = cAREA * 1.196
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "Meter" Then
                i = Int(strLengthInch)
                i = i + Int(strLengthFeet)
                j = Int(strBreadthInch)
                j = j + Int(strBreadthFeet)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 10000
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "M" Then
                i = Int(strLengthInch)
                i = i + Int(strLengthFeet)
                j = Int(strBreadthInch)
                j = j + Int(strBreadthFeet)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 10000
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "Meterrd" Then
                i = Int(strLengthInch)
                i = i + Int(strLengthFeet)
                j = Int(strBreadthInch)
                j = j + Int(strBreadthFeet)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 10000
                rAREA = cAREA
                If Mtrrd = True Then
                    cAREA = Format(cAREA, "0.00")
                    Return True
                Else
                    ' The two-place area is split at the dot, and the fraction is integer-divided
                    ' by 100. A two-digit fraction is at most 99, so 7.58 becomes "7.0": rAREA
                    ' gets that text and cAREA its two-place form 7.00.
                    cAREA = Format(cAREA, "0.00")
                    Dim ars As String = cAREA
                    Dim ln As Integer = Len(ars)
                    Dim boolDot As Boolean = False
                    Dim nm0, dm1 As String
                    nm0 = ""
                    dm1 = ""
                    For n = 1 To ln
                        If Mid(ars, n, 1) = "." Then
                            boolDot = True
                            GoTo lp
                        End If
                        If boolDot = True Then nm0 = nm0 + Mid(ars, n, 1)
                        If boolDot = False Then dm1 = dm1 + Mid(ars, n, 1)
lp:
                    Next n
                    If nm0 = "" Then nm0 = "00"
                    If dm1 = "" Then dm1 = "0"
                    Dim nm01, Nm11 As Integer
                    nm01 = nm0
                    Nm11 = nm01 \ 100
                    Nm11 = Format(Nm11, "0")
                    Dim strm As String
                    strm = dm1 & "." & Nm11
                    rAREA = strm
                    cAREA = Format(rAREA, "0.00")
                    Return True
                End If
            ElseIf calculatein = "Feet" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 144
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "F" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 144
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "Piece" Then
                cAREA = 1
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "Inch" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 186623.33
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "I" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 186623.33
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            ElseIf calculatein = "Yard" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                Return True
            ElseIf calculatein = "Y " Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                Return True
            ElseIf calculatein = "Yard2" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                rAREA = cAREA
                Dim a1 As String = Format(cAREA, "0.00")
                Dim areaLen As Integer = Len(a1)
                Dim fgh As Boolean = False
                Dim p1, p2 As String
                p1 = ""
                p2 = ""
                cAREA = Format(rAREA, "0.000")
                Return True
            ElseIf calculatein = "Y" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                Return True
            ElseIf calculatein = "Yardnm" Then
                i = Int(strLengthInch)
                i = i + (Int(strLengthFeet) * 12)
                j = Int(strBreadthInch)
                j = j + (Int(strBreadthFeet) * 12)
                cLENGTH = i
                cBREADTH = j
                cAREA = Format((cLENGTH * cBREADTH) / 1296, "0.00")
                rAREA = cAREA
                Dim dF As String = Format(cAREA, "0.00")
                Dim areaLen As Integer = Len(dF)
                Dim boolDot As Boolean = False
                Dim p1, p2 As String
                p1 = ""
                p2 = ""
                For p = 1 To areaLen
                    If Mid(dF, p, 1) = "." Then
                        boolDot = True
                        GoTo rp
                    End If
                    If boolDot = True Then
                        p1 = p1 + Mid(dF, p, 1)
                    End If
                    If boolDot = False Then
                        p2 = p2 + Mid(dF, p, 1)
                    End If
rp:
                Next p
                If p1 = "" Then p1 = "00"
                If p2 = "" Then p2 = "0"
                Dim p01, p11 As Integer
                p01 = p1
                p11 = (p01 * 100) \ 625
                p11 = Format(p11, "0")
                Dim pstrm As String
                pstrm = p2 & "." & p11
                Dim strm1 As String
                strm1 = Format(p11 * 625, "0000")
                Dim kjh As String = ""
                rAREA = p2 + "." + strm1
                cAREA = Format(rAREA, "0.00")
                Return True
            ElseIf calculatein = "Meter Cm" Then
                i = Int(strLengthInch)
                i = i + Int(strLengthFeet)
                j = Int(strBreadthInch)
                j = j + Int(strBreadthFeet)
                cLENGTH = i
                cBREADTH = j
                cAREA = (cLENGTH * cBREADTH) / 10000
                cAREA = Format(cAREA, "0.00")
                rAREA = cAREA
                Return True
            End If
        Catch ex As Exception
            MsgBox("Value entered is in incorrect format! Enter feet.inch X feet.inch format. " + ex.Message)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Returns True when Date1 is not later than Date2, comparing the year first. Within the same
    ''' year the second field is compared, and the first field only breaks a tie. A later Date1 year
    ''' exits with the default False.
    ''' </summary>
    Public Function CheckGreaterMonth(ByVal Date1 As String, ByVal Date2 As String) As Boolean
        Dim m1 As Integer = 0
        Dim d1 As Integer = 0
        Dim y1 As Integer = 0
        Dim k1 As Integer
        ' Fields are cut by position according to length. Length 8 means single-digit first and
        ' second fields; length 10 means two digits each. Any other length except 9 leaves all
        ' three at 0.
        If Date1.Length = 8 Then
            m1 = Mid(Date1, 1, 1)
            d1 = Mid(Date1, 3, 1)
            y1 = Mid(Date1, 5)
        End If
        If Date1.Length = 10 Then
            m1 = Mid(Date1, 1, 2)
            d1 = Mid(Date1, 4, 2)
            y1 = Mid(Date1, 7)
        End If
        ' At length 9 the position of the first "/" or "-" decides which field has one digit:
        ' position 2 means a one-digit first field, position 3 a one-digit second field.
        If Date1.Length = 9 Then
            Dim n As Integer
            For n = 1 To Date1.Length
                If Mid(Date1, n, 1) = "/" Or (Mid(Date1, n, 1) = "-") Then
                    k1 = n
                    Exit For
                End If
            Next n
            If k1 = 2 Then
                m1 = Mid(Date1, 1, 1)
                d1 = Mid(Date1, 3, 2)
                y1 = Mid(Date1, 6)
            End If
            If k1 = 3 Then
                m1 = Mid(Date1, 1, 2)
                d1 = Mid(Date1, 4, 1)
                y1 = Mid(Date1, 6)
            End If
        End If


        'Second Date Calculating

        Dim m2 As Integer = 0
        Dim d2 As Integer = 0
        Dim y2 As Integer = 0
        Dim k2 As Integer
        If Date2.Length = 8 Then
            m2 = Mid(Date2, 1, 1)
            d2 = Mid(Date2, 3, 1)
            y2 = Mid(Date2, 5)
        End If
        If Date2.Length = 10 Then
            m2 = Mid(Date2, 1, 2)
            d2 = Mid(Date2, 4, 2)
            y2 = Mid(Date2, 7)
        End If
        ' Same length rules as for Date1.
        If Date2.Length = 9 Then
            Dim n As Integer
            For n = 1 To Date2.Length
                If Mid(Date2, n, 1) = "/" Or (Mid(Date2, n, 1) = "-") Then
                    k2 = n
                    Exit For
                End If
            Next n
            If k2 = 2 Then
                m2 = Mid(Date2, 1, 1)
                d2 = Mid(Date2, 3, 2)
                y2 = Mid(Date2, 6)
            End If
            If k2 = 3 Then
                m2 = Mid(Date2, 1, 2)
                d2 = Mid(Date2, 4, 1)
                y2 = Mid(Date2, 6)
            End If
        End If
        If y1 = y2 Then
            If d1 = d2 Then
                If m1 <= m2 Then
                    CheckGreaterMonth = True
                Else
                    CheckGreaterMonth = False
                End If
            ElseIf d1 < d2 Then
                CheckGreaterMonth = True
            Else
                CheckGreaterMonth = False
            End If
        Else
            If y1 < y2 Then
                CheckGreaterMonth = True
            Else
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Swaps the first two slash-separated fields in place through ByRef and trims each field, so
    ''' "a/b/c" becomes "b/a/c". With fewer than two slashes the untouched fields stay "#".
    ''' </summary>
    Public Function CustomToShortDate(ByRef strDate1 As String) As Boolean
        Dim strMonth As String = "#"
        Dim n1 As Integer
        Dim strDay As String = "#"
        Dim n2 As Integer
        Dim strYear As String = "#"
        n2 = 0
        ' Stops one short of the end, so a slash in the last position is never used as a
        ' separator.
        For n1 = 1 To strDate1.Length - 1
            If Mid(strDate1, n1, 1) = "/" Then
                If strMonth = "#" Then
                    strMonth = Trim(Mid(strDate1, 1, n1 - 1))
                    n2 = n1 + 1
                Else
                    If strDay = "#" Then
                        strDay = Trim(Mid(strDate1, n2, n1 - n2))
                        strYear = Trim(Mid(strDate1, n1 + 1))
                        Exit For
                    End If
                End If
            End If
        Next n1
        strDate1 = strDay + "/" + strMonth + "/" + strYear
    End Function
    ''' <summary>
    ''' Swaps the first two fields of each text, then parses it with the current culture's rules. It
    ''' returns True when the first date is the same or later. Text that does not parse throws to
    ''' the caller.
    ''' </summary>
    Public Function IsDateGreater(ByVal strFirstDate As String, ByVal strSecondDate As String) As Boolean
        CustomToShortDate(strFirstDate)
        ' The ToShortDateString round trip drops any time part, so only calendar days are
        ' compared.
        Dim dtFirstDate As Date = Date.Parse(strFirstDate).ToShortDateString
        CustomToShortDate(strSecondDate)
        Dim dtSecondDate As Date = Date.Parse(strSecondDate).ToShortDateString
        Select Case dtFirstDate
            Case Is >= dtSecondDate
                Return True
            Case Is < dtSecondDate
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Uses the last character of the number's text as a digit and returns its word, so 47 gives
    ''' "Seven". A 0 leaves the result Nothing, which VB treats as equal to "" and joins as empty
    ''' text.
    ''' </summary>
    Public Function RetStrSingle(ByVal n As Double) As String
        Dim x As Double
        Dim n1, n2 As String
        If IsDBNull(n) Then
        Else
            x = Right(n, 1)
            Select Case x
                Case 1
                    n1 = "One"
                Case 2
                    n1 = "Two"
                Case 3
                    n1 = "Three"
                Case 4
                    n1 = "Four"
                Case 5
                    n1 = "Five"
                Case 6
                    n1 = "Six"
                Case 7
                    n1 = "Seven"
                Case 8
                    n1 = "Eight"
                Case 9
                    n1 = "Nine"
            End Select
            RetStrSingle = n1
        End If
    End Function
    ''' <summary>
    ''' Tens word for a digit from 2 to 9. Other values return Nothing.
    ''' </summary>
    Public Function RetStrSecond(ByVal n As Double) As String
        Dim n1 As String
        Select Case n
            Case 2
                n1 = "Twenty"
            Case 3
                n1 = "Thirty"
            Case 4
                n1 = "Forty"
            Case 5
                n1 = "Fifty"
            Case 6
                n1 = "Sixty"
            Case 7
                n1 = "Seventy"
            Case 8
                n1 = "Eighty"
            Case 9
                n1 = "Ninety"
        End Select
        RetStrSecond = n1
    End Function
    ''' <summary>
    ''' Words for 0 to 99, built in Indian style. 10 to 20 use the fixed words, 0 gives "", and
    ''' other values join a tens word and a ones word: 47 gives 47 − 7 = 40, then 4, then "Forty
    ''' Seven".
    ''' </summary>
    Public Function RetStrTwo(ByVal n As Double) As String
        Dim n1, n1f, n2 As String
        Dim x, a As Double
        Dim nz1 As Double
        If n < 21 And n > 9 Then
            nz1 = n
            Select Case nz1
                Case 10
                    n1f = "Ten"
                Case 11
                    n1f = "Eleven"
                Case 12
                    n1f = "Twelve"
                Case 13
                    n1f = "Thirteen"
                Case 14
                    n1f = "Fourteen"
                Case 15
                    n1f = "Fifteen"
                Case 16
                    n1f = "Sixteen"
                Case 17
                    n1f = "Seventeen"
                Case 18
                    n1f = "Eighteen"
                Case 19
                    n1f = "Nineteen"
                Case 20
                    n1f = "Twenty"
            End Select
            Return n1f
        Else
            If n = 0 Then
                Return ""
            Else
                x = Right(n, 1)
                n1 = RetStrSingle(x)
                a = Right(n, 2)
                a = a - Right(n, 1)
                ' A zero tens digit, as in 5, returns only the ones word. A zero ones digit leaves
                ' a trailing space, as in "Thirty ".
                If a = 0 Then
                    RetStrTwo = n1
                    Exit Function
                Else
                    a = a / 10
                    n2 = RetStrSecond(a)
                    RetStrTwo = n2 & " " & n1
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Spells a whole number in the lakh/crore scheme by cutting the digit text into groups: last
    ''' two digits, hundreds, two-digit thousands, two-digit lakhs, two-digit crores and one
    ''' hundred-crore digit. 123456 gives "One Lac  Twenty Three Thousand Four Hundred Fifty Six",
    ''' with extra spaces where parts join.
    ''' </summary>
    Public Function TextNumber(ByVal Number) As String
        ' Any runtime error jumps to the empty handler, returning whatever text was built so far.
        On Error GoTo ErrorHandler
        Dim Read As String
        Dim isMinus As Boolean
        ' Empty input returns Read, which was never assigned, so the result is Nothing.
        If Number = "" Then
            TextNumber = Read
            Exit Function
        Else
            If Not IsNumeric(Number) Then
                TextNumber = "Non Numeric text"
                Exit Function
            End If
        End If
        ' Only a leading minus sets isMinus. A trailing sign is stripped without marking the
        ' number negative.
        isMinus = (Left(Number, 1) = "-")
        Dim tot As Integer
        If Left(Number, 1) = "-" Or Left(Number, 1) = "+" Then
            tot = Len(Number)
            Number = Mid(Number, 2, tot)
        Else
            If Right(Number, 1) = "+" Or Right(Number, 1) = "-" Then
                tot = Len(Number)
                Number = Mid(Number, 1, tot - 1)
            Else
                Number = CDbl(Number)
            End If
        End If
        ' The pattern drops the decimal places by rounding, so "12.6" is spelled as 13.
        Number = Format(Number, "#################0")
        Dim a2, a1, b1, c1, d1, e1 As Double
        Dim a3, b2, c2, d2, e2 As String

        a1 = Right(Number, 2)
        Select Case a1
            ' Last two digits from 10 to 20 use a single word and leave the tens word empty.
            Case 10 To 20
                Select Case a1
                    Case 10
                        e2 = "Ten"
                    Case 11
                        e2 = "Eleven"
                    Case 12
                        e2 = "Twelve"
                    Case 13
                        e2 = "Thirteen"
                    Case 14
                        e2 = "Fourteen"
                    Case 15
                        e2 = "Fifteen"
                    Case 16
                        e2 = "Sixteen"
                    Case 17
                        e2 = "Seventeen"
                    Case 18
                        e2 = "Eighteen"
                    Case 19
                        e2 = "Nineteen"
                    Case 20
                        e2 = "Twenty"
                End Select
                TextNumber = e2
            Case Else
                a2 = Right(Number, 1)
                e2 = RetStrSingle(a2)
                a1 = a1 - a2
                a1 = a1 / 10
                d2 = RetStrSecond(a1)
                TextNumber = d2 & " " & e2
        End Select
        ' Right(…,3) minus Right(…,2), divided by 100, isolates the hundreds digit: 456 − 56 =
        ' 400, giving 4.
        b1 = Right(Number, 3)
        b1 = b1 - Right(Number, 2)
        b1 = b1 / 100
        If RetStrSingle(b1) = "" Then
            c2 = ""
        Else
            c2 = RetStrSingle(b1) & " Hundred"
        End If
        TextNumber = c2 & " " & d2 & " " & e2

        TextNumber = c2 & " " & d2 & " " & e2
        Dim textThousand, textLacs As String
        Dim textCrore As String
        Dim textHundred As String
        ' The same subtraction on five and three digits isolates the thousands pair: 23456 − 456 =
        ' 23000, divided by 1000, gives 23.
        c1 = Right(Number, 5)
        c1 = c1 - Right(Number, 3)
        c1 = c1 / 1000
        If RetStrTwo(c1) = "" Then
            textThousand = ""
        Else
            textThousand = RetStrTwo(c1) & " Thousand"
        End If
        TextNumber = textThousand & " " & c2 & " " & d2 & " " & e2
        ' The lakh pair exists only above 99999; Right(…,7) − Right(…,5) gives 123456 − 23456 =
        ' 100000, divided by 100000, giving 1.
        If Number > 99999 Then
            b2 = Right(Number, 7)
            b2 = b2 - Right(Number, 5)
            b2 = b2 / 100000
            If RetStrTwo(b2) = "" Then
                textLacs = ""
            Else
                textLacs = RetStrTwo(b2) & " Lac "

            End If
            TextNumber = textLacs & " " & textThousand & " " & c2 & " " & d2 & " " & e2
        End If
        If Number > 9999999 Then
            b1 = Right(Number, 9)
            b1 = b1 - Right(Number, 7)
            b1 = b1 / 10000000
            textCrore = RetStrTwo(b1) & " Crore "
            TextNumber = textCrore & " " & textLacs & " " & textThousand & " " & c2 & " " & d2 & " " & e2
        End If
        ' A hundred-crore digit replaces the text only when that digit is non-zero.
        If Number > 999999999 Then
            a1 = Right(Number, 10)
            a1 = a1 - Right(Number, 9)
            a1 = a1 / 1000000000
            If RetStrSingle(a1) = "" Then
                textHundred = ""
            Else
                textHundred = RetStrSingle(a1) & " hundred"
                TextNumber = textHundred & " " & textCrore & " " & textLacs & " " & textThousand & " " & c2 & " " & d2 & " " & e2
            End If
        End If
        ' Numbers past ten digits get a fixed message instead of words.
        If Number > 9999999999 Then
            TextNumber = "More than 999 Crores"
        End If

        If isMinus Then
            Dim st As String = TextNumber
            TextNumber = " Minus " & st
        End If
        Exit Function
ErrorHandler:   ' Error-handling routine.
    End Function
    ''' <summary>
    ''' Makes sure the Imagesnm file exists, writing the default Images path on first use, and
    ''' returns the first value read from it. Every error is swallowed, giving "".
    ''' </summary>
    Function GetImageDirnm() As String
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath + "\Imagesnm") Then
            Try
                FileOpen(1, Application.StartupPath + "\Imagesnm", OpenMode.Output)
                ' Write stores the path in quotes and Input strips them, so the text read back is
                ' the plain path.
                Write(1, Application.StartupPath + "\Images\")
                FileClose(1)
                If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath + "\Images\") Then MkDir(Application.StartupPath + "\Images\")
            Catch ex As Exception

            End Try
        End If
        GetImageDirnm = ""
        Try
            FileOpen(1, Application.StartupPath + "\Imagesnm", OpenMode.Input)
            Input(1, GetImageDirnm)
            FileClose(1)
        Catch ex As Exception

        End Try

        Return GetImageDirnm
    End Function
    ''' <summary>
    ''' Same as GetImageDirnm but with data\imgconfig.ini and no error handling, so a file error
    ''' reaches the caller.
    ''' </summary>
    Function GetImageDir() As String
        Dim ckfile As String
        ckfile = Application.StartupPath + "\data\imgconfig.ini"

        If Not My.Computer.FileSystem.FileExists(ckfile) Then
            FileOpen(1, ckfile, OpenMode.Output)
            Write(1, Application.StartupPath + "\Images\")
            FileClose(1)
            If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Images\") Then MkDir(Application.StartupPath & "\Images\")
        End If
        GetImageDir = ""
        FileOpen(1, ckfile, OpenMode.Input)
        Input(1, GetImageDir)
        FileClose(1)


        Return GetImageDir
    End Function
    ''' <summary>
    ''' Lower-cases the input and compares it with lower-case keys, so matching ignores case. The
    ''' first match wins, and several keys share one section, such as "twsdyngissue" and
    ''' "twsdyeingreport". Text with no match returns Nothing, which is the Section value 0.
    ''' </summary>
    Public Function StringToSection(ByVal str As String) As CISUsers.Section
        str = str.ToLower
        If str = "dataentry" Then Return CISUsers.Section.DataEntry
        If str = "finisings" Then Return CISUsers.Section.Finisings
        If str = "reports" Then Return CISUsers.Section.Reports
        If str = "setup" Then Return CISUsers.Section.Setup
        If str = "openingentry" Then Return CISUsers.Section.OpeningEntry
        If str = "colorreader" Then Return CISUsers.Section.ColorReader
        If str = "ImageDesigner".ToLower Then Return CISUsers.Section.ImageDesigner
        If str = "Bankac".ToLower Then Return CISUsers.Section.Bankac
        If str = "RestoreBackup".ToLower Then Return CISUsers.Section.RestoreBackup
        If str = "openingentry" Then Return CISUsers.Section.OpeningEntry
        If str = "colorreader" Then Return CISUsers.Section.ColorReader
        If str = "configuration".ToLower Then Return CISUsers.Section.Configuration
        If str = "ordersheet".ToLower Then Return CISUsers.Section.ordersheet
        If str = "MaterialsReq".ToLower Then Return CISUsers.Section.MaterialsReq
        If str = "MaterialsOrder".ToLower Then Return CISUsers.Section.MaterialsOrder
        If str = "purchasematerial".ToLower Then Return CISUsers.Section.PurchasedMaterial
        If str = "Purchasecarpet".ToLower Then Return CISUsers.Section.Purchasecarpet
        If str = "EditQultDisgn".ToLower Then Return CISUsers.Section.EditQltDesign
        If str = "Issueorder".ToLower Then Return CISUsers.Section.IssueOrder
        If str = "CalculateMaterials".ToLower Then Return CISUsers.Section.CalculateMaterial
        If str = "Issuematerial".ToLower Then Return CISUsers.Section.IssueMaterial
        If str = "TwsDyngIssue".ToLower Then Return CISUsers.Section.twsdyeingreport
        If str = "Contractorslist".ToLower Then Return CISUsers.Section.ContractorsList
        If str = "BuyerList".ToLower Then Return CISUsers.Section.BuyerList
        If str = "FinisherList".ToLower Then Return CISUsers.Section.FinisherList
        If str = "ReceiveCarpet".ToLower Then Return CISUsers.Section.ReceiveCarpet
        If str = "DebitCreditMaterial".ToLower Then Return CISUsers.Section.DebitCreditMaterial
        If str = "Gatepass".ToLower Then Return CISUsers.Section.Gatepass
        If str = "TwstDyngReceive".ToLower Then Return CISUsers.Section.TwisterDyingReceive
        If str = "PackingList".ToLower Then Return CISUsers.Section.PackingList
        If str = "Payment".ToLower Then Return CISUsers.Section.Payment
        If str = "AllOrders".ToLower Then Return CISUsers.Section.AllOrders
        If str = "AllIssuedOrders".ToLower Then Return CISUsers.Section.AllIssuedOrders
        If str = "NotRecived".ToLower Then Return CISUsers.Section.NotRecived
        If str = "OrderSummery".ToLower Then Return CISUsers.Section.OrderSummery
        If str = "OrderIssueRec".ToLower Then Return CISUsers.Section.OrderIssueRec
        If str = "ProductionReport".ToLower Then Return CISUsers.Section.ProductionReport
        If str = "AllStock".ToLower Then Return CISUsers.Section.AllStock
        If str = "BuyerOrderStatus".ToLower Then Return CISUsers.Section.BuyerOrderStatus
        If str = "MaterialStock".ToLower Then Return CISUsers.Section.MaterialStock
        If str = "materialorderpur" Then Return CISUsers.Section.materialorderpur
        If str = "materialissuerec" Then Return CISUsers.Section.materialissuerec
        If str = "purchasematdetail" Then Return CISUsers.Section.purchasematdetail
        If str = "purchasematsum" Then Return CISUsers.Section.purchasematsum
        If str = "twsdyeingreport" Then Return CISUsers.Section.twsdyeingreport
        If str = "exportcontreport" Then Return CISUsers.Section.exportcontReport
        If str = "finishingstatus" Then Return CISUsers.Section.finishingstatus
        If str = "pobalreport" Then Return CISUsers.Section.pobalreport
        If str = "printimage" Then Return CISUsers.Section.printimage
        If str = "finishingreport" Then Return CISUsers.Section.finishingreport
        If str = "finishingbalance" Then Return CISUsers.Section.finishingbalance
        If str = "bazarregister" Then Return CISUsers.Section.bazarregister
        If str = "matconsumprep" Then Return CISUsers.Section.matconsumprep
        If str = "packinglistreport" Then Return CISUsers.Section.packinglistreport
        If str = "invoice" Then Return CISUsers.Section.invoice
        If str = "paymentreport" Then Return CISUsers.Section.paymentreport
        If str = "stockstatus" Then Return CISUsers.Section.stockstatus
        If str = "branchcreation" Then Return CISUsers.Section.branchcreation
        If str = "buyercreation" Then Return CISUsers.Section.buyercreation
        If str = "contratcorscreation" Then Return CISUsers.Section.contratcorscreation
        If str = "finisherscreation" Then Return CISUsers.Section.finisherscreation
        If str = "finishingrate" Then Return CISUsers.Section.finishingrate
        If str = "finishinglist" Then Return CISUsers.Section.finishinglist
        If str = "contractorslistreport" Then Return CISUsers.Section.contractorslistreport
        If str = "buyerlistreport" Then Return CISUsers.Section.buyerlistreport
        If str = "createcollection" Then Return CISUsers.Section.createcollection
        If str = "materialsettings" Then Return CISUsers.Section.materialsettings
        If str = "sizesettings" Then Return CISUsers.Section.sizesettings
        If str = "sizesettings1" Then Return CISUsers.Section.sizesettings1
        If str = "finishingtype" Then Return CISUsers.Section.finishingtype
        If str = "finishingstock" Then Return CISUsers.Section.finishingstock
        If str = "weaversstock" Then Return CISUsers.Section.weaverstock
        If str = "materialstockreport" Then Return CISUsers.Section.MaterialStock
        If str = "dyeingstock" Then Return CISUsers.Section.dyeingstock
        If str = "carpetetockentry" Then Return CISUsers.Section.carpetestckentry
        If str = "userconfig" Then Return CISUsers.Section.userconfig
        If str = "programsetting" Then Return CISUsers.Section.programsetting
        If str = "backupoption" Then Return CISUsers.Section.backupoption
        If str = "networkoption" Then Return CISUsers.Section.networkoption
        If str = "users" Then Return CISUsers.Section.users
        If str = "administration" Then Return CISUsers.Section.administration
        If str = "startupsecurity" Then Return CISUsers.Section.startupsecurity

    End Function
    ''' <summary>
    ''' Rebuilds only con, from the given flag and id ("Y" gives "Carpet", otherwise "Carpet_" plus
    ''' the id). Open errors are swallowed, and the print-form labels are not updated.
    ''' </summary>
    Public Sub SetConnection(ByVal isDefaultCompany As String, ByVal companyID As Integer)
        Dim strCnctName As String
        If isDefaultCompany = "Y" Then
            strCnctName = "Carpet"
        Else
            strCnctName = "Carpet_" + CStr(companyID)
        End If
        If con IsNot Nothing Then con.Close()
        con = New MySqlConnection
        con.ConnectionString = "database=" & strCnctName & "; data source=" & ServerAddress & ";user id=root ;password=YOUR_DB_PASSWORD;"
        Try
            con.Open()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Case-insensitive lookup in the names loaded by ConnectToDatabase2. Before that list is
    ''' filled it always returns False.
    ''' </summary>
    Public Function IsCompanyExists(ByVal companyName As String) As Boolean
        Dim idx As Integer
        idx = CompanyNameList.IndexOf(companyName.ToLower)
        If idx > -1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Changes the first "Lac" to "Lacs" unless the word before it is "One". It rebuilds the text
    ''' with single spaces between tokens, so the empty tokens from double spaces keep the original
    ''' spacing. "Two Lac  Five Thousand" becomes "Two Lacs  Five Thousand".
    ''' </summary>
    Public Function CheckForLakhs(ByVal num As String) As String
        Dim numSplit() As String = num.Split(" ")
        Dim lacsPresent As Boolean = False
        Dim oneLacOrLacs As String
        Dim retString As String
        Dim n As Integer
        For n = 0 To numSplit.Length - 1
            If numSplit(n) = "Lac" Then
                ' A text that begins with "Lac" would read index -1 here and throw.
                oneLacOrLacs = numSplit(n - 1)
                lacsPresent = True
                Exit For
            End If
        Next
        If lacsPresent = True Then
            If oneLacOrLacs <> "One" Then
                numSplit(n) = "Lacs"
            End If
        End If
        For n = 0 To numSplit.Length - 1
            retString = retString + " " + numSplit(n)
        Next
        Return Trim(retString)
    End Function
End Module
