Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports ADODB
Imports CrystalInfoStoreLib
Imports CrystalEnterpriseLib
Imports Designer
Imports zenbeno

Module Module1

    Public rs As Recordset

    'Encrypt and decrypt data
    Function EncryptText(ByVal strText As String) As String
        ' Appends the two-character marker "QA" before encrypting with the module's fixed key, so
        ' every value made here decrypts to text ending in that marker. DecryptText depends on
        ' this and cuts the last two characters, so values must go through this pair and not
        ' through Encrypt and Decrypt directly, or the marker is either missing or left in place.
        Return Encrypt(strText & "QA", "&%#@?,:*")
    End Function

    Function DecryptText(ByVal strText As String) As String

        ' In VB a String compared with Nothing is also equal when it is empty, so both a null and
        ' an empty input return "" without any decryption attempt.
        If strText = Nothing Then Return ""

        Dim strDecrypted As String

        ' Decrypt never throws; on failure it returns the exception message, and that message text
        ' then also loses its last two characters on the next step.
        strDecrypted = Decrypt(strText, "&%#@?,:*")

        ' Remove(Length - 2) needs at least two characters; a decrypted result shorter than that
        ' makes Remove throw an ArgumentOutOfRangeException to the caller.
        Return strDecrypted.Remove(strDecrypted.Length - 2)
    End Function

    ''' <summary>
    ''' DES-encrypts the UTF-8 bytes of strText with the provider's default mode and padding (CBC,
    ''' PKCS7) and returns Base64 text. Padding always fills to a whole 8-byte block: for example a
    ''' 5-byte input becomes one 8-byte block, which Base64 writes as 12 characters.
    ''' </summary>
    Public Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        ' Decrypt declares the same initialisation vector; the two byte lists must stay identical
        ' or nothing encrypted here can be decrypted there.
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            ' Only the first eight characters of the key are used. DES needs exactly eight key
            ' bytes, which UTF-8 yields only when those characters are single-byte; a shorter key
            ' or multi-byte characters give a different length, CreateEncryptor throws, and the
            ' Catch returns the message.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            ' The CryptoStream in write mode pushes each written plaintext block through the
            ' encryptor into ms.
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock pads and writes the last block; without it ms would lack the final
            ' block and Decrypt would fail on the result.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception
            ' Any failure returns the exception message in place of ciphertext, so callers always
            ' receive a string and cannot tell the two cases apart by type.
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Mirrors Encrypt: Base64-decodes strText, feeds the bytes through a DES decryptor built with
    ''' the same eight-character key rule and the same initialisation vector, and returns the
    ''' plaintext read back as UTF-8.
    ''' </summary>
    Public Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()

            ' FromBase64String throws a FormatException for text that is not valid Base64; the
            ' Catch turns it into the returned message text.
            inputByteArray = Convert.FromBase64String(strText)

            Dim ms As New MemoryStream()
            ' The decryptor is also driven in write mode: ciphertext written into cs comes out as
            ' plaintext in ms.
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock checks and removes the padding, so a wrong key or damaged ciphertext
            ' usually surfaces here as a CryptographicException, which the Catch returns as text.
            cs.FlushFinalBlock()

            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            Return encoding.GetString(ms.ToArray())

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Checks a registration name and key against each other and, as side effects, writes the
    ''' BOXIAna registration labels and limit_users; Export_CMS later uses limit_users as the TOP
    ''' count of its users-and-groups query. Returns True only when every check passes; any failed
    ''' check leaves the defaults set at the start.
    ''' </summary>
    Public Function Validate_Key(ByVal reg_name As String, ByVal Reg_Key As String) As Boolean

        'Command line key validator

        Dim Sum As Integer
        ' v_inter is read by the key(13) test before it is assigned, so at that point it still
        ' holds its default 0.
        Dim v_inter As Integer
        Dim v_name As String
        Dim v_key As String
        Dim v_len As Integer
        Dim v_type As Integer
        ' Sixteen key characters are stored, in slots 0 to 15; the extra slot is never filled.
        Dim key() As String = New String(16) {}
        ' These String slots receive Integer results, so each holds the decimal text of a number
        ' such as "3" or "-2"; the expiry and limit branches later concatenate them as digits.
        Dim v_string() As String = New String(8) {}
        Dim i As Integer
        Dim index As Integer
        Dim dt As Date
        Dim Check_exp_year As String
        Dim Check_exp_day As String
        Dim Check_exp_month As String
        Dim exp_date As String
        Dim tst_date1 As String
        Dim date_exp As String

        ' Defaults are written first so that any rejected key leaves the labels in the
        ' unregistered state and the user limit at 10.
        Validate_Key = False
        BOXIAna.Reg_Name.Text = "Not registred"
        BOXIAna.Reg_Key.Text = "XXXX-XXXX-XXXX-XXXX"
        BOXIAna.Reg_Limit.Text = "10 users"
        BOXIAna.limit_users = 10
        ' date_exp is the overall pass flag: every failed check sets it to "Invalid" and nothing
        ' sets it back, so all remaining checks still run after a failure.
        date_exp = "Valid"

        'Extract Name Sum
        v_name = LCase(Replace(reg_name, " ", ""))
        ' A name that is empty after removing spaces is replaced by the evaluation name, so an
        ' unregistered run still has at least two characters for the Substring(1, 1) calls below;
        ' a one-character name makes those calls throw.
        If v_name = "" Then v_name = LCase(Replace("Name: Evaluation", " ", ""))
        v_len = Len(v_name)
        ' Sum is the total of the character codes of the lower-cased, space-free name; for example
        ' "A B" becomes "ab" and gives 97 + 98 = 195.
        For i = 1 To v_len
            Sum += Asc(v_name.Substring(i - 1, 1))
        Next i

        'Remove Serial number the dash
        v_key = UCase(Replace(Reg_Key, "-", ""))

        'Extract key and save it to the string key()
        For index = 0 To 15
            ' After dashes are removed the key must have at least 16 characters or Substring
            ' throws; this function has no Try, so that exception reaches the caller. Characters
            ' after the sixteenth are ignored.
            key(index) = v_key.Substring(index, 1)
        Next index

        Dim remChar As Integer

        'what is the calculation with the sum
        Dim ac, snum, cn As Integer
        Dim e2, e3 As Integer

        'check char "ac" is the remainder of the integer division of the sum by 10
        Math.DivRem(Sum, 10, ac)

        'check char "cn" is the remainder of the integer division of the sum by 13
        Math.DivRem(Sum, 13, cn)

        'check char secret number, is the remainder of integer division by 7.
        Math.DivRem(Sum, 7, snum)

        'calculate elements from the second char of the name
        Math.DivRem(Asc(v_name.Substring(1, 1)), 12, e2)
        ' Continuing the "ab" example: ac = 195 mod 10 = 5, cn = 195 mod 13 = 0, snum = 195 mod 7
        ' = 6, and the second character "b" (98) gives e2 = 98 mod 12 = 2 and e3 = 98 mod 15 = 8.
        Math.DivRem(Asc(v_name.Substring(1, 1)), 15, e3)

        'Decode the key type and the key values
        v_type = Asc(key(0)) - cn - 65
        ' key(0) gives the type (line above) and key(1) to key(8) give the payload values, each
        ' shifted by offsets taken from the name. For a well-formed key each payload value is a
        ' single digit, because the branches below join them as digits of a date or user count.
        v_string(0) = Asc(key(1)) - cn - snum - 65
        v_string(1) = Asc(key(2)) + snum - 75
        v_string(2) = Asc(key(3)) - e2 - 65
        v_string(3) = Asc(key(4)) - e3 - 65
        v_string(4) = Asc(key(5)) + snum - 80
        v_string(5) = Asc(key(6)) + e2 - 77
        v_string(6) = Asc(key(7)) - snum - 66
        v_string(7) = Asc(key(8)) + e3 - 80

        'range the value of the key type between 0 and 9
        If v_type > 9 Then
            ' Only the upper bound of the type is tested here; lower values fall through to the
            ' user-limit branch unless they equal 0, 8 or 9.
            date_exp = "Invalid"
        End If

        ' remChar becomes a checksum over key(0) to key(14) that key(15) must match.
        remChar = 0

        'Calculate SUM of remainder and check
        For i = 0 To 14
            remChar += (Asc(key(i)))
        Next
        ' Example: if the fifteen character codes add up to 1000, then remChar = 1000 mod 24 = 16,
        ' and key(15) must have code 65 + 16, which is "Q".
        Math.DivRem(remChar, 24, remChar)

        'Test  the check elements
        If cn <> 90 - Asc(key(10)) Then
            ' key(10) to key(15) act as check characters: each test compares a value from the name
            ' or the decoded type with a fixed offset from one key character, and a mismatch only
            ' marks the result invalid.
            date_exp = "Invalid"
        End If

        If ac <> Asc(key(11)) - 65 Then
            date_exp = "Invalid"
        End If

        If snum + v_type <> 90 - Asc(key(12)) Then
            date_exp = "Invalid"
        End If

        ' Because v_inter is still 0 here, this test reduces to v_type = 75 - Asc(key(13)).
        If v_type - v_inter <> 75 - Asc(key(13)) Then
            date_exp = "Invalid"
        End If

        If e2 <> Asc(key(14)) - 70 Then
            date_exp = "Invalid"
        End If

        If remChar <> Asc(key(15)) - 65 Then
            date_exp = "Invalid"
        End If

        ' Type-specific decoding runs only when every check above passed.
        If date_exp = "Valid" Then

            ' key(9) is decoded with the same offset as key(0) and must come out as exactly 0.
            v_inter = Asc(key(9)) - cn - 65

            ' Even when this marks the key invalid, the branch below still runs and writes
            ' limit_users and Reg_Limit; only Reg_Key, Reg_Name and the True result wait for the
            ' final test.
            If v_inter <> 0 Then
                date_exp = "Invalid"
            End If

            'Limit is unlimited or fixed by default
            If v_type = 0 Then
                ' Type 0 has no practical cap; 1000000 is the number later placed into the TOP
                ' clause of Export_CMS.
                BOXIAna.Reg_Limit.Text = "unlimited"
                BOXIAna.limit_users = 1000000
            ElseIf v_type = 9 Then 'Expiration
                ' Type 9 reads the eight payload values as day (slots 0-1), month (2-3) and
                ' four-digit year (4-7), and shows them as day/month/year.
                exp_date = v_string(0) & v_string(1) & "/" & v_string(2) & v_string(3) & "/" & v_string(4) & v_string(5) & v_string(6) & v_string(7)
                Check_exp_year = v_string(4) & v_string(5) & v_string(6) & v_string(7)
                Check_exp_month = v_string(2) & v_string(3)
                Check_exp_day = v_string(0) & v_string(1)
                ' DateSerial builds the expiry date from the three pieces; VB's DateSerial rolls
                ' out-of-range months and days over into later months or years instead of
                ' rejecting them.
                dt = DateSerial(CInt(Check_exp_year), CInt(Check_exp_month), CInt(Check_exp_day))

                Try
                    ' Date.Compare yields a negative number, zero or a positive number; it is kept
                    ' in the String tst_date1 and converted back to a number by the test below.
                    tst_date1 = Date.Compare(dt, Now.Date)

                Catch 'invalid date
                    tst_date1 = 0
                    date_exp = "Invalid"
                End Try

                ' The unexpired limit is written first and overwritten only when the date has
                ' passed.
                BOXIAna.limit_users = 1000000
                BOXIAna.Reg_Limit.Text = "Expire on " & exp_date
                ' A date equal to today already counts as expired, because the test is <= 0; the
                ' limit then drops to 50.
                If tst_date1 <= 0 Then
                    BOXIAna.limit_users = 50
                    BOXIAna.Reg_Limit.Text = exp_date & " (Expired)"
                End If


            ElseIf v_type = 8 Then 'Expiration + limited users
                ' Type 8 uses only month and year for the expiry date, with the day fixed to 01
                ' below; slots 0 and 1 serve as the user-limit digits, although exp_date still
                ' shows them in the day position.
                exp_date = v_string(0) & v_string(1) & "/" & v_string(2) & v_string(3) & "/" & v_string(4) & v_string(5) & v_string(6) & v_string(7)
                Check_exp_year = v_string(4) & v_string(5) & v_string(6) & v_string(7)
                Check_exp_month = v_string(2) & v_string(3)
                Check_exp_day = "01"
                dt = DateSerial(CInt(Check_exp_year), CInt(Check_exp_month), CInt(Check_exp_day))

                Try
                    tst_date1 = Date.Compare(dt, Now.Date)

                Catch 'invalid date
                    tst_date1 = 0
                    date_exp = "Invalid"
                End Try

                Dim CheckLim1 As String
                Dim CheckLim2 As Integer
                Dim CheckLim3 As Integer

                ' The two digits are read as a number and multiplied by 100: "05" gives 5 and then
                ' 500 users, and "00" is mapped to 100 and so gives 10000 users.
                CheckLim1 = v_string(0) & v_string(1)
                CheckLim2 = CheckLim1
                If CheckLim2 = 0 Then CheckLim2 = 100
                CheckLim3 = CheckLim2 * 100

                BOXIAna.Reg_Limit.Text = CheckLim3 & " users"
                BOXIAna.limit_users = CheckLim3

                ' For an expired type 8 key the cap falls to 10 users; dt is shown in the current
                ' culture's date format.
                If tst_date1 <= 0 Then
                    BOXIAna.limit_users = 10
                    BOXIAna.Reg_Limit.Text = dt & " (Expired), 10 users limit"
                    BOXIAna.limit_users = 10
                Else
                    ' An unexpired key keeps the computed limit and appends the expiry date to the
                    ' label.
                    BOXIAna.Reg_Limit.Text = BOXIAna.Reg_Limit.Text & " Expire on " & dt
                End If

            Else 'Users limited

                ' All other types treat slot 0 as a digit count and join that many following
                ' slots: for example slot 0 = "3" with slots 1 to 3 holding 2, 5 and 0 gives
                ' "250", so 250 users.
                exp_date = ""
                For index = 1 To v_string(0)
                    exp_date = exp_date & v_string(index)
                Next
                Dim CheckLim As Integer
                CheckLim = exp_date
                BOXIAna.Reg_Limit.Text = CheckLim & " users"
                BOXIAna.limit_users = CheckLim
            End If
        End If

        ' Only here do the name and key labels change and the function return True; every earlier
        ' path leaves the defaults.
        If date_exp = "Valid" Then
            BOXIAna.Reg_Key.Text = "Key: " & Reg_Key
            BOXIAna.Reg_Name.Text = reg_name
            Validate_Key = True
        End If

    End Function

    'Test if the DSN exists + works + version is the right one
    Public Function TEST_DSN() As Boolean
        ' Opens the ODBC DSN named on BOXIAna, reads the Version row of CMS_REP_SYSTEM and accepts
        ' the database only if it equals the running assembly's major version plus ".0"; for
        ' example an assembly version 3.2 requires "3.0". Returns True only on that match.
        Dim con As New ADODB.Connection
        TEST_DSN = False

        Try
            ' DSN name, user and password come directly from the BOXIAna text boxes.
            con.ConnectionString = "DSN=" & BOXIAna.DSN_NAME.Text & ";UID=" & BOXIAna.DSN_LOGIN.Text & ";PWD=" & BOXIAna.DSN_PWD.Text
            con.Open()

            ' The result is kept in the module-level rs, replacing whatever an earlier call left
            ' there.
            rs = con.Execute("SELECT Value_Str FROM CMS_REP_SYSTEM WHERE Variable_Str ='Version'")

            rs.Fields.Refresh()

            ' The inner Try covers reading the value: a missing Version row leaves the recordset
            ' at EOF, reading Fields(0) then raises an ADO error, and the database is logged as
            ' not valid while the result stays False.
            Try
                If rs.Fields(0).Value = My.Application.Info.Version.Major.ToString & ".0" Then
                    TEST_DSN = True
                    Update_Log("Info", "The target database is valid")
                Else
                    Update_Log("Info", "The target database structure is not the correct veriosn: found version " & rs.Fields(0).Value & ", require version " & My.Application.Info.Version.Major.ToString & ".0")
                End If
            Catch ex As Exception
                Update_Log("Error", "The target database is not valid")
            End Try

            ' Reached only when the connection opened, whatever the version test decided.
            con.Close()
            con = Nothing

        Catch ex As Exception
            ' The failure may come before or after Open, so the state is checked before closing.
            If con.State = ADODB.ObjectStateEnum.adStateOpen Then con.Close()
            Update_Log("Error", " Error during the connection to the target database: " & ex.ToString)
            TEST_DSN = False
        End Try
    End Function

    'Open DSN connection and do not close it
    Public Function OPEN_DSN(ByRef con As ADODB.Connection) As Boolean
        ' Opens the caller's connection and leaves it open; the caller owns it and must close it.
        ' Unlike TEST_DSN there is no version check, and a failure is shown in a message box
        ' instead of the log. The result is True unless Open throws.
        OPEN_DSN = True
        Try
            con.ConnectionString = "DSN=" & BOXIAna.DSN_NAME.Text & ";UID=" & BOXIAna.DSN_LOGIN.Text & ";PWD=" & BOXIAna.DSN_PWD.Text
            con.Open()
        Catch ex As Exception
            MsgBox("Error during the connection to the target database: " & ex.ToString)
            OPEN_DSN = False
        End Try

    End Function

    'Update text log file
    Public Sub WriteLog(ByVal strLogType As String, ByVal strLogLine As String)

        ' Appends one line "timestamp,type,message" to the run's log file. Fields are not quoted,
        ' so a comma inside a message appears as extra CSV columns to a reader.
        Dim objFSO
        Dim objFile
        Dim strLine As String
        Dim FileName As String

        ' Every call made with the same Start_Date writes to the same file in the application
        ' folder.
        FileName = "Log " & BOXIAna.Start_Date & ".csv"

        ' Build the fully qualified name of the file in the application folder
        Dim strLogFilePath As String
        strLogFilePath = System.Windows.Forms.Application.StartupPath & "\" & FileName

        ' Time stamp of the log entry
        strLine = Now.ToString

        ' Dir returns an empty string when the file does not exist, so the file is created empty
        ' first and the append below always has a target.
        If Len(Dir(strLogFilePath, FileAttribute.Normal)) = 0 Then
            objFSO = CreateObject("Scripting.FileSystemObject")
            objFile = objFSO.CreateTextFile(strLogFilePath)
            objFile.Close()

        End If

        objFSO = CreateObject("Scripting.FileSystemObject")
        ' Mode 8 is FileSystemObject's ForAppending, so existing lines are kept.
        objFile = objFSO.OpenTextFile(strLogFilePath, 8)
        objFile.writeline(strLine & "," & strLogType & "," & strLogLine)
        ' The file is closed after every line, so no handle is held between entries.
        objFile.Close()

    End Sub

    'Update text status and text log file
    Sub Update_Log(ByVal type As String, ByVal line As String)

        ' nolog overrides everything; otherwise errors are always written to the file and other
        ' types only when logall is set.
        If (type = "Error" Or BOXIAna.logall = True) And BOXIAna.nolog = False Then
            WriteLog(type, line)
        End If
        ' Every message, whether or not it reached the file, is prepended to the Log text box so
        ' the newest line is on top; no lines are ever removed.
        BOXIAna.Log.Text = line & vbCrLf & BOXIAna.Log.Text

        ' The status bar shows at most the first 100 characters; the file and Log box received the
        ' full text before this cut.
        If Len(line) > 100 Then line = line.Substring(0, 100)
        BOXIAna.StatusTxt.Text = line
        ' Refresh forces an immediate repaint so the status and log text appear while the caller's
        ' export loop continues.
        BOXIAna.Refresh()

    End Sub

    Public Function Check_Output_Database() As Boolean

        ' Logs the check and returns TEST_DSN's result unchanged.
        Update_Log("Info", "Target Database is ODBC DSN, checking it...")
        Return TEST_DSN()

    End Function

    ''' <summary>
    ''' Writes one CMS_REP_UNI_CLASSES row for this class, one CMS_REP_UNI_OBJECTS row for each of
    ''' its objects and predefined conditions, then repeats for every subclass. Both tables must
    ''' already exist in ds, as Export_Universes2 creates them before any call.
    ''' </summary>
    Private Sub Export_Class(ByVal unv_class As Designer.Class, ByVal root_class As String, ByVal uni_id As String, ByRef ds As DataSet)
        Dim i As Integer
        Dim j As Integer
        Dim objects_row As DataRow

        objects_row = ds.Tables("CMS_REP_UNI_CLASSES").NewRow

        objects_row("UNIVERSEID") = uni_id
        objects_row("CLASSDESCRIPTION") = unv_class.Description
        objects_row("CLASSID") = unv_class.Id
        objects_row("CLASSNAME") = unv_class.Name
        ' CLASSPATH records the chain of ancestor class names, not including this class's own
        ' name.
        objects_row("CLASSPATH") = root_class
        objects_row("SHOW_FLAG") = unv_class.Show

        ds.Tables("CMS_REP_UNI_CLASSES").Rows.Add(objects_row)

        Update_Log("Info", "Export Universe " & unv_class.Name + "- 's objects")
        ' Designer collections here are read with indexes from 1 to Count.
        For i = 1 To unv_class.Objects.Count

            objects_row = ds.Tables("CMS_REP_UNI_OBJECTS").NewRow

            objects_row("UNIVERSEID") = uni_id
            objects_row("CLASSID") = unv_class.Id
            objects_row("CLASSNAME") = unv_class.Name
            objects_row("OBJECTTYPE") = "Object"
            objects_row("DESCRIPTION") = unv_class.Objects(i).Description
            objects_row("ID") = unv_class.Objects(i).Id
            objects_row("OBJECT_NAME") = unv_class.Objects(i).Name
            objects_row("SECURITYACCESSLEVEL") = unv_class.Objects(i).SecurityAccessLevel
            objects_row("OBJECT_SELECT") = unv_class.Objects(i).Select
            objects_row("OBJECT_WHERE") = unv_class.Objects(i).Where
            objects_row("SHOW_FLAG") = unv_class.Objects(i).Show
            objects_row("AGGREGATEFUNCTION") = unv_class.Objects(i).AggregateFunction.ToString
            objects_row("QUALIFICATION") = unv_class.Objects(i).Qualification.ToString

            ds.Tables("CMS_REP_UNI_OBJECTS").Rows.Add(objects_row)

        Next

        Update_Log("Info", "Export Universe " & unv_class.Name + "- 's conditions")
        For i = 1 To unv_class.PredefinedConditions.Count

            ' Conditions go to the same table as objects with OBJECTTYPE "Condition"; columns not
            ' set for them (access level, select, aggregate, qualification) stay DBNull, which the
            ' CSV and ODBC exporters turn into empty strings through ToString.
            objects_row = ds.Tables("CMS_REP_UNI_OBJECTS").NewRow

            objects_row("UNIVERSEID") = uni_id
            objects_row("CLASSID") = unv_class.Id
            objects_row("CLASSNAME") = unv_class.Name
            objects_row("OBJECTTYPE") = "Condition"
            objects_row("DESCRIPTION") = unv_class.PredefinedConditions(i).Description
            objects_row("ID") = unv_class.PredefinedConditions(i).Id
            objects_row("OBJECT_NAME") = unv_class.PredefinedConditions(i).Name
            objects_row("OBJECT_WHERE") = unv_class.PredefinedConditions(i).Where
            objects_row("SHOW_FLAG") = unv_class.PredefinedConditions(i).Show
            ds.Tables("CMS_REP_UNI_OBJECTS").Rows.Add(objects_row)
        Next

        If unv_class.Classes.Count > 0 Then Update_Log("Info", "Export " & unv_class.Classes.Count & " Sub Classes")

        For j = 1 To unv_class.Classes.Count
            ' Each child gets this class's path plus "\" and this class's name: a top class
            ' "Sales" called with "" passes "\Sales" to its children, and their children receive
            ' "\Sales\Customers". Recursion depth follows the class nesting.
            Export_Class(unv_class.Classes(j), root_class + "\" + unv_class.Name, uni_id, ds)
        Next

    End Sub

    ''' <summary>
    ''' Logs on to the CMS, exports every checked WebI document under TreeView node 3 into ds, then
    ''' logs off. The CMS_REP_DOC_* tables it fills are not created here, so they must already be in
    ''' ds.
    ''' </summary>
    Public Sub Export_WebI_Doc(ByRef ds As DataSet)

        Dim oApp As CrystalEnterpriseLib.EnterpriseSession
        Dim oSessionMgr As New CrystalEnterpriseLib.SessionMgr

        Update_Log("Info", "Log in BusinessObjects CMS")

        Try
            ' Uses the secEnterprise authentication with the credentials typed on BOXIAna; if
            ' Logon throws, oApp stays Nothing.
            oApp = oSessionMgr.Logon(BOXIAna.LoginTxt.Text, BOXIAna.PasswordTxt.Text, BOXIAna.CMSTxt.Text, "secEnterprise")
            Dim oInfoStore As CrystalInfoStoreLib.InfoStore = oApp.Service("", "InfoStore")
            ' Any exception raised inside the recursive walk that it does not catch itself lands
            ' in the Catch below and stops the whole WebI export.
            Export_WebI_From_Tree(BOXIAna.TreeView.Nodes(3), ds, oInfoStore)
            Update_Log("Info", "Log off and close Desktop Intelligence")
            oApp.Logoff()

        Catch ex As Exception
            ' The guard skips Logoff when the logon itself failed.
            If oApp IsNot Nothing Then oApp.Logoff()
            ' The error is reported through Err, which VB fills from the caught exception, in a
            ' message box; nothing is written to the log.
            If Err.Number <> 0 Then MsgBox("Error " & Str(Err.Number) & " : " & Err.Description & "-")

        End Try


    End Sub

    ''' <summary>
    ''' Walks a TreeView subtree depth first. Nodes whose text does not contain ".wid" are treated
    ''' as folders and searched; checked ".wid" nodes are exported as documents, with their CUID
    ''' taken from the tooltip. The function always returns False and the results of recursive calls
    ''' are ignored.
    ''' </summary>
    Private Function Export_WebI_From_Tree(ByVal Parent_Node As TreeNode, ByRef ds As DataSet, ByRef oInfoStore As InfoStore) As Boolean

        Export_WebI_From_Tree = False

        Dim Child_Node As TreeNode

        Dim Doc_ID As String
        Dim Folder_ID As String
        Dim Folder_name As String
        Dim Document_Name As String
        Dim File_Name As String
        Dim Doc_File_Name As String
        Dim objects_row As DataRow
        ' Doc_Path is where the scratch copy TempObjects is written, next to the executable.
        Dim Doc_Path As String = System.Windows.Forms.Application.StartupPath & "\"
        ' rootdirectory is the local root under which the CMS file paths read below are resolved.
        Dim Doc_Root_Path As String = BOXIAna.rootdirectory
        Dim Objects_File As Object
        Dim WshShell As Object
        Dim FSO As Object
        Dim obj_str_line As String

        Dim Num_Elem As Integer
        Dim Num_DP As Integer
        Dim k As Integer

        WshShell = CreateObject("wscript.shell")
        FSO = CreateObject("Scripting.FileSystemObject")

        ' Search throught the node to find the repactive document ID
        For Each Child_Node In Parent_Node.Nodes


            ' A folder node is searched whether or not it is checked; only the document nodes' own
            ' check boxes decide what is exported.
            If InStr(Child_Node.Text, ".wid") = 0 Then
                Export_WebI_From_Tree(Child_Node, ds, oInfoStore)
            Else
                ' If selected
                If Child_Node.Checked = True Then
                    'SI_CUID
                    Doc_ID = Child_Node.ToolTipText

                    ' Warning folder ID is actually the SI_CUID
                    Folder_ID = Child_Node.Parent.ToolTipText
                    Document_Name = Child_Node.Text

                    ' Drops the first path segment (the root node's text) from the parent's path:
                    ' for "Root\Sales\Monthly", InStr finds the first "\" at 5, Len is 18, and
                    ' Right(…, 13) gives "Sales\Monthly".
                    Folder_name = Right(Child_Node.Parent.FullPath, Len(Child_Node.Parent.FullPath) - InStr(Child_Node.Parent.FullPath, "\"))

                    Update_Log("Info", "Export Document " & Folder_name & "\" & Document_Name & "'s parameters")


                    ' The documents row is added before any CMS lookup, so it stays in ds even
                    ' when the lookups below fail.
                    objects_row = ds.Tables("CMS_REP_DOC_DOCUMENTS").NewRow

                    objects_row("EXPORT_TYPE") = "WebI"
                    objects_row("UNIQUEID") = Doc_ID
                    objects_row("TYPE") = "WebI"
                    objects_row("DOC_NAME") = Document_Name
                    objects_row("FOLDERCUID") = Folder_ID

                    ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows.Add(objects_row)

                    'Here we are extracting document information through BusinessObjects API

                    Dim boInfoObj As InfoObjects

                    Dim DP_Total As String

                    'gets the document based on the CUID
                    boInfoObj = oInfoStore.Query("SELECT Top 1 * FROM CI_INFOOBJECTS WHERE SI_CUID='" & Doc_ID & "'")

                    ' Exceptions from here to the file loop are not caught in this function; they
                    ' travel up through any recursive calls to Export_WebI_Doc's Catch.
                    ' SI_UNIVERSE holds SI_TOTAL plus entries named "1" to "n", each the ID of one
                    ' query source.
                    DP_Total = (boInfoObj.Item(1).Properties.Item("SI_UNIVERSE").Properties.Item("SI_TOTAL")).Value
                    Num_DP = DP_Total

                    Dim i As Integer

                    Dim qrysrc_dp As String
                    Dim qrysrc_dp_res As InfoObjects
                    Dim qrysrc_dp_obj As Object

                    For i = 1 To Num_DP
                        qrysrc_dp = (boInfoObj.Item(1).Properties.Item("SI_UNIVERSE").Properties.Item(CStr(i))).Value
                        ' Each source ID is looked up in CI_APPOBJECTS; every matching object
                        ' yields one data-provider row whose DPID is the position i.
                        qrysrc_dp_res = oInfoStore.Query("SELECT TOP 1 * FROM CI_APPOBJECTS WHERE SI_ID = '" & qrysrc_dp & "'")

                        For Each qrysrc_dp_obj In qrysrc_dp_res

                            Update_Log("Info", "Export Document " & Document_Name & " (DataProvider)")

                            objects_row = ds.Tables("CMS_REP_DOC_DATAPROVIDERS").NewRow

                            objects_row("EXPORT_TYPE") = "WebI"
                            objects_row("DOCCUID") = Doc_ID
                            objects_row("DOCNAME") = Document_Name
                            objects_row("DPID") = i.ToString

                            ' Universe name and CUID are best-effort: if either read fails, the
                            ' row is still added with those columns left unset.
                            Try

                                objects_row("UNIVERSENAME") = CStr(qrysrc_dp_obj.properties("SI_NAME").Value)
                                objects_row("UNIVERSECUID") = CStr(qrysrc_dp_obj.properties("SI_CUID").Value)
                            Catch
                            End Try
                            objects_row("DPTYPE") = "DPQTC"
                            ds.Tables("CMS_REP_DOC_DATAPROVIDERS").Rows.Add(objects_row)

                        Next


                    Next

                    ' SI_FILES holds SI_NUM_FILES and the names SI_FILE1 to SI_FILEn; all of them
                    ' share the single si_path read below.
                    Num_Elem = boInfoObj.Item(1).Properties.Item("SI_FILES").Properties.Item("SI_NUM_FILES").Value


                    For k = 1 To Num_Elem

                        File_Name = boInfoObj.Item(1).Properties.Item("SI_FILES").Properties.Item("SI_FILE" & k).Value
                        Doc_File_Name = Replace(Replace(boInfoObj.Item(1).Properties.Item("si_files").Properties.Item("si_path").Value, "frs://", ""), "/", "\")

                        Try

                            Objects_File = Nothing
                            ' Each file is copied over the same TempObjects scratch file before it
                            ' is read; a missing source makes FileCopy throw into the Catch, which
                            ' logs it and moves on to the next file.
                            FileCopy(Doc_Root_Path + Doc_File_Name + File_Name, Doc_Path & "TempObjects")
                            Objects_File = FSO.OpenTextFile(Doc_Path & "TempObjects", 1)

                            Dim last_obj As String

                            ' last_obj is reset per file, so duplicates are removed within one
                            ' file only; a name found in two files of the same document yields two
                            ' rows.
                            last_obj = ""

                            While Not Objects_File.AtEndOfStream

                                obj_str_line = Objects_File.ReadLine

                                If InStr(obj_str_line, "<Name>", CompareMethod.Text) > 0 Then

                                    ' InStr positions are 1-based while Substring is 0-based. For
                                    ' "<Name>Revenue</Name>" the opening tag is at 1 and the
                                    ' closing one at 14, so Substring(6, 14 - 1 - 6 = 7) returns
                                    ' "Revenue". Only the first tag on a line is read.
                                    obj_str_line = obj_str_line.Substring(InStr(obj_str_line, "<Name>", CompareMethod.Text) + 5, InStr(obj_str_line, "</Name>", CompareMethod.Text) - InStr(obj_str_line, "<Name>", CompareMethod.Text) - 6)

                                    ' Wrapping every stored name in "|" stops a name such as "Rev"
                                    ' from matching inside "|Revenue|".
                                    If InStr(1, last_obj, "|" & obj_str_line & "|") = 0 Then

                                        last_obj = last_obj & "|" & obj_str_line & "|"

                                        objects_row = ds.Tables("CMS_REP_DOC_OBJECTS").NewRow

                                        ' These rows carry only the document ID and the object
                                        ' name; the file gives no data provider, class or
                                        ' universe, so DPID is "-1" and the other columns hold
                                        ' "n/a".
                                        objects_row("EXPORT_TYPE") = "WebI"
                                        objects_row("DOCID") = Doc_ID
                                        objects_row("DPID") = "-1"
                                        objects_row("TYPE") = "n/a"
                                        objects_row("UNICUID") = "n/a"
                                        objects_row("OBJECTNAME") = obj_str_line
                                        objects_row("CLASSNAME") = "n/a"
                                        objects_row("OPERATOR") = "n/a"
                                        objects_row("OBJECT_NAME") = "n/a"
                                        ds.Tables("CMS_REP_DOC_OBJECTS").Rows.Add(objects_row)

                                    End If
                                End If
                            End While

                            Objects_File.Close()

                        Catch
                            ' Closes the scratch file if it had been opened before the failure, so
                            ' the next copy over TempObjects is not blocked by an open handle.
                            If Objects_File IsNot Nothing Then Objects_File.Close()
                            Update_Log("Error", "Cannot extract data from " & Doc_Root_Path & Doc_File_Name & File_Name & "file")

                        End Try

                    Next

                    ' Counts one step per exported document, whether or not its files could be
                    ' read.
                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1

                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' Writes one QA_CMS row per info object, tagged with source, and then that object's property
    ''' rows. A failure on one object is logged and the loop continues with the next.
    ''' </summary>
    Public Sub Compute_InfoObjects(ByVal source As String, ByRef oInfoObjects As CrystalInfoStoreLib.InfoObjects, ByRef ds As DataSet, ByVal Export_Rights As Boolean)

        Dim users_row As DataRow

        Dim k As Integer

        For k = 1 To oInfoObjects.Count
            Try

                users_row = ds.Tables("QA_CMS").NewRow

                users_row("SOURCE") = source
                users_row("SI_NAME") = oInfoObjects.Item(k).Title
                users_row("SI_ID") = oInfoObjects.Item(k).ID
                users_row("SI_PARENTID") = oInfoObjects.Item(k).ParentID
                users_row("SI_PARENTCUID") = oInfoObjects.Item(k).ParentCUID
                users_row("SI_CUID") = oInfoObjects.Item(k).CUID
                users_row("SI_KIND") = oInfoObjects.Item(k).Kind

                ds.Tables("QA_CMS").Rows.Add(users_row)
                users_row = Nothing
                ' The object row is added before its properties, so a failure while exporting
                ' properties never removes it.
                Compute_InfoObjects_Properties(source, oInfoObjects.Item(k), "", ds)


            Catch ex As System.Exception
                ' The log text calls every object a user, whatever its kind.
                Update_Log("Error", "Error during export of user " & oInfoObjects.Item(k).Title & "; " & ex.Message)
            End Try

        Next k


    End Sub

    ''' <summary>
    ''' Flattens an object's property tree into QA_CMS_PROPERTIES rows two levels deep. A top-level
    ''' property gets PROPERTY_LEVEL "1"; each child of a container gets the container's name as its
    ''' level; deeper containers are only marked "Container" and not descended.
    ''' </summary>
    Public Sub Compute_InfoObjects_Properties(ByVal source As String, ByVal oInfoObject As CrystalInfoStoreLib.InfoObject, ByVal level As String, ByRef ds As DataSet)

        Dim users_row, users_row2 As DataRow
        Dim k As Integer


        For k = 1 To oInfoObject.Properties.Count

            Try
                users_row = ds.Tables("QA_CMS_PROPERTIES").NewRow

                users_row("SOURCE") = source
                users_row("SI_CUID") = oInfoObject.CUID
                users_row("PROPERTY") = oInfoObject.Properties(k).Name
                ' A container's own row holds the word "Container" instead of a value, and its
                ' children are written as separate rows.
                If oInfoObject.Properties.Item(k).Container = True Then
                    users_row("VALUE") = "Container"
                    Dim Num_Var As Integer
                    Dim N As Integer

                    Num_Var = oInfoObject.Properties(k).Properties.Count

                    For N = 1 To Num_Var
                        users_row2 = ds.Tables("QA_CMS_PROPERTIES").NewRow

                        users_row2("SOURCE") = source
                        users_row2("SI_CUID") = oInfoObject.CUID
                        users_row2("PROPERTY") = oInfoObject.Properties(k).Properties(N).Name

                        ' Third-level containers are recorded but their contents are not exported.
                        If oInfoObject.Properties(k).Properties(N).Container = True Then
                            users_row2("VALUE") = "Container"
                        Else

                            users_row2("VALUE") = oInfoObject.Properties(k).Properties(N).Value.ToString

                        End If
                        users_row2("IS_CONTAINER") = oInfoObject.Properties(k).Properties(N).Container
                        users_row2("PROPERTY_LEVEL") = oInfoObject.Properties(k).Name
                        ' Child rows are added before their parent's row, which is added after
                        ' this loop, so in table order the children come first. If a child fails,
                        ' the rows already added stay and the parent's row is lost.
                        ds.Tables("QA_CMS_PROPERTIES").Rows.Add(users_row2)
                        users_row2 = Nothing
                    Next

                Else
                    ' A property whose Value is Nothing throws on ToString; the Catch logs it and
                    ' this property is skipped.
                    users_row("VALUE") = oInfoObject.Properties(k).Value.ToString
                End If

                users_row("IS_CONTAINER") = oInfoObject.Properties(k).Container
                ' Every top-level row, container or not, gets level "1".
                users_row("PROPERTY_LEVEL") = "1"
                ds.Tables("QA_CMS_PROPERTIES").Rows.Add(users_row)

                users_row = Nothing


            Catch ex As System.Exception
                Update_Log("Error", "Error during export of user's properties " & oInfoObject.Title & "; " & ex.Message)
            End Try

        Next k

    End Sub

    ''' <summary>
    ''' Writes ds to XML under path, which is used as a prefix and so must end with a directory
    ''' separator. OneFile chooses one file for the whole DataSet or one file per table; Schema
    ''' chooses an inline schema or a separate QuickAudit_Export_Schema.xml.
    ''' </summary>
    Public Sub Export_Dataset_2xml(ByRef ds As DataSet, ByVal path As String, ByVal Schema As Boolean, ByVal OneFile As Boolean)

        ' export to xml
        Dim index1 As Integer
        Dim total_count As Integer
        total_count = 0

        ' The row total is used only for the log message.
        For index1 = 0 To ds.Tables.Count - 1
            total_count = total_count + ds.Tables(index1).Rows.Count
        Next

        ' The progress bar runs from 1 to the table count plus 1, one step per written table.
        BOXIAna.ProgressTask.Maximum = ds.Tables.Count + 1
        BOXIAna.ProgressTask.Value = 1
        Update_Log("Info", "Exporting " & total_count.ToString & " rows to XML...")

        If OneFile = True Then
            If Schema = True Then
                ' With inline schema, one file carries both the schema and the data.
                ds.WriteXml(path & "QuickAudit_Export.xml", XmlWriteMode.WriteSchema)
            Else
                ' Without inline schema, data and schema go to two separate files.
                ds.WriteXml(path & "QuickAudit_Export.xml", XmlWriteMode.IgnoreSchema)
                ds.WriteXmlSchema(path & "QuickAudit_Export_Schema.xml")
            End If
        Else
            If Schema = True Then
                For index1 = 0 To ds.Tables.Count - 1
                    ' Each table gets its own file, QuickAudit_Export_<TableName>.xml, with its
                    ' schema inline.
                    ds.Tables(index1).WriteXml(path & "QuickAudit_Export_" & ds.Tables(index1).TableName & ".xml", XmlWriteMode.WriteSchema)
                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1
                Next
            Else
                For index1 = 0 To ds.Tables.Count - 1
                    ds.Tables(index1).WriteXml(path & "QuickAudit_Export_" & ds.Tables(index1).TableName & ".xml", XmlWriteMode.IgnoreSchema)
                    ' The whole DataSet's schema is rewritten to the same file on each pass,
                    ' always with the same content; with no tables at all, no schema file is
                    ' written.
                    ds.WriteXmlSchema(path & "QuickAudit_Export_Schema.xml")
                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1
                Next
            End If

        End If

        ' Leaves the bar at the table count once writing is done.
        BOXIAna.ProgressTask.Value = ds.Tables.Count

    End Sub

    'Execute a SQL command whose ? markers are filled with the given text values
    Private Sub Execute_With_Values(ByRef con As ADODB.Connection, ByVal cmd As String, ByVal ParamArray values() As String)
        ' Runs cmd on con with values bound in order to its ? markers; ADO binds these
        ' positionally, and the names p0, p1… are only labels. Every value is sent as a Unicode
        ' string parameter.
        Dim adoCmd As New ADODB.Command
        Dim p As Integer

        adoCmd.ActiveConnection = con
        adoCmd.CommandText = cmd
        For p = 0 To values.Length - 1
            ' The declared size is the value's length, raised to 1 for empty strings so the size
            ' given to ADO is never zero.
            adoCmd.Parameters.Append(adoCmd.CreateParameter("p" & p, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(values(p)), 1), values(p)))
        Next
        ' The command is executed without reading any result.
        adoCmd.Execute()
    End Sub

    ''' <summary>
    ''' Copies every table of ds into the ODBC target table of the same name. Before each table it
    ''' may stamp snapshot dates in CMS_REP_SYSTEM and may delete the table's old rows; then it
    ''' inserts row by row, committing every 200 rows and at the end when commit is set.
    ''' </summary>
    Public Sub Export_DataSet_2ADODB(ByRef con As ADODB.Connection, ByRef ds As DataSet, ByVal delete_records As Boolean, ByVal commit As Boolean)
        Dim index1, j, e As Integer
        Dim source_text As String

        Dim total_count As Integer, lines_count As Integer
        Dim cmd As String
        Dim row_values As List(Of String)

        total_count = 0

        For index1 = 0 To ds.Tables.Count - 1
            total_count = total_count + ds.Tables(index1).Rows.Count
        Next

        ' One step per row, with a margin of five so the bar never passes its maximum.
        BOXIAna.ProgressTask.Maximum = total_count + 5
        BOXIAna.ProgressTask.Value = 1
        Update_Log("Info", "Exporting " & total_count.ToString & " rows to ODBC target...")

        ' export for each table
        For index1 = 0 To ds.Tables.Count - 1

            ' delete records
            Try
                ' Snapshot stamps follow which tables are present: CMS_REP_SEC_ACTORS stamps both
                ' the security and instances snapshots, CMS_REP_DOC_DOCUMENTS both DeskI and WebI,
                ' and CMS_REP_UNI_UNIVERSES the universes snapshot. They are written even when the
                ' table is empty and before its rows.
                If ds.Tables(index1).TableName = "CMS_REP_SEC_ACTORS" Then

                    cmd = "UPDATE CMS_REP_SYSTEM SET Value_Str=? WHERE Variable_Str='SecuritySnapshot'"
                    Execute_With_Values(con, cmd, BOXIAna.Snapshot_Date)

                    cmd = "UPDATE CMS_REP_SYSTEM SET Value_Str=? WHERE Variable_Str='InstancesSnapshot'"
                    Execute_With_Values(con, cmd, BOXIAna.Snapshot_Date)

                    If commit Then
                        cmd = "Commit"
                        ' The commit is sent as the SQL text "Commit"; if the target rejects it,
                        ' the Catch below also skips the delete step for this table.
                        con.Execute(cmd)
                    End If
                End If

                If ds.Tables(index1).TableName = "CMS_REP_DOC_DOCUMENTS" Then
                    cmd = "UPDATE CMS_REP_SYSTEM SET Value_Str=? WHERE Variable_Str='DeskISnapshot'"
                    Execute_With_Values(con, cmd, BOXIAna.Snapshot_Date)
                    cmd = "UPDATE CMS_REP_SYSTEM SET Value_Str=? WHERE Variable_Str='WebISnapshot'"
                    Execute_With_Values(con, cmd, BOXIAna.Snapshot_Date)

                    If commit Then
                        cmd = "Commit"
                        con.Execute(cmd)
                    End If

                End If

                If ds.Tables(index1).TableName = "CMS_REP_UNI_UNIVERSES" Then
                    cmd = "UPDATE CMS_REP_SYSTEM SET Value_Str=? WHERE Variable_Str='UniversesSnapshot'"
                    Execute_With_Values(con, cmd, BOXIAna.Snapshot_Date)

                    If commit Then
                        cmd = "Commit"
                        con.Execute(cmd)
                    End If

                End If


                ' With delete_records every row of the target table is removed before inserting,
                ' so a successful run leaves only this DataSet's rows there.
                If delete_records = True Then
                    cmd = "DELETE FROM " & ds.Tables(index1).TableName
                    con.Execute(cmd)
                    If commit Then
                        cmd = "Commit"
                        con.Execute(cmd)
                    End If

                End If
            Catch ex As System.Exception
                ' The failure is logged and the inserts still run, so without a completed delete
                ' the new rows are added beside the old ones.
                Update_Log("Error", "Deleting old records on ODBC target failed; " & ex.Message)
            End Try

            ' for each table line export
            lines_count = 0
            For j = 0 To ds.Tables(index1).Rows.Count - 1

                ' fill inmemroy sql command with column names
                Try
                    ' Table and column names are placed into the SQL text as they are and must be
                    ' valid identifiers on the target; only the values become parameters. For a
                    ' table T with columns A and B the text is "INSERT INTO T(A,B) VALUES  (?,?)"
                    ' with two values.
                    cmd = "INSERT INTO " & ds.Tables(index1).TableName & "("
                    For e = 0 To ds.Tables(index1).Columns.Count - 1
                        If e = 0 Then
                        Else
                            cmd = cmd & ","
                        End If
                        cmd = cmd & ds.Tables(index1).Columns(e).ColumnName
                    Next

                    ' fill inmemroy sql command with lines data
                    cmd = cmd + ") VALUES "
                    cmd = cmd + " ("
                    row_values = New List(Of String)

                    ' fill inmemroy sql command with lines columns
                    For e = 0 To ds.Tables(index1).Columns.Count - 1

                        If e = 0 Then
                        Else
                            cmd = cmd + ","
                        End If

                        ' Values longer than 2000 characters are cut to 2000; DBNull gives ""
                        ' through ToString, so nulls are inserted as empty strings.
                        If ds.Tables(index1).Rows(j).Item(e).ToString.Length > 2000 Then
                            source_text = ds.Tables(index1).Rows(j).Item(e).ToString.Substring(0, 2000)
                        Else
                            source_text = ds.Tables(index1).Rows(j).Item(e).ToString
                        End If
                        cmd = cmd + "?"
                        row_values.Add(source_text)
                    Next
                    cmd = cmd + ")"

                    ' execute and check
                    Try
                        ' A failing row is logged together with its SQL text and skipped; the
                        ' remaining rows still go in.
                        Execute_With_Values(con, cmd, row_values.ToArray)
                    Catch ex As System.Exception
                        Update_Log("Error", "Error during DB export; " & ex.Message & "; " & cmd)
                    End Try


                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1

                    ' if commit volume reached? do a commit and reset execution counter
                    lines_count = lines_count + 1
                    ' lines_count counts attempted rows, failed or not, and restarts for each
                    ' table, so a commit follows every 200 attempts within a table.
                    If lines_count = 200 Then
                        If commit Then
                            cmd = "Commit"
                            con.Execute(cmd)
                        End If
                        lines_count = 0
                    End If

                Catch ex As System.Exception
                    ' This outer Catch covers failures while building the statement or committing;
                    ' the row is skipped and the loop goes on.
                    Update_Log("Error", "Deleting old records on ODBC target failed; " & ex.Message)
                End Try

            Next

        Next

        ' make the last commits
        If commit Then
            ' A final commit covers the rows after the last multiple of 200.
            cmd = "Commit"
            con.Execute(cmd)
        End If

    End Sub

    ''' <summary>
    ''' Writes each table of ds to its own UTF-8 CSV file under path (which must end with a
    ''' directory separator): one quoted header line of column names, then one quoted line per row.
    ''' </summary>
    Public Sub Export_DataSet_2csv(ByRef ds As DataSet, ByVal path As String)
        Dim FO As StreamWriter
        Dim source_text As String

        Dim index1 As Integer
        Dim j As Integer
        Dim e As Integer
        Dim cmd As String
        Dim total_count As Integer
        Dim cur_file_name As String

        Dim source_sep As String
        Dim sep_start As String
        Dim sep_end As String

        source_sep = ","
        sep_start = """"
        sep_end = """"

        ' The separator becomes quote-comma-quote, so fields join as "a","b" and each line only
        ' needs an opening quote before the first field and a closing quote after the last.
        source_sep = sep_end + "," + sep_start

        total_count = 0

        For index1 = 0 To ds.Tables.Count - 1
            total_count = total_count + ds.Tables(index1).Rows.Count
        Next

        BOXIAna.ProgressTask.Maximum = total_count + 5
        BOXIAna.ProgressTask.Value = 1
        Update_Log("Info", "Exporting " & total_count.ToString & " rows to CSV...")

        ' export for each table
        For index1 = 0 To ds.Tables.Count - 1

            ' The file name comes from the table name and is overwritten on every run.
            cur_file_name = "QuickAudit_" & ds.Tables(index1).TableName & "_Export.csv"
            ' UTF8Encoding(False) writes no byte-order mark; append False truncates an existing
            ' file.
            FO = My.Computer.FileSystem.OpenTextFileWriter(path & cur_file_name, False, New System.Text.UTF8Encoding(False))

            cmd = ""
            ' fill csv line with the columns titles
            For e = 0 To ds.Tables(index1).Columns.Count - 1
                ' The first field opens with a quote; later fields are preceded by the separator.
                If e = 0 Then
                    cmd = sep_start
                Else
                    cmd = cmd + source_sep
                End If
                cmd = cmd + ds.Tables(index1).Columns(e).ColumnName.ToString
            Next
            cmd = cmd + sep_end
            FO.WriteLine(cmd)

            ' for each table line export
            For j = 0 To ds.Tables(index1).Rows.Count - 1

                ' fill csv line with the columns data
                For e = 0 To ds.Tables(index1).Columns.Count - 1
                    If e = 0 Then
                        cmd = sep_start
                    Else
                        cmd = cmd + source_sep
                    End If

                    ' Values longer than 3000 characters are cut before escaping, so doubled
                    ' quotes can still make the written field longer than 3000.
                    If ds.Tables(index1).Rows(j).Item(e).ToString.Length > 3000 Then
                        source_text = ds.Tables(index1).Rows(j).Item(e).ToString.Substring(0, 3000)
                    Else
                        source_text = ds.Tables(index1).Rows(j).Item(e).ToString
                    End If
                    ' Quotes are doubled and CR and LF turned into spaces, so each row stays on
                    ' one physical line: the values ab and c"d are written as "ab","c""d".
                    source_text = Replace(source_text, """", """""")
                    source_text = Replace(source_text, vbLf, " ")
                    source_text = Replace(source_text, vbCr, " ")
                    cmd = cmd & source_text
                Next
                cmd = cmd + sep_end
                FO.WriteLine(cmd)

                BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1

            Next
            ' Each table's file is closed before the next one is opened; a table with no rows
            ' still gets its header line.
            FO.Close()
        Next

    End Sub
    ''' <summary>
    ''' Logs on to the CMS, creates the security tables in ds and the summary table in ds_snap, then
    ''' fills them section by section according to the check boxes under TreeView node 0, and always
    ''' logs off at the end. Tables.Add throws if a table name already exists, so both DataSets must
    ''' be new for each call.
    ''' </summary>
    Public Sub Export_CMS(ByRef ds As DataSet, ByRef ds_snap As DataSet)

        BOXIAna.ProgressTask.Value = 0

        Dim oApp As CrystalEnterpriseLib.EnterpriseSession
        Dim oSessionMgr As New CrystalEnterpriseLib.SessionMgr

        Update_Log("Info", "Log in BusinessObjects CMS")
        ' Logon sits outside the Try, so a failed logon propagates to the caller with nothing to
        ' log off; once it succeeds, the Finally always logs off.
        oApp = oSessionMgr.Logon(BOXIAna.LoginTxt.Text, BOXIAna.PasswordTxt.Text, BOXIAna.CMSTxt.Text, "secEnterprise")
        Try
        Dim oInfoStore As CrystalInfoStoreLib.InfoStore = oApp.Service("", "InfoStore")
        Update_Log("Info", "Login success")

        ' The summary table's four string columns are defined here; this method adds no rows to
        ' it.
        ds_snap.Tables.Add("CMS_SUMMARY_SNAPSHOT")

        ds_snap.Tables("CMS_SUMMARY_SNAPSHOT").Columns.Add("SNAPSHOT_DATE", System.Type.GetType("System.String"))
        ds_snap.Tables("CMS_SUMMARY_SNAPSHOT").Columns.Add("DIMENSION", System.Type.GetType("System.String"))
        ds_snap.Tables("CMS_SUMMARY_SNAPSHOT").Columns.Add("SUMMARY_TYPE", System.Type.GetType("System.String"))
        ds_snap.Tables("CMS_SUMMARY_SNAPSHOT").Columns.Add("VALUE", System.Type.GetType("System.String"))

        ' Every column is String, so each value assigned below is stored as text.
        ds.Tables.Add("CMS_REP_SEC_ACTORS")

        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_ID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_KIND", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_NAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_DESCRIPTION", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_USERFULLNAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_EMAIL_ADDRESS", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_CREATION_TIME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_UPDATE_TS", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_CHANGEPASSWORD", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_FORCE_PASSWORD_CHANGE", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_PASSWORDEXPIRE", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ACTORS").Columns.Add("SI_NAMEDUSER", System.Type.GetType("System.String"))

        ds.Tables.Add("CMS_REP_SEC_ALIASES")

        ds.Tables("CMS_REP_SEC_ALIASES").Columns.Add("SI_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ALIASES").Columns.Add("SI_NAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ALIASES").Columns.Add("SI_DISABLED", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_ALIASES").Columns.Add("SI_ID", System.Type.GetType("System.String"))

        ds.Tables.Add("CMS_REP_SEC_LINKS")

        ds.Tables("CMS_REP_SEC_LINKS").Columns.Add("LINK_TYPE", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_LINKS").Columns.Add("ID_FROM", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_LINKS").Columns.Add("ID_TO", System.Type.GetType("System.String"))

        ds.Tables.Add("CMS_REP_SEC_OBJECTS")

        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("OBJ_TYPE", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_GUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_ID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_KIND", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_NAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_OWNER", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_PARENT_FOLDER_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_ATTR1", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_ATTR1_DESC", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_PARENT_FOLDER", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_PARENT_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_OWNER_ID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_OBJECTS").Columns.Add("SI_DESCRIPTION", System.Type.GetType("System.String"))

        ds.Tables.Add("CMS_REP_SEC_RIGHTS")

        ds.Tables("CMS_REP_SEC_RIGHTS").Columns.Add("OBJECT_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_RIGHTS").Columns.Add("ACTOR_NAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_RIGHTS").Columns.Add("INHERITED", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_RIGHTS").Columns.Add("ACTOR_ID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_RIGHTS").Columns.Add("ROLE", System.Type.GetType("System.String"))

        ds.Tables.Add("CMS_REP_SEC_INSTANCES")

        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_GUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_KIND", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_NAME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_ID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_OWNER", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_PARENT_FOLDER_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_PARENT_FOLDER", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_PARENT_CUID", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_CREATION_TIME", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_INSTANSE_OBJECTS", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_STATUS", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_ERROR", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_DESTINATION", System.Type.GetType("System.String"))
        ds.Tables("CMS_REP_SEC_INSTANCES").Columns.Add("SI_OWNER_ID", System.Type.GetType("System.String"))


        Dim objects_row As DataRow

        Dim oInfoObjects As CrystalInfoStoreLib.InfoObjects

        Dim description As String
        Dim i As Integer, k As Integer, m As Integer

        Update_Log("Info", "Start Summary Export")


        ' Export of users and groups
        '##########################################################

        ' LIST EXPORT
        If BOXIAna.TreeView.Nodes(0).Nodes(0).Checked = True Then

            ' Node 0's children select the sections: child 0 users and groups, child 1 universes
            ' and connections, child 2 reports and folders; the first child of 1 and of 2 adds
            ' rights, and the second child of 2 adds instances.
            Update_Log("Info", "Query SYSTEMOBJECTS table for users and groups")
            BOXIAna.ProgressTask.Maximum = 10
            BOXIAna.ProgressTask.Value = 1
            ' The TOP count is limit_users as set by Validate_Key, so the licence decides how many
            ' users and groups are read: 10 by default, 50 or 10 for expired keys, 1000000 for
            ' unlimited ones.
            oInfoObjects = oInfoStore.Query("SELECT TOP " & BOXIAna.limit_users & " * FROM CI_SYSTEMOBJECTS WHERE SI_PROGID='CrystalEnterprise.USER' OR SI_PROGID='CrystalEnterprise.UserGroup'")
            BOXIAna.ProgressTask.Value = 10
            BOXIAna.ProgressTask.Value = 0
            BOXIAna.ProgressTask.Maximum = oInfoObjects.Count

            ' Each object is handled in its own Try, so one bad user or group only costs that
            ' object's rows.
            For k = 1 To oInfoObjects.Count
                BOXIAna.ProgressTask.Value = k

                Try
                    objects_row = ds.Tables("CMS_REP_SEC_ACTORS").NewRow

                    objects_row("SI_CUID") = oInfoObjects.Item(k).CUID
                    objects_row("SI_ID") = oInfoObjects.Item(k).ID
                    objects_row("SI_KIND") = oInfoObjects.Item(k).Kind
                    objects_row("SI_NAME") = oInfoObjects.Item(k).Title
                    objects_row("SI_DESCRIPTION") = oInfoObjects.Item(k).Description
                    objects_row("SI_CREATION_TIME") = oInfoObjects.Item(k).Properties.Item("SI_CREATION_TIME").Value
                    objects_row("SI_UPDATE_TS") = oInfoObjects.Item(k).Properties.Item("SI_UPDATE_TS").Value

                    ' Only users get the password and contact columns; group rows leave them
                    ' DBNull.
                    If oInfoObjects.Item(k).Kind = "User" Then
                        ' Export Specific User properties
                        ' FULL NAME AND E-MAIL ARE READ SEPARATELY, SOME LICENCE KEYS DON'T SUPPORT THEM
                        Try
                            objects_row("SI_USERFULLNAME") = oInfoObjects.Item(k).Properties.Item("SI_USERFULLNAME").Value

                        Catch ex As Exception
                            objects_row("SI_USERFULLNAME") = ""
                        End Try

                        Try
                            objects_row("SI_EMAIL_ADDRESS") = oInfoObjects.Item(k).Properties.Item("SI_EMAIL_ADDRESS").Value
                        Catch ex As Exception
                            objects_row("SI_EMAIL_ADDRESS") = ""
                        End Try


                        ' These four reads have no Try of their own: a failure jumps to the Catch
                        ' below, so this actor row and its aliases are not added, while links are
                        ' still attempted.
                        objects_row("SI_CHANGEPASSWORD") = oInfoObjects.Item(k).Properties.Item("SI_CHANGEPASSWORD").Value
                        objects_row("SI_FORCE_PASSWORD_CHANGE") = oInfoObjects.Item(k).Properties.Item("SI_FORCE_PASSWORD_CHANGE").Value
                        objects_row("SI_PASSWORDEXPIRE") = oInfoObjects.Item(k).Properties.Item("SI_PASSWORDEXPIRE").Value
                        objects_row("SI_NAMEDUSER") = oInfoObjects.Item(k).Properties.Item("SI_NAMEDUSER").Value

                    End If

                    ds.Tables("CMS_REP_SEC_ACTORS").Rows.Add(objects_row)
                    objects_row = Nothing

                    ' Export Aliases
                    For m = 1 To oInfoObjects.Item(k).Properties.Item("SI_ALIASES").Properties.Item("SI_TOTAL").Value
                        ' SI_ALIASES holds SI_TOTAL plus sub-bags named "1" to "n", each with
                        ' SI_NAME, SI_DISABLED and SI_ID; the aliases reuse the owner's CUID as
                        ' their key.
                        objects_row = ds.Tables("CMS_REP_SEC_ALIASES").NewRow

                        objects_row("SI_CUID") = oInfoObjects.Item(k).CUID
                        objects_row("SI_NAME") = oInfoObjects.Item(k).Properties.Item("SI_ALIASES").Properties.Item(m.ToString).Properties.Item("SI_NAME").Value
                        objects_row("SI_DISABLED") = oInfoObjects.Item(k).Properties.Item("SI_ALIASES").Properties.Item(m.ToString).Properties.Item("SI_DISABLED").Value
                        objects_row("SI_ID") = oInfoObjects.Item(k).Properties.Item("SI_ALIASES").Properties.Item(m.ToString).Properties.Item("SI_ID").Value
                        ds.Tables("CMS_REP_SEC_ALIASES").Rows.Add(objects_row)
                        objects_row = Nothing
                    Next

                Catch ex As System.Exception
                    ' After this error the link export below still runs for the same object.
                    Update_Log("Error", "Error during export of user " & oInfoObjects.Item(k).Title & "; " & ex.Message)
                End Try

                ' Export Links
                ' Member of
                Try
                    ' Each entry of SI_GROUP_MEMBERS becomes a "Member" link whose ID_FROM is the
                    ' entry's value and ID_TO is this object's ID. Any failure here or in the
                    ' subgroup loop is swallowed without a log entry, and a failure here also
                    ' skips the subgroup loop.
                    For m = 1 To oInfoObjects.Item(k).Properties.Item("SI_GROUP_MEMBERS").Properties.Item("SI_TOTAL").Value
                        objects_row = ds.Tables("CMS_REP_SEC_LINKS").NewRow
                        objects_row("LINK_TYPE") = "Member"
                        objects_row("ID_FROM") = oInfoObjects.Item(k).Properties.Item("SI_GROUP_MEMBERS").Properties.Item(m.ToString).Value
                        objects_row("ID_TO") = oInfoObjects.Item(k).ID
                        ds.Tables("CMS_REP_SEC_LINKS").Rows.Add(objects_row)
                        objects_row = Nothing
                    Next

                    ' Subgroup of
                    For m = 1 To oInfoObjects.Item(k).Properties.Item("SI_SUBGROUPS").Properties.Item("SI_TOTAL").Value
                        ' Subgroups are written like members, with LINK_TYPE "Sub Group" and ID_TO
                        ' this object's ID.
                        objects_row = ds.Tables("CMS_REP_SEC_LINKS").NewRow
                        objects_row("LINK_TYPE") = "Sub Group"
                        objects_row("ID_FROM") = oInfoObjects.Item(k).Properties.Item("SI_SUBGROUPS").Properties.Item(m.ToString).Value
                        objects_row("ID_TO") = oInfoObjects.Item(k).ID
                        ds.Tables("CMS_REP_SEC_LINKS").Rows.Add(objects_row)
                        objects_row = Nothing
                    Next
                Catch ex As System.Exception
                End Try

            Next

            ' The overall bar advances by a fixed amount per finished section.
            BOXIAna.ProgressBar.Value = BOXIAna.ProgressBar.Value + 20

        End If
        ' Export of reports and folders
        '############################################################

        If BOXIAna.TreeView.Nodes(0).Nodes(2).Checked = True Then
            BOXIAna.ProgressTask.Value = 0

            Update_Log("Info", "Query INFOOBJECTS table for reports and folders")
            ' Reads up to limit_objects non-instance objects of the kinds Webi, FullClient and
            ' Folder.
            oInfoObjects = oInfoStore.Query("SELECT TOP " & BOXIAna.limit_objects & " * FROM CI_INFOOBJECTS WHERE SI_INSTANCE = 'false' and SI_KIND IN('Webi','FullClient','Folder')")

            BOXIAna.ProgressTask.Maximum = oInfoObjects.Count

            Dim oSIS As SecurityInfo
            Dim RightString As String

            For i = 1 To oInfoObjects.Count
                BOXIAna.ProgressTask.Value = i

                Dim fulldir As String
                Dim extrainfo As String
                fulldir = ""
                extrainfo = ""


                ' data
                If oInfoObjects.Item(i).Properties.Item("SI_KIND").Value = "Folder" Then
                    fulldir = ""
                    ' Builds a folder's path by prepending each name: with SI_NUM_FOLDERS = 2,
                    ' SI_FOLDER_NAME1 "A" and SI_FOLDER_NAME2 "B", fulldir is "A/" after the first
                    ' pass and "B/A/" after the second. Non-folders keep "" in both SI_ATTR1 and
                    ' SI_ATTR1_DESC.
                    For k = 1 To oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_NUM_FOLDERS").Value
                        fulldir = oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_FOLDER_NAME" & k).Value & "/" & fulldir
                        extrainfo = "Full Path"
                    Next
                End If

                ' Description is optional; a missing property gives an empty string.
                Try
                    description = oInfoObjects.Item(i).Properties.Item("SI_DESCRIPTION").Value
                Catch
                    description = ""
                End Try

                objects_row = ds.Tables("CMS_REP_SEC_OBJECTS").NewRow

                objects_row("OBJ_TYPE") = "Infoview"
                ' These reads have no Try, so any exception here or later in the section outside
                ' the inner Try blocks ends the whole export, logs off in the Finally and reaches
                ' the caller.
                objects_row("SI_GUID") = oInfoObjects.Item(i).Properties.Item("SI_GUID").Value
                objects_row("SI_ID") = oInfoObjects.Item(i).ID
                objects_row("SI_CUID") = oInfoObjects.Item(i).CUID

                objects_row("SI_KIND") = oInfoObjects.Item(i).Kind
                objects_row("SI_NAME") = oInfoObjects.Item(i).Title
                objects_row("SI_OWNER") = oInfoObjects.Item(i).Properties.Item("SI_OWNER").Value
                objects_row("SI_PARENT_FOLDER_CUID") = oInfoObjects.Item(i).ParentCUID
                objects_row("SI_ATTR1") = fulldir
                objects_row("SI_ATTR1_DESC") = extrainfo
                objects_row("SI_PARENT_FOLDER") = oInfoObjects.Item(i).Properties.Item("SI_PARENT_FOLDER").Value
                objects_row("SI_PARENT_CUID") = oInfoObjects.Item(i).ParentCUID
                objects_row("SI_OWNER_ID") = oInfoObjects.Item(i).Properties.Item("SI_OWNERID").Value

                objects_row("SI_DESCRIPTION") = description

                ' Add the new row to the Objects data table.
                ds.Tables("CMS_REP_SEC_OBJECTS").Rows.Add(objects_row)

                objects_row = Nothing


                ' Link reports to DP (single UNV_ID to qrysrc field)
                If oInfoObjects.Item(i).Properties.Item("SI_KIND").Value = "Folder" Then
                Else

                    ' For each report, every entry of SI_UNIVERSE becomes a "Uni_DP" link from the
                    ' report's ID to that query source; an object without the bag is only noted in
                    ' the log.
                    Try
                        ' Here UNV_ID is replaced by a qrysrc (Query Service ID)
                        For k = 1 To oInfoObjects.Item(i).Properties.Item("SI_UNIVERSE").Properties.Item("SI_TOTAL").Value
                            objects_row = ds.Tables("CMS_REP_SEC_LINKS").NewRow
                            objects_row("LINK_TYPE") = "Uni_DP"
                            objects_row("ID_FROM") = oInfoObjects.Item(i).Properties.Item("SI_ID").Value
                            objects_row("ID_TO") = oInfoObjects.Item(i).Properties.Item("SI_UNIVERSE").Properties.Item(k.ToString).Value
                            ds.Tables("CMS_REP_SEC_LINKS").Rows.Add(objects_row)
                            objects_row = Nothing
                        Next
                    Catch ex As Exception
                        Update_Log("Info", "Object " & oInfoObjects.Item(i).Properties.Item("SI_NAME").Value & "' has no DP")
                    End Try
                End If


                ' Rights are read only when the rights box under the reports node is checked.
                If BOXIAna.TreeView.Nodes(0).Nodes(2).Nodes(0).Checked = True Then
                    oSIS = oInfoObjects.Item(i).SecurityInfo

                    For m = 1 To oSIS.ObjectPrincipals.Count
                        RightString = "Unknown"
                        ' The enum's own name is the fallback label; the six known roles below
                        ' replace it with readable text, and any other role keeps the enum name.
                        RightString = oSIS.ObjectPrincipals(m).Role.ToString

                        Select Case oSIS.ObjectPrincipals(m).Role
                            Case CrystalPluginMgrLib.CeRole.ceRoleAdvanced
                                RightString = "Advanced"
                            Case CrystalPluginMgrLib.CeRole.ceRoleFullControl
                                RightString = "Full Control"
                            Case CrystalPluginMgrLib.CeRole.ceRoleNoAccess
                                RightString = "No Access"
                            Case CrystalPluginMgrLib.CeRole.ceRoleSchedule
                                RightString = "Schedule"
                            Case CrystalPluginMgrLib.CeRole.ceRoleView
                                RightString = "View"
                            Case CrystalPluginMgrLib.CeRole.ceRoleViewOnDemand
                                RightString = "View On Demand"
                        End Select

                        objects_row = ds.Tables("CMS_REP_SEC_RIGHTS").NewRow

                        objects_row("OBJECT_CUID") = oInfoObjects.Item(i).CUID

                        objects_row("ACTOR_NAME") = oSIS.ObjectPrincipals(m).Name
                        objects_row("ACTOR_NAME") = oSIS.ObjectPrincipals(m).Name
                        objects_row("INHERITED") = oSIS.ObjectPrincipals(m).Inherited
                        objects_row("ACTOR_ID") = oSIS.ObjectPrincipals(m).ID

                        objects_row("ROLE") = RightString

                        ds.Tables("CMS_REP_SEC_RIGHTS").Rows.Add(objects_row)
                        objects_row = Nothing

                    Next

                End If
            Next
            ' Fixed step for the finished reports section.
            BOXIAna.ProgressBar.Value = BOXIAna.ProgressBar.Value + 60

        End If
        ' export universes, universe folders and connections

        If BOXIAna.TreeView.Nodes(0).Nodes(1).Checked = True Then

            BOXIAna.ProgressTask.Value = 0

            Update_Log("Info", "Query APPOBJECTS table for universes and connections")
            ' Reads up to limit_objects universes, universe folders and connections from the
            ' application objects.
            oInfoObjects = oInfoStore.Query("SELECT TOP " & BOXIAna.limit_objects & " * FROM CI_APPOBJECTS WHERE SI_KIND IN ('Universe','Folder','MetaData.DataConnection')")

            BOXIAna.ProgressTask.Maximum = oInfoObjects.Count

            Dim oSIS As SecurityInfo
            Dim RightString As String

            For i = 1 To oInfoObjects.Count

                BOXIAna.ProgressTask.Value = i
                'Compute of the complete path from root without the current folder name

                Dim fulldir As String
                Dim extrainfo As String
                fulldir = ""
                extrainfo = ""

                ' Same path-building rule as the reports section: highest-numbered folder name
                ' first, each followed by "/".
                If oInfoObjects.Item(i).Properties.Item("SI_KIND").Value = "Folder" Then
                    fulldir = ""
                    For k = 1 To oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_NUM_FOLDERS").Value
                        fulldir = oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_FOLDER_NAME" & k).Value & "/" & fulldir
                        extrainfo = "Full Path"
                    Next
                End If



                If oInfoObjects.Item(i).Properties.Item("SI_KIND").Value = "Folder" Then
                    fulldir = ""
                    For k = 1 To oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_NUM_FOLDERS").Value
                        fulldir = oInfoObjects.Item(i).Properties.Item("SI_PATH").Properties.Item("SI_FOLDER_NAME" & k).Value & "/" & fulldir
                    Next
                    extrainfo = "Full Path"
                End If


                Try
                    description = oInfoObjects.Item(i).Properties.Item("SI_DESCRIPTION").Value
                Catch
                    description = ""
                End Try

                objects_row = ds.Tables("CMS_REP_SEC_OBJECTS").NewRow

                ' "Application" marks these rows apart from the "Infoview" rows that the reports
                ' section writes into the same table.
                objects_row("OBJ_TYPE") = "Application"

                objects_row("SI_GUID") = oInfoObjects.Item(i).Properties.Item("SI_GUID").Value
                objects_row("SI_ID") = oInfoObjects.Item(i).ID
                objects_row("SI_CUID") = oInfoObjects.Item(i).CUID

                objects_row("SI_KIND") = oInfoObjects.Item(i).Kind
                objects_row("SI_NAME") = oInfoObjects.Item(i).Title
                objects_row("SI_OWNER") = oInfoObjects.Item(i).Properties.Item("SI_OWNER").Value
                objects_row("SI_PARENT_FOLDER_CUID") = oInfoObjects.Item(i).ParentCUID
                objects_row("SI_ATTR1") = fulldir
                objects_row("SI_ATTR1_DESC") = extrainfo
                objects_row("SI_PARENT_FOLDER") = oInfoObjects.Item(i).Properties.Item("SI_PARENT_FOLDER").Value
                objects_row("SI_PARENT_CUID") = oInfoObjects.Item(i).ParentCUID
                objects_row("SI_OWNER_ID") = oInfoObjects.Item(i).Properties.Item("SI_OWNERID").Value
                objects_row("SI_DESCRIPTION") = description

                ' Add the new row to the Objects data table.
                ds.Tables("CMS_REP_SEC_OBJECTS").Rows.Add(objects_row)

                objects_row = Nothing


                ' Only universes carry SI_DATACONNECTION; each entry becomes a "Uni_Connection"
                ' link from the universe's ID to the connection.
                If oInfoObjects.Item(i).Properties.Item("SI_KIND").Value = "Universe" Then

                    Try
                        For k = 1 To oInfoObjects.Item(i).Properties.Item("SI_DATACONNECTION").Properties.Item("SI_TOTAL").Value
                            objects_row = ds.Tables("CMS_REP_SEC_LINKS").NewRow
                            objects_row("LINK_TYPE") = "Uni_Connection"
                            objects_row("ID_FROM") = oInfoObjects.Item(i).Properties.Item("SI_ID").Value
                            objects_row("ID_TO") = oInfoObjects.Item(i).Properties.Item("SI_DATACONNECTION").Properties.Item(k.ToString).Value
                            ds.Tables("CMS_REP_SEC_LINKS").Rows.Add(objects_row)
                            objects_row = Nothing
                        Next

                    Catch ex As Exception
                        Update_Log("Info", "Object " & oInfoObjects.Item(i).Properties.Item("SI_NAME").Value & "' has no Connection")

                    End Try


                End If


                'Security search for objects

                If BOXIAna.TreeView.Nodes(0).Nodes(1).Nodes(0).Checked = True Then
                    ' Rights are read the same way as for reports, controlled by the rights box
                    ' under the universes node.
                    oSIS = oInfoObjects.Item(i).SecurityInfo
                    For m = 1 To oSIS.ObjectPrincipals.Count

                        RightString = "Unknown"

                        RightString = oSIS.ObjectPrincipals(m).Role.ToString

                        Select Case oSIS.ObjectPrincipals(m).Role
                            Case CrystalPluginMgrLib.CeRole.ceRoleAdvanced
                                RightString = "Advanced"
                            Case CrystalPluginMgrLib.CeRole.ceRoleFullControl
                                RightString = "Full Control"
                            Case CrystalPluginMgrLib.CeRole.ceRoleNoAccess
                                RightString = "No Access"
                            Case CrystalPluginMgrLib.CeRole.ceRoleSchedule
                                RightString = "Schedule"
                            Case CrystalPluginMgrLib.CeRole.ceRoleView
                                RightString = "View"
                            Case CrystalPluginMgrLib.CeRole.ceRoleViewOnDemand
                                RightString = "View On Demand"
                        End Select


                        objects_row = ds.Tables("CMS_REP_SEC_RIGHTS").NewRow
                        objects_row("OBJECT_CUID") = oInfoObjects.Item(i).CUID

                        objects_row("ACTOR_NAME") = oSIS.ObjectPrincipals(m).Name
                        objects_row("ACTOR_NAME") = oSIS.ObjectPrincipals(m).Name
                        objects_row("INHERITED") = oSIS.ObjectPrincipals(m).Inherited
                        objects_row("ACTOR_ID") = oSIS.ObjectPrincipals(m).ID

                        objects_row("ROLE") = RightString

                        ds.Tables("CMS_REP_SEC_RIGHTS").Rows.Add(objects_row)
                        objects_row = Nothing

                    Next

                End If
            Next
            BOXIAna.ProgressBar.Value = BOXIAna.ProgressBar.Value + 30

        End If

        ' export instances
        If BOXIAna.TreeView.Nodes(0).Nodes(2).Nodes(1).Checked = True Then

            BOXIAna.ProgressTask.Value = 0

            Update_Log("Info", "Query INFOOBJECTS table for instances")
            ' Reads up to limit_objects objects whose SI_INSTANCE is not 'False', over a wider
            ' list of kinds than the reports section.
            oInfoObjects = oInfoStore.Query("SELECT TOP " & BOXIAna.limit_objects & " * FROM CI_INFOOBJECTS WHERE SI_INSTANCE != 'False' and SI_KIND IN('Webi','FullClient','Folder','Category','Connection','CrystalReport','Event','Pdf','Powerpoint','Rtf','Txt','Word','Excel')")
            BOXIAna.ProgressTask.Maximum = oInfoObjects.Count


            ' SchedulingInfo supplies the status, error text and destination of each instance.
            Dim oInfoSIS As SchedulingInfo

            For i = 1 To oInfoObjects.Count

                BOXIAna.ProgressTask.Value = i

                'get scheduling info
                oInfoSIS = oInfoObjects.Item(i).SchedulingInfo

                objects_row = ds.Tables("CMS_REP_SEC_INSTANCES").NewRow

                objects_row("SI_GUID") = oInfoObjects.Item(i).Properties.Item("SI_GUID").Value
                objects_row("SI_KIND") = oInfoObjects.Item(i).Properties.Item("SI_KIND").Value
                objects_row("SI_NAME") = oInfoObjects.Item(i).Properties.Item("SI_NAME").Value
                objects_row("SI_ID") = oInfoObjects.Item(i).Properties.Item("SI_ID").Value
                objects_row("SI_OWNER") = oInfoObjects.Item(i).Properties.Item("SI_OWNER").Value
                objects_row("SI_PARENT_FOLDER_CUID") = oInfoObjects.Item(i).Properties.Item("SI_PARENT_FOLDER_CUID").Value
                objects_row("SI_PARENT_FOLDER") = oInfoObjects.Item(i).Properties.Item("SI_PARENT_FOLDER").Value
                objects_row("SI_CUID") = oInfoObjects.Item(i).Properties.Item("SI_CUID").Value
                objects_row("SI_PARENT_CUID") = oInfoObjects.Item(i).Properties.Item("SI_PARENT_CUID").Value
                objects_row("SI_CREATION_TIME") = oInfoObjects.Item(i).Properties.Item("SI_CREATION_TIME").Value
                objects_row("SI_INSTANSE_OBJECTS") = oInfoObjects.Item(i).Properties.Item("SI_INSTANCE_OBJECT").Value
                ' Substring(8) drops the first eight characters of the status enum's name and
                ' keeps the rest; a name shorter than eight characters would throw here and end
                ' the export.
                objects_row("SI_STATUS") = oInfoSIS.Status.ToString.Substring(8)
                objects_row("SI_ERROR") = oInfoSIS.ErrorMessage
                objects_row("SI_DESTINATION") = oInfoSIS.Destination.Name
                objects_row("SI_OWNER_ID") = oInfoObjects.Item(i).Properties.Item("SI_OWNERID").Value

                ' Add the new row to the Instances data table.
                ds.Tables("CMS_REP_SEC_INSTANCES").Rows.Add(objects_row)

                objects_row = Nothing

            Next
            ' Fixed step for the finished instances section.
            BOXIAna.ProgressBar.Value = BOXIAna.ProgressBar.Value + 60

        End If
        Finally
            ' Runs after every path that got past Logon, including exceptions, which still
            ' propagate after the logoff.
            oApp.Logoff()
        End Try

    End Sub

    ' Desktop Intelligence export
    Public Sub Export_DeskI_Doc2(ByRef ds As DataSet)

        ' Starts the zenbeno.Application automation object hidden and non-interactive, logs on
        ' with the BOXIAna credentials, exports every checked ".rep" document under TreeView node
        ' 2 into ds, then quits. The CMS_REP_DOC_* tables it fills must already exist in ds.
        Try
            Dim ObjDeskI As New zenbeno.Application

            ' Visibility and interactivity are set both before and after Logon.
            ObjDeskI.Application.Visible = False
            ObjDeskI.Interactive = False

            Update_Log("Info", "Desktop Intelligence Started")
            ObjDeskI.Logon(BOXIAna.LoginTxt.Text, BOXIAna.PasswordTxt.Text, BOXIAna.CMSTxt.Text, "secEnterprise")
            Update_Log("Info", "DeskI Login success")

            ObjDeskI.Interactive = False
            ObjDeskI.Visible = False

            ' Node 2 holds the Desktop Intelligence documents; the walk decides which ones are
            ' exported by their check boxes.
            Export_DeskI_From_Tree(BOXIAna.TreeView.Nodes(2), ds, ObjDeskI)

            Update_Log("Info", "Log off and close Desktop Intelligence")

            ' Quit is reached only when every step above succeeded.
            ObjDeskI.Quit()

            ObjDeskI = Nothing

        Catch ex As Exception
            ' The full exception text is logged, followed by a short summary line.
            Update_Log("Error", "An Error Occured:  " & ex.ToString)
            Update_Log("Error", "DeskI cannot start or connect to the CMS")
        End Try
    End Sub

    ''' <summary>
    ''' Walks a TreeView subtree like the WebI walk: nodes without ".rep" are searched as folders,
    ''' and checked ".rep" nodes are opened through the automation object, and their variables, data
    ''' providers, conditions and result objects are written to ds. Always returns False.
    ''' </summary>
    Private Function Export_DeskI_From_Tree(ByVal Parent_Node As TreeNode, ByRef ds As DataSet, ByRef ObjDeskI As zenbeno.Application) As Boolean

        Export_DeskI_From_Tree = False

        Dim Child_Node As TreeNode

        Dim ID As String
        Dim Folder_ID As String
        Dim Folder_name As String
        Dim Document_Name As String
        Dim objects_row As DataRow

        Dim objDocs As zenbeno.Documents

        Dim TempDoc As String

        Dim operator_text As String

        Dim j, k, m As Integer
        objDocs = ObjDeskI.Documents

        ' Search throught the node to find the repactive document ID
        For Each Child_Node In Parent_Node.Nodes


            ' A folder node is searched whatever its check state; only document nodes' check boxes
            ' select documents.
            If InStr(Child_Node.Text, ".rep") = 0 Then
                Export_DeskI_From_Tree(Child_Node, ds, ObjDeskI)
            Else

                ' If selected
                If Child_Node.Checked = True Then
                    'SI_CUID
                    ID = Child_Node.ToolTipText

                    ' Warning folder ID is actually the SI_CUID
                    Folder_ID = Child_Node.Parent.ToolTipText
                    Document_Name = Child_Node.Text

                    ' Same trimming of the root segment as in the WebI walk, then "\" becomes "/":
                    ' "Root\Sales\Monthly" gives "Sales/Monthly", the folder path that
                    ' OpenFromEnterprise expects below.
                    Folder_name = Right(Child_Node.Parent.FullPath, Len(Child_Node.Parent.FullPath) - InStr(Child_Node.Parent.FullPath, "\"))
                    Folder_name = Replace(Folder_name, "\", "/")

                    ' A missing CUID is logged but the document is still exported, with an empty
                    ' UNIQUEID.
                    If Len(ID) < 1 Then Update_Log("Error", "Doc ID missing " & Folder_name & "/" & Document_Name)

                    Update_Log("Info", "Export Document " & Folder_name & "/" & Document_Name & "'s parameters")

                    ' The documents row is added before the Try, so it stays even when the
                    ' document cannot be opened.
                    objects_row = ds.Tables("CMS_REP_DOC_DOCUMENTS").NewRow

                    objects_row("EXPORT_TYPE") = "DeskI"

                    objects_row("UNIQUEID") = ID
                    objects_row("TYPE") = "FullClient"
                    objects_row("DOC_NAME") = Document_Name
                    objects_row("FOLDERCUID") = Folder_ID

                    ds.Tables("CMS_REP_DOC_DOCUMENTS").Rows.Add(objects_row)

                    Update_Log("Info", "Import " & Folder_name & "\" & Document_Name)

                    Try
                        Dim oDoc As zenbeno.Document

                        ' The document is opened by name and folder path, not by its CUID.
                        oDoc = ObjDeskI.Documents.OpenFromEnterprise(Document_Name, Folder_name, zenbeno.BoEnterpriseFolderKind.boFolder)
                        ' Get Document variable information

                        Update_Log("Info", "Export Document " & Document_Name & " Variables")

                        For j = 1 To oDoc.DocumentVariables.Count

                            ' The flag is compared as the text "False", so only variables that do
                            ' not come from a data provider are written.
                            If oDoc.DocumentVariables.Item(j).IsDataProviderObject = "False" Then
                                objects_row = ds.Tables("CMS_REP_DOC_VARIABLES").NewRow
                                objects_row("EXPORT_TYPE") = "DeskI"
                                objects_row("DOCID") = ID
                                objects_row("VARIABLE_NAME") = oDoc.DocumentVariables.Item(j).Name
                                objects_row("VARIABLE_FORMULA") = oDoc.DocumentVariables.Item(j).Formula
                                objects_row("VARIABLE_QUALIFICATION") = oDoc.DocumentVariables.Item(j).Qualification.ToString
                                ds.Tables("CMS_REP_DOC_VARIABLES").Rows.Add(objects_row)
                            End If
                        Next

                        For j = 1 To oDoc.DataProviders.Count

                            ' Only providers whose type reads "DPQTC" are loaded and have their
                            ' queries exported; all others get a data-provider row only, in the
                            ' Else branch.
                            If (oDoc.DataProviders.Item(j).GetType = "DPQTC") Then

                                ' The provider's Queries are read only after this Load.
                                oDoc.DataProviders.Item(j).Load()
                                Update_Log("Info", "Export Document " & Document_Name & "\" & oDoc.DataProviders.Item(j).Name & " (DataProvider)")


                                'For each DP
                                objects_row = ds.Tables("CMS_REP_DOC_DATAPROVIDERS").NewRow
                                objects_row("EXPORT_TYPE") = "DeskI"
                                objects_row("DOCCUID") = ID
                                objects_row("DOCNAME") = Document_Name
                                objects_row("DPID") = j.ToString
                                objects_row("DPTYPE") = oDoc.DataProviders.Item(j).GetType
                                objects_row("DPNAME") = oDoc.DataProviders.Item(j).Name

                                Try
                                    ' If the universe cannot be read, fixed placeholder texts are
                                    ' stored so the row is still added.
                                    objects_row("UNIVERSENAME") = oDoc.DataProviders.Item(j).Universe.LongName
                                    objects_row("UNIVERSECUID") = oDoc.DataProviders.Item(j).Universe.UniverseID
                                Catch ex As System.Exception
                                    objects_row("UNIVERSENAME") = "Cannot Find Universe Name"
                                    objects_row("UNIVERSECUID") = "Cannot Find Universe CUID"
                                End Try

                                ds.Tables("CMS_REP_DOC_DATAPROVIDERS").Rows.Add(objects_row)

                                Try

                                    ' For every query, its conditions and then its result objects
                                    ' become CMS_REP_DOC_OBJECTS rows with TYPE "Condition" or
                                    ' "Result"; DPID is the provider's position j.
                                    For k = 1 To oDoc.DataProviders.Item(j).Queries.Count

                                        Update_Log("Info", "Export Document " & oDoc.Name & "'s conditions " & oDoc.DataProviders.Item(j).Queries.Count)

                                        For m = 1 To oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Count

                                            Update_Log("Info", "Export " & Document_Name & "\" & oDoc.DataProviders.Item(j).Name & "\" & oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).Object & " (Condition)")

                                            ' With no operands the condition is a predefined one.
                                            ' Otherwise each operand's type is described, and an
                                            ' empty type reads as an object or sub-query: with two
                                            ' operands, the first typed "" and the second "X", the
                                            ' text is "Operand1 is an object or sub-query; Operand
                                            ' 2 is a X".
                                            If oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandCount = 0 Then
                                                operator_text = "Pre-defined condition"
                                            Else
                                                If Not (oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandType(1) = "") Then
                                                    operator_text = "Operand1 is a " & oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandType(1)
                                                Else
                                                    operator_text = "Operand1 is an object or sub-query"
                                                End If
                                                ' Only counts of exactly 2 describe a second
                                                ' operand; other non-zero counts describe the first
                                                ' only.
                                                If oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandCount = 2 Then
                                                    If Not (oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandType(2) = "") Then
                                                        operator_text = operator_text & "; Operand 2 is a " & oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).OperandType(2)
                                                    Else
                                                        operator_text = operator_text & "; Operand2 is an object or sub-query"
                                                    End If

                                                End If
                                            End If
                                            ' The condition row also carries the query name in
                                            ' OBJECT_NAME and the universe's CUID.
                                            objects_row = ds.Tables("CMS_REP_DOC_OBJECTS").NewRow
                                            objects_row("EXPORT_TYPE") = "DeskI"
                                            objects_row("DOCID") = ID
                                            objects_row("DPID") = j.ToString
                                            objects_row("TYPE") = "Condition"
                                            objects_row("UNICUID") = oDoc.DataProviders.Item(j).Universe.CUID
                                            objects_row("OBJECTNAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).Object
                                            objects_row("CLASSNAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Conditions.Item(m).Class
                                            objects_row("OPERATOR") = operator_text
                                            objects_row("OBJECT_NAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Name

                                            ds.Tables("CMS_REP_DOC_OBJECTS").Rows.Add(objects_row)

                                        Next


                                        ' Result objects get TYPE "Result" and no OPERATOR value.
                                        For m = 1 To oDoc.DataProviders.Item(j).Queries.Item(k).Results.Count

                                            Update_Log("Info", "Export " & Document_Name & "\" & oDoc.DataProviders.Item(j).Name & "\" & oDoc.DataProviders.Item(j).Queries.Item(k).Results.Item(m).Object & " (Result)")

                                            objects_row = ds.Tables("CMS_REP_DOC_OBJECTS").NewRow
                                            objects_row("EXPORT_TYPE") = "DeskI"
                                            objects_row("DOCID") = ID
                                            objects_row("DPID") = j.ToString
                                            objects_row("TYPE") = "Result"
                                            objects_row("UNICUID") = oDoc.DataProviders.Item(j).Universe.CUID
                                            objects_row("OBJECTNAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Results.Item(m).Object
                                            objects_row("CLASSNAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Results.Item(m).Class
                                            objects_row("OBJECT_NAME") = oDoc.DataProviders.Item(j).Queries.Item(k).Name

                                            ds.Tables("CMS_REP_DOC_OBJECTS").Rows.Add(objects_row)
                                        Next
                                    Next
                                Catch
                                    ' A failure while reading queries is logged for this provider
                                    ' only; its data-provider row is already in ds and the loop
                                    ' goes on with the next provider.
                                    Update_Log("Error", "Cannot get query Informiation for " & Document_Name & "\" & oDoc.DataProviders.Item(j).Name)
                                End Try
                            Else
                                ' Non-DPQTC providers are listed by type and name only.
                                Update_Log("Info", "Export Document " & Document_Name & "\" & oDoc.DataProviders.Item(j).Name & " (DataProvider)")
                                objects_row = ds.Tables("CMS_REP_DOC_DATAPROVIDERS").NewRow
                                objects_row("EXPORT_TYPE") = "DeskI"
                                objects_row("DOCCUID") = ID
                                objects_row("DOCNAME") = Document_Name
                                objects_row("DPID") = j.ToString
                                objects_row("DPTYPE") = oDoc.DataProviders.Item(j).GetType()
                                objects_row("DPNAME") = oDoc.DataProviders.Item(j).Name
                                ds.Tables("CMS_REP_DOC_DATAPROVIDERS").Rows.Add(objects_row)
                            End If
                        Next
                        ' The file path is read before Close, then Kill deletes the file at that
                        ' path. If any step above fails, the Catch is taken instead and the
                        ' document is neither closed nor deleted here.
                        TempDoc = oDoc.FullName
                        oDoc.Close()
                        Kill(TempDoc)


                    Catch ex As System.Exception
                        ' The error is logged and the walk continues with the next node.
                        Update_Log("Error", "An Error Occured:  " & ex.ToString)
                        Update_Log("Error", "Cannot import or export document " & Document_Name & " in " & Folder_name)

                    End Try

                    ' Counts one step per selected document, whether or not its export succeeded.
                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1


                End If

            End If

        Next

    End Function

    ' Designer export
    Public Sub Export_Universes2(ByRef ds As DataSet)

        ' Creates the eight universe tables in ds, starts Designer hidden and non-interactive,
        ' logs on, exports every checked ".unv" node under TreeView node 1, then quits. All of it
        ' sits in one Try, so if a table already exists in ds, Tables.Add throws and nothing is
        ' exported.
        Try
            ds.Tables.Add("CMS_REP_UNI_CLASSES")

            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("CLASSDESCRIPTION", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("CLASSID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("CLASSNAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("CLASSPATH", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CLASSES").Columns.Add("SHOW_FLAG", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_CONTEXTS")

            ds.Tables("CMS_REP_UNI_CONTEXTS").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CONTEXTS").Columns.Add("CONTEXT_ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CONTEXTS").Columns.Add("CONTEXT_NAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CONTEXTS").Columns.Add("CONTEXT_DESCRIPTION", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_CONTEXTS_DET")

            ds.Tables("CMS_REP_UNI_CONTEXTS_DET").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CONTEXTS_DET").Columns.Add("CONTEXT_ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_CONTEXTS_DET").Columns.Add("JOIN_ID", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_JOINS")

            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("EXPRESSION", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("FIRST_TABLE_ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("JOIN_ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("OUTERJOIN", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("SECOND_TABLE_ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_JOINS").Columns.Add("SHORTCUT", System.Type.GetType("System.String"))

            ' Export_Class writes both objects and predefined conditions into this table, told
            ' apart by OBJECTTYPE.
            ds.Tables.Add("CMS_REP_UNI_OBJECTS")

            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("CLASSID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("CLASSNAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("OBJECTTYPE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("DESCRIPTION", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("ID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("OBJECT_NAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("SECURITYACCESSLEVEL", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("OBJECT_SELECT", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("OBJECT_WHERE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("SHOW_FLAG", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("AGGREGATEFUNCTION", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_OBJECTS").Columns.Add("QUALIFICATION", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_PARAMETERS")

            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_TIME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_TIME_VALUE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_SIZE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_SIZE_VALUE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("WARN_COST", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("WARN_COST_VALUE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_LONG", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("LIMIT_LONG_VALUE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("COMPLEX_OPERATOR", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("MULTI_SQL_CONTEXT", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("MULTI_SQL_MEASURE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("SELECT_MULTI_CONTEXT", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("SUBQUERIES", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_PARAMETERS").Columns.Add("CARTESIAN_PRODUCT", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_TABLES")

            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("UNIVERSEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("TABLEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("ISALIAS", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("ISDERIVED", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("TABLE_NAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("ORIGINAL_TABLE_NAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("SQLOFDERIVEDTABLE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("SQLOFDERIVEDTABLEWITHALIAS", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_TABLES").Columns.Add("WEIGHT", System.Type.GetType("System.String"))

            ds.Tables.Add("CMS_REP_UNI_UNIVERSES")

            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("UNIQUEID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("AUTHOR", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("COMMENTS", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("FOLDERCUID", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("CONNECTION", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("CREATIONDATE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("MODIFICATIONDATE", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("MODIFIER", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("FILENAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("LONGNAME", System.Type.GetType("System.String"))
            ds.Tables("CMS_REP_UNI_UNIVERSES").Columns.Add("REVISIONNUMBER", System.Type.GetType("System.String"))


            ' Start Designer
            Dim ObjDes As New Designer.Application

            ' Designer is kept hidden and non-interactive during the export; Interactive is set
            ' again after Logon.
            ObjDes.Visible = False

            ObjDes.Interactive = False

            Update_Log("Info", "Designer Started")
            ObjDes.Logon(BOXIAna.LoginTxt.Text, BOXIAna.PasswordTxt.Text, BOXIAna.CMSTxt.Text, "secEnterprise")
            Update_Log("Info", "Login success")

            ObjDes.Interactive = False
            ' Node 1 holds the universes; their parent folder nodes carry the folder CUIDs in
            ' their tooltips.
            Export_Unv_From_Tree(BOXIAna.TreeView.Nodes(1), ds, ObjDes)
            Update_Log("Info", "Logoff and close Designer")

            ObjDes.Quit()

            ObjDes = Nothing

        Catch ex As Exception
            Update_Log("Error", "An Error Occured:  " & ex.ToString)
            Update_Log("Error", "Designer cannot start or connect to the CMS")
        End Try
    End Sub

    ''' <summary>
    ''' Walks a TreeView subtree: nodes without ".unv" are searched as folders, and each checked
    ''' ".unv" node is opened in Designer and its parameters, tables, joins, contexts and classes
    ''' are written to ds. A failure on one universe is logged and the walk continues. Always
    ''' returns False.
    ''' </summary>
    Private Function Export_Unv_From_Tree(ByVal Parent_Node As TreeNode, ByRef ds As DataSet, ByRef ObjDes As Designer.Application) As Boolean

        Export_Unv_From_Tree = False

        Dim Child_Node As TreeNode

        Dim Document_Name As String
        Dim Folder_name As String
        Dim Folder_cuid As String
        Dim objects_row As DataRow
        Dim objUniverse As Designer.Universe
        Dim i, n As Integer

        ' Search throught the node to find the repactive document ID
        For Each Child_Node In Parent_Node.Nodes


            ' Folders are searched whatever their check state.
            If InStr(Child_Node.Text, ".unv") = 0 Then
                Export_Unv_From_Tree(Child_Node, ds, ObjDes)
            Else

                ' If selected
                If Child_Node.Checked = True Then

                    Try
                        ' Drops the last four characters, assumed to be ".unv": "Sales.unv" gives
                        ' "Sales".
                        Document_Name = Left(Child_Node.Text, Len(Child_Node.Text) - 4)
                        Folder_name = Child_Node.Parent.Text
                        Folder_cuid = Child_Node.Parent.ToolTipText

                        Update_Log("Info", "Import Universe " & Document_Name)
                        ' The universe is opened by its parent folder's CUID, taken from the
                        ' parent node's tooltip, and its name.
                        objUniverse = ObjDes.Universes.OpenFromEnterprise(Folder_cuid, Document_Name)

                        Update_Log("Info", "Export Universe " & objUniverse.Name & "'s parameters")
                        objects_row = ds.Tables("CMS_REP_UNI_UNIVERSES").NewRow

                        ' UniqueId is also written as UNIVERSEID in every other universe table,
                        ' linking their rows to this one.
                        objects_row("UNIQUEID") = objUniverse.UniqueId
                        objects_row("AUTHOR") = objUniverse.Author
                        objects_row("COMMENTS") = objUniverse.Comments
                        objects_row("FOLDERCUID") = Folder_cuid
                        objects_row("CONNECTION") = objUniverse.Connection
                        objects_row("CREATIONDATE") = objUniverse.CreationDate
                        objects_row("MODIFICATIONDATE") = objUniverse.ModificationDate
                        objects_row("MODIFIER") = objUniverse.Modifier
                        objects_row("FILENAME") = objUniverse.Name
                        objects_row("LONGNAME") = objUniverse.LongName
                        objects_row("REVISIONNUMBER") = objUniverse.RevisionNumber

                        ds.Tables("CMS_REP_UNI_UNIVERSES").Rows.Add(objects_row)

                        ' One parameters row per universe holds its control and SQL options, each
                        ' stored as text.
                        objects_row = ds.Tables("CMS_REP_UNI_PARAMETERS").NewRow

                        objects_row("UNIVERSEID") = objUniverse.UniqueId
                        objects_row("LIMIT_TIME") = objUniverse.ControlOption.LimitExecutionTime
                        objects_row("LIMIT_TIME_VALUE") = objUniverse.ControlOption.LimitExecutionTimeValue
                        objects_row("LIMIT_SIZE") = objUniverse.ControlOption.LimitSizeofResultSet
                        objects_row("LIMIT_SIZE_VALUE") = objUniverse.ControlOption.LimitSizeofResultSetValue
                        objects_row("WARN_COST") = objUniverse.ControlOption.WarnIfCostEstimateExceeded
                        objects_row("WARN_COST_VALUE") = objUniverse.ControlOption.CostEstimateExceededValue
                        objects_row("LIMIT_LONG") = objUniverse.ControlOption.LimitSizeOfLongTextObject
                        objects_row("LIMIT_LONG_VALUE") = objUniverse.ControlOption.LimitSizeOfLongTextObjectValue
                        objects_row("COMPLEX_OPERATOR") = objUniverse.SQLOption.ComplexOperators
                        objects_row("MULTI_SQL_CONTEXT") = objUniverse.SQLOption.MultipleSQLForContext
                        objects_row("MULTI_SQL_MEASURE") = objUniverse.SQLOption.MultipleSQLForMeasure
                        objects_row("SELECT_MULTI_CONTEXT") = objUniverse.SQLOption.SelectMultipleContexts
                        objects_row("SUBQUERIES") = objUniverse.SQLOption.SubQueries
                        objects_row("CARTESIAN_PRODUCT") = objUniverse.SQLOption.PreventCartesianProducts

                        ds.Tables("CMS_REP_UNI_PARAMETERS").Rows.Add(objects_row)

                        Update_Log("Info", "Export Universe " & objUniverse.Name & "'s tables")

                        For i = 1 To objUniverse.Tables.Count
                            objects_row = ds.Tables("CMS_REP_UNI_TABLES").NewRow

                            objects_row("UNIVERSEID") = objUniverse.UniqueId
                            objects_row("TABLEID") = objUniverse.Tables(i).Id
                            objects_row("ISALIAS") = objUniverse.Tables(i).IsAlias
                            objects_row("ISDERIVED") = objUniverse.Tables(i).IsDerived
                            objects_row("TABLE_NAME") = objUniverse.Tables(i).Name

                            ' An alias table records the name of the table it aliases; any other
                            ' table records its own name.
                            If objUniverse.Tables(i).IsAlias = False Then
                                objects_row("ORIGINAL_TABLE_NAME") = objUniverse.Tables(i).Name
                            Else
                                objects_row("ORIGINAL_TABLE_NAME") = objUniverse.Tables(i).OriginalTable.Name
                            End If
                            objects_row("SQLOFDERIVEDTABLE") = objUniverse.Tables(i).SqlOfDerivedTable
                            objects_row("SQLOFDERIVEDTABLEWITHALIAS") = objUniverse.Tables(i).SqlOfDerivedTableWithAlias
                            objects_row("WEIGHT") = objUniverse.Tables(i).Weight

                            ds.Tables("CMS_REP_UNI_TABLES").Rows.Add(objects_row)
                        Next

                        Update_Log("Info", "Export Universe " & objUniverse.Name & "'s joins")

                        For i = 1 To objUniverse.Joins.Count

                            objects_row = ds.Tables("CMS_REP_UNI_JOINS").NewRow

                            objects_row("UNIVERSEID") = objUniverse.UniqueId
                            objects_row("EXPRESSION") = objUniverse.Joins.Item(i).Expression
                            objects_row("FIRST_TABLE_ID") = objUniverse.Joins.Item(i).FirstTable.Id
                            objects_row("JOIN_ID") = objUniverse.Joins.Item(i).Id
                            objects_row("OUTERJOIN") = objUniverse.Joins.Item(i).OuterJoin
                            objects_row("SECOND_TABLE_ID") = objUniverse.Joins.Item(i).SecondTable.Id
                            objects_row("SHORTCUT") = objUniverse.Joins.Item(i).ShortCut

                            ds.Tables("CMS_REP_UNI_JOINS").Rows.Add(objects_row)

                        Next

                        Update_Log("Info", "Export Universe " & objUniverse.Name & "'s contexts")

                        For i = 1 To objUniverse.Contexts.Count

                            objects_row = ds.Tables("CMS_REP_UNI_CONTEXTS").NewRow

                            objects_row("UNIVERSEID") = objUniverse.UniqueId
                            ' CONTEXT_ID is the context's position 1 to n in the universe's
                            ' collection, not an ID read from Designer.
                            objects_row("CONTEXT_ID") = i.ToString
                            objects_row("CONTEXT_NAME") = objUniverse.Contexts.Item(i).Name
                            objects_row("CONTEXT_DESCRIPTION") = objUniverse.Contexts.Item(i).Description

                            ds.Tables("CMS_REP_UNI_CONTEXTS").Rows.Add(objects_row)
                        Next

                        Update_Log("Info", "Export Universe " & objUniverse.Name & "'s classes")
                        For n = 1 To objUniverse.Classes.Count
                            ' Top-level classes are passed an empty path, so their CLASSPATH is ""
                            ' and their children's paths start with "\".
                            Export_Class(objUniverse.Classes.Item(n), "", objUniverse.UniqueId, ds)
                        Next

                        Update_Log("Info", "Close Universe " & objUniverse.Name)

                        ' Save and Close run only after every export step for this universe
                        ' succeeded; a failure goes to the Catch with the universe still open.
                        objUniverse.Save()
                        objUniverse.Close()
                    Catch ex As Exception
                        Update_Log("Error", "An Error Occured:  " & ex.ToString)
                        Update_Log("Error", "Cannot import or export document")

                    End Try
                    ' Counts one step per selected universe, success or not.
                    BOXIAna.ProgressTask.Value = BOXIAna.ProgressTask.Value + 1

                End If

            End If

        Next

    End Function

End Module
