' Shared startup, registration, trial-expiry, error-reporting and preference code for a Windows
' Mobile application that stores its data in a SQL Server Compact database. app_init has to run
' before any database call: it finds the .sdf file (moving it next to the executable if needed),
' records its folder in the registry and opens the shared conn used by get_pref, save_pref,
' read_reg_db and save_reg_code. Registration state lives in the module fields registered, regCode
' and fExpDate. read_reg_db resets registered and loads regCode, and check_reg_code sets
' registered from an ID and code. check_exp_date and check_registration do nothing once registered
' is True. ShowError formats an exception, writes it through LogError to a log file beside the
' executable, and then shows it.
Imports Microsoft.VisualBasic
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports System.Text
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

Module CommonModule01
    ''' <summary>
    ''' These two constants are only built into the support text of ShowError's message.
    ''' </summary>
    Public Const website As String = "www.vendor.example"
    Public Const support_email As String = "support@vendor.example"
    Public global_platform As String
    ''' <summary>
    ''' registered is set by check_reg_code and read_reg_db. LogError, check_registration and
    ''' check_exp_date all branch on it. expired is only assigned by check_exp_date.
    ''' </summary>
    Public registered, expired As Boolean
    ''' <summary>
    ''' fExpDate holds the decoded trial end date as "MM/dd/yyyy" text, and regCode holds the code
    ''' read from the registration table. check_reg_code clears regCode when the code does not
    ''' match.
    ''' </summary>
    Public fExpDate, regCode As String
    Public Declare Function KernelIoControl Lib "CoreDll.dll" (ByVal dwIoControlCode As Integer, ByVal lpInBuf As IntPtr, ByVal nInBufSize As Integer, ByVal lpOutBuf() As Byte, ByVal nOutBufSize As Integer, ByRef lpBytesReturned As Integer) As Boolean
    ''' <summary>
    ''' Maps Environment.OSVersion to the Platform enum. On Windows CE, it asks the OS for a
    ''' platform-type string to tell Pocket PC and Smartphone devices apart.
    ''' </summary>
    Public Class PlatformDetector
        Public Declare Function SystemParametersInfo Lib "Coredll.dll" (ByVal uiAction As UInt32, ByVal uiParam As UInt32, ByVal pvParam As StringBuilder, ByVal fWinIni As UInt32) As Boolean

        Private Shared spiGetPlatformType As UInt32 = 257
        ''' <summary>
        ''' Desktop platform IDs map one-to-one. Only WinCE needs the extra native query, and any
        ''' other ID leaves the result as Unknown.
        ''' </summary>
        Public Shared Function GetPlatform() As Platform
            Dim thisPlatform As Platform = Platform.Unknown
            Select Case Environment.OSVersion.Platform
                Case PlatformID.Win32NT
                    thisPlatform = Platform.Win32NT
                Case PlatformID.Win32S
                    thisPlatform = Platform.Win32S
                Case PlatformID.Win32Windows
                    thisPlatform = Platform.Win32Windows
                Case PlatformID.WinCE
                    thisPlatform = CheckWinCEPlatform()
            End Select
            Return thisPlatform
        End Function
        ''' <summary>
        ''' The native call fills strParam with up to 200 characters. The return value is ignored,
        ''' so a failed call leaves the buffer empty, and the default WindowsCE is returned. The
        ''' match is exact and case-sensitive: "SmartPhone" matches, "Smartphone" does not.
        ''' </summary>
        Public Shared Function CheckWinCEPlatform() As Platform
            Dim dev_plat As Platform = Platform.WindowsCE
            Dim strParam As StringBuilder = New StringBuilder(200)
            SystemParametersInfo(spiGetPlatformType, 200, strParam, 0)
            Dim platformType As String = strParam.ToString()
            Select Case platformType
                Case "PocketPC"
                    dev_plat = Platform.PocketPC
                Case "SmartPhone"
                    dev_plat = Platform.Smartphone
            End Select
            Return dev_plat
        End Function
    End Class
    ''' <summary>
    ''' No explicit values are given, so members number from 0 (PocketPC) to 6 (Unknown). app_init
    ''' stores the member name, not the number, in global_platform.
    ''' </summary>
    Public Enum Platform As Integer
        PocketPC
        WindowsCE
        Smartphone
        Win32NT
        Win32S
        Win32Windows
        Unknown
    End Enum
    ''' <summary>
    ''' Builds a lookup key by lowercasing and dropping single quotes, so "Bob's List" becomes "bobs
    ''' list". Titles that differ only in case or apostrophes therefore share a key.
    ''' </summary>
    Public Function CreateKey(ByVal title As String) As String
        CreateKey = _
            title.ToLower.Replace("'", "")
    End Function
    ''' <summary>
    ''' The message has three sections (type, message, stack trace), each followed by a 20-dash rule
    ''' between blank lines. Support instructions follow, naming the log file path. The same text
    ''' goes to LogError before the message box, so it is saved even if the box is dismissed unread.
    ''' </summary>
    Public Sub ShowError(ByRef MyError As Exception)
        Dim ErrorMessage As StringBuilder
        Dim s As String = _
           New String("-"c, 20I)
        s = ControlChars.CrLf + s + ControlChars.CrLf
        ErrorMessage = New StringBuilder
        ErrorMessage.Append("Exception Type")
        ErrorMessage.Append(s)
        ErrorMessage.Append(MyError.GetType.ToString + ControlChars.CrLf + ControlChars.CrLf)
        ErrorMessage.Append("Message")
        ErrorMessage.Append(s)
        ErrorMessage.Append(MyError.Message + ControlChars.CrLf + ControlChars.CrLf)
        ErrorMessage.Append("Stack Trace")
        ErrorMessage.Append(s)
        ErrorMessage.Append(MyError.StackTrace)
        ErrorMessage.Append(ControlChars.CrLf & ControlChars.CrLf & "If you continue to get this error, check online for support at:" & ControlChars.CrLf & "http://" & website & ControlChars.CrLf & ControlChars.CrLf & "If a solution cannot be found online, then e-mail tech support at:" & ControlChars.CrLf & support_email & ".")
        ErrorMessage.Append(ControlChars.CrLf & ControlChars.CrLf & "When you contact support, please attach and send this file:" & ControlChars.CrLf & Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\errorlog-wm.txt")
        CommonModule01.LogError(ErrorMessage.ToString)
        MessageBox.Show(ErrorMessage.ToString, "Error Exception Occurred")
    End Sub
    ''' <summary>
    ''' File.CreateText overwrites any existing log, so the file only ever holds the most recent
    ''' error. The header depends on registered, and get_owner_name is only called for registered
    ''' copies.
    ''' </summary>
    Public Sub LogError(ByVal message As String)

        Using writer As StreamWriter = File.CreateText(Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\errorlog-wm.txt")
            writer.WriteLine("Application: AutoFile Plus" & ControlChars.CrLf)
            If registered Then
                writer.WriteLine("User ID: " + get_owner_name())
                writer.WriteLine("Registration Code: " & ControlChars.CrLf)
            Else
                writer.WriteLine("** UNREGISTERED COPY **" & ControlChars.CrLf)
            End If
            writer.WriteLine("Version: 5.0.7" & ControlChars.CrLf)
            ' Two calls to Now are made, so the date and time parts come from slightly different
            ' instants. The time uses the 24-hour HH:mm format.
            writer.WriteLine(ControlChars.CrLf + ControlChars.CrLf + "Error Date: " & Format(Now, "MMM-dd-yyyy") & "  " & Format(Now, "HH:mm"))
            writer.WriteLine("WM Error Information:")
            writer.WriteLine(message)
            writer.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: remove an old Start-menu shortcut, locate the database, open conn,
    ''' detect the platform, then delete leftover older-version files. If no database is found, it
    ''' exits before conn is opened.
    ''' </summary>
    Public Sub app_init()
        Dim s As String
        Dim linkpath As String = ""
        ' If the special-folder lookup throws, two fixed shortcut locations are tried in turn. The
        ' second is used only when the first does not exist.
        Try
            ' Windows Mobile 6.x
            linkpath = Environment.GetFolderPath(Environment.SpecialFolder.Programs) & "\AutoFile (1).lnk"
        Catch oops As Exception
            ' Windows Mobile 5.x
            linkpath = "\Windows\Start Menu\Programs\AutoFile (1).lnk"
            If Not File.Exists(linkpath) Then
                ' Windows Mobile 2003
                linkpath = "\Windows\Start Menu\AutoFile (1).lnk"
            End If
        End Try
        If File.Exists(linkpath) Then
            File.Delete(linkpath)
        End If
        Dim dbpath As String
        dbpath = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf"
        ' Search order: the executable's folder, then two fixed Program Files-style folders. A
        ' file found in either of those is moved into the executable's folder, so later runs find
        ' it on the first check. data_path is written with a trailing backslash.
        If File.Exists(dbpath) Then
            Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\")
        Else
            dbpath = "\Program Files\AutoFile\AutoFilePlus.sdf"
            If File.Exists(dbpath) Then
                File.Move(dbpath, Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf")
                dbpath = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf"
                If File.Exists(dbpath) Then
                    Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\")
                Else
                    ' On failure, data_path is cleared so no stale folder is left in the registry.
                    ' Exit Sub follows Application.Exit so that conn.Open below never runs against
                    ' a missing file.
                    MsgBox("Device database not found at: " & dbpath, MsgBoxStyle.OkOnly, "Database Missing")
                    Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", "")
                    Application.Exit()
                    Exit Sub
                End If
            Else
                dbpath = "\Programme\AutoFile\AutoFilePlus.sdf"
                If File.Exists(dbpath) Then
                    File.Move(dbpath, Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf")
                    dbpath = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf"
                    If File.Exists(dbpath) Then
                        Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\")
                    Else
                        MsgBox("Device database not found at: " & dbpath, MsgBoxStyle.OkOnly, "Database Missing")
                        Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", "")
                        Application.Exit()
                        Exit Sub
                    End If
                Else
                    dbpath = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFilePlus.sdf"
                    MsgBox("Device database not found at: " & dbpath, MsgBoxStyle.OkOnly, "Database Missing")
                    Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", "")
                    Application.Exit()
                    Exit Sub
                End If
            End If
        End If
        s = "Data Source =" + dbpath
        ' conn is left open for the lifetime of the application. Every query method in this module
        ' reuses it.
        conn = New SqlCeConnection(s)
        conn.Open()
        Try
            ' Platform detection errors are reported but not fatal, and global_platform then keeps
            ' its previous value.
            global_platform = CommonModule01.PlatformDetector.GetPlatform.ToString
        Catch oops As Exception
            CommonModule01.ShowError(oops)
        End Try
        remove_winmob_v4_files()
    End Sub
    ''' <summary>
    ''' Checksum of the ID's character codes with a zero-based index I: each character adds I*ch +
    ''' I*codeKey + ch - I. For "AB" (65, 66): I=0 gives 65, and I=1 gives 66 + codeKey + 66 - 1.
    ''' The total is 196 + codeKey.
    ''' </summary>
    Public Function calc_code(ByRef ID As String) As Integer
        Dim I, Summe, C, ch As Integer
        Summe = 0
        C = Len(ID)
        For I = 0 To C - 1
            ch = Asc(Mid(ID, I + 1, 1))
            Summe += I * ch + I * codeKey + ch - I
        Next I
        calc_code = Summe
    End Function

    ''' <summary>
    ''' registered starts False and becomes True on the first variant that matches the numeric code.
    ''' The variants are tried in order: the ID as given, trimmed, uppercased, lowercased, then a
    ''' fixed string. IDs longer than 10 characters are cut to their first and last five, so
    ''' "ABCDEFGHIJKL" becomes "ABCDEHIJKL". Both sides are compared as five-digit zero-padded text,
    ''' so code "123" matches a checksum of 123.
    ''' </summary>
    Public Sub check_reg_code(ByVal ID As String, ByVal Code As String)

        registered = False
        ' Val returns 0 for empty or non-numeric text, so such codes skip every comparison and
        ' leave registered False.
        If CInt(Val(Code)) > 0 Then
            Dim id2 As String = ID
            If Len(id2) > 10 Then
                id2 = Left(id2, 5) & Right(id2, 5)
            End If
            Dim regnum1 As String = Format(calc_code(id2), "00000")
            If (Format(calc_code(id2), "00000") = Format(CInt(Code), "00000")) Then
                registered = True
            Else
                id2 = Trim(ID)
                If Len(id2) > 10 Then
                    id2 = Left(id2, 5) & Right(id2, 5)
                End If
                If (Format(calc_code(id2), "00000") = Format(CInt(Code), "00000")) Then
                    registered = True
                Else
                    Dim ver_code As String = UCase(id2)
                    If (Format(calc_code(ver_code), "00000") = Format(CInt(Code), "00000")) Then
                        registered = True
                    Else
                        ver_code = LCase(id2)
                        If (Format(calc_code(ver_code), "00000") = Format(CInt(Code), "00000")) Then
                            registered = True
                        Else
                            ver_code = "GaldeRia"
                            If (Format(calc_code(ver_code), "00000") = Format(CInt(Code), "00000")) Then
                                registered = True
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' A successful check blanks the stored trial date. A failed check clears regCode so that a
        ' bad code is not kept in memory.
        If registered Then
            Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "Parameter1", "")
        Else
            regCode = ""
        End If
    End Sub
    ''' <summary>
    ''' Shows the registration form at most once per calendar day for unregistered copies. Dates are
    ''' compared as yyyymmdd integers, so any later day gives a positive diff, and the stored value
    ''' is updated before the form opens. A missing lastused value counts as 0, so the first run
    ''' always shows the form.
    ''' </summary>
    Public Sub check_registration()
        If Not registered Then
            Dim lastuse As Integer = 0
            Dim dd1 As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "lastused", 0)
            If dd1 IsNot Nothing Then
                lastuse = dd1
            End If
            Dim dd2 As Integer = Format(Year(Now), "0000") & Format(Month(Now), "00") & Format(DateAndTime.Day(Now), "00")
            Dim diff As Integer = dd2 - lastuse
            If diff > 0 Then
                Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "lastused", dd2)
                MyRegister.lblUser.Text = get_owner_name()
                MyRegister.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shifts each character up by 50 plus its 1-based position. For example, "0" (code 48) in
    ''' position 1 becomes code 99. date_decode applies the exact reverse, so the two must stay in
    ''' step.
    ''' </summary>
    Public Function date_encode(ByRef dt As String) As String
        Dim ret_val, dsc, chn As String
        Dim i As Integer
        dsc = ""
        For i = 1 To Len(dt)
            chn = Mid(dt, i, 1)
            dsc = dsc & Chr(Asc(chn) + 50 + i)
        Next
        ret_val = dsc
        Return ret_val
    End Function
    Public Function date_decode(ByRef dt As String) As String
        Dim ret_val, dsc, chn As String
        Dim i As Integer
        dsc = ""
        ' An empty input returns an empty string, which check_exp_date treats as "no trial date
        ' stored yet".
        If dt.Length > 0 Then

            For i = 1 To dt.Length
                chn = Mid(dt, i, 1)
                dsc = dsc & Chr(Asc(chn) - 50 - i)
            Next
        End If
        ret_val = dsc
        Return ret_val
    End Function
    ''' <summary>
    ''' For unregistered copies only. When no date is stored, it starts a trial ending 14 days from
    ''' today and stores it encoded. Otherwise, it sets expired and clears it only when today is
    ''' still inside the window.
    ''' </summary>
    Public Sub check_exp_date()
        If Not registered Then
            fExpDate = ""
            Dim dd As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "Parameter1", "")
            If dd IsNot Nothing Then
                fExpDate = date_decode(dd.ToString)
            End If
            If fExpDate = "" Then
                ' February is fixed at 28 days. On the 25th of a 31-day month, dt is 39, which is
                ' over 31, so the date rolls to day 8 of the next month. In December, the month
                ' becomes 13 and wraps to January of the next year.
                Dim mo_days() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                Dim dt As Integer = DateAndTime.Day(Now) + 14
                Dim mo As Integer
                Dim yy As Integer
                If (dt > mo_days(Month(Now) - 1)) Then
                    mo = Month(Now) + 1
                    dt -= mo_days(Month(Now) - 1)
                Else
                    mo = Month(Now)
                End If
                yy = Year(Now)
                If mo = 13 Then
                    mo = 1
                    yy += 1
                End If
                fExpDate = (Format((mo), "00") & "/" & Format(dt, "00") & "/" & Format((yy), "0000"))
                Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "Parameter1", date_encode(fExpDate))
                Exit Sub
            Else
                Dim year1 As Integer
                Dim day1 As Integer
                ' The stored text is "MM/dd/yyyy", so year1 actually receives the month and day1
                ' receives the day. The year part is never compared.
                year1 = Val(Left(fExpDate, InStr(fExpDate, "/") - 1))
                day1 = Val(Mid(fExpDate, InStr(fExpDate, "/") + 1, InStrRev(fExpDate, "/") - InStr(fExpDate, "/")))
                expired = True
                ' Still valid in the stored month up to and including the stored day. For example,
                ' stored 02/08 is valid in month 2 on days 1 through 8.
                If (year1 = Month(Now)) And (day1 >= DateAndTime.Day(Now)) Then
                    expired = False
                    Exit Sub
                Else

                    'same day next month
                    If (year1 > 1) And (year1 = Month(Now) + 1) And (day1 <= DateAndTime.Day(Now)) Then
                        expired = False
                        Exit Sub
                    End If

                    'same day/month next year (i.e. Dec -> Jan)
                    If (year1 = 1) And (Month(Now) = 12) And (day1 <= DateAndTime.Day(Now)) Then
                        expired = False
                        Exit Sub
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the device owner from the registry. It first tries the Name string, then the binary
    ''' Owner value, taking every other byte as a character and skipping zero bytes. Any exception
    ''' is shown to the user, and whatever was read so far, possibly an empty string, is returned.
    ''' </summary>
    Public Function get_owner_name() As String

        Dim owner As String = ""
        Try
            Dim dd As Object = Registry.GetValue("HKEY_CURRENT_USER\ControlPanel\Owner", "Name", "")
            If (dd IsNot Nothing) Then
                owner = Registry.GetValue("HKEY_CURRENT_USER\ControlPanel\Owner", "Name", "").ToString
            End If
            If (owner = "") Then
                dd = Registry.GetValue("HKEY_CURRENT_USER\ControlPanel\Owner", "Owner", "")
                If (dd IsNot Nothing) Then
                    Dim bytes() As Byte = DirectCast(dd, Byte())
                    Dim sz As Integer
                    Dim i As Integer
                    sz = bytes.Length
                    'For AutoFile we'll allow up to 35 characters
                    If (sz > 70) Then
                        sz = 70
                    End If
                    ' The loop reads bytes 0 through 70 in steps of 2, which gives up to 36
                    ' characters.
                    For i = 0 To 70 Step 2
                        If bytes(i) <> 0 Then
                            owner = owner & Chr(bytes(i))
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox("An error occurred when reading the device Owner Name. Make sure the Name has been set from Start... Settings... Owner Information.", MsgBoxStyle.OkOnly, "Owner Name Error")
            ShowError(ex)
        End Try
        Return owner
    End Function
    ''' <summary>
    ''' Deletes two files left beside the executable by an older install. Each is removed only if it
    ''' exists, so repeated calls are harmless.
    ''' </summary>
    Public Sub remove_winmob_v4_files()
        Dim cr_file As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\AutoFile.CCE"
        If File.Exists(cr_file) Then
            File.Delete(cr_file)
        End If
        cr_file = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\SetupDLL.DAT"
        If File.Exists(cr_file) Then
            File.Delete(cr_file)
        End If
    End Sub
    ''' <summary>
    ''' Returns column 3 of the first row whose Key matches, skipping rows with REC_STATUS 2. It
    ''' returns "" when no row matches. The table name is concatenated into the SQL, while the key
    ''' is passed as a parameter, with Nothing sent as "".
    ''' </summary>
    Public Function get_pref(ByVal table As String, ByVal key As String) As String
        Dim cmd10 As New SqlCeCommand
        cmd10.Connection = conn
        cmd10.CommandText = "SELECT * FROM " & table & " WHERE [REC_STATUS]<>2 AND [Key]=@key"
        cmd10.Parameters.Add(New SqlCeParameter("@key", If(key, "")))
        Dim dsrSet10 As SqlCeResultSet
        dsrSet10 = cmd10.ExecuteResultSet(ResultSetOptions.Scrollable)
        Dim retval As String
        If dsrSet10.HasRows Then
            dsrSet10.Read()
            retval = dsrSet10.GetString(3)
        Else
            retval = ""
        End If
        dsrSet10.Close()
        Return retval
    End Function
    ''' <summary>
    ''' Resets registered and regCode, then copies column 2 of the first active registration row
    ''' into regCode. regCode stays "" when there is no such row or the value is null.
    ''' </summary>
    Public Sub read_reg_db()
        registered = False
        regCode = ""
        Dim cmd10 As New SqlCeCommand
        cmd10.Connection = conn
        cmd10.CommandText = "SELECT * FROM AutoFileReg WHERE REC_STATUS <> 2"
        Dim dsrSet10 As SqlCeResultSet
        dsrSet10 = cmd10.ExecuteResultSet(ResultSetOptions.Scrollable)
        If dsrSet10.HasRows Then
            dsrSet10.Read()
            If dsrSet10.GetValue(2) IsNot DBNull.Value Then
                regCode = dsrSet10.Item(2)
            End If
        End If
        dsrSet10.Close()
    End Sub
    ''' <summary>
    ''' Keeps a single active registration row. If active rows exist, rows with status 8 are deleted
    ''' and all others are set to status 2. A new row with REC_ID 0 and status 8 is then inserted.
    ''' The user name is quote-escaped into the SQL, and the code is passed as a parameter.
    ''' </summary>
    Public Sub save_reg_code(ByVal userIDstr As String, ByVal fRegCode As String, ByVal table As String)
        Dim i As Integer = 0
        Dim cmd3 As New SqlCeCommand
        cmd3.Connection = conn
        Dim dsrSet3 As SqlCeResultSet
        cmd3.CommandText = "SELECT * FROM " & table & " WHERE REC_STATUS <> 2"
        dsrSet3 = cmd3.ExecuteResultSet(ResultSetOptions.Scrollable)
        Dim sqlQuery As String
        If dsrSet3.HasRows Then
            dsrSet3.Close()
            sqlQuery = "DELETE FROM " & table & " WHERE [REC_STATUS]=8"
            Dim cmd As SqlCeCommand = New SqlCeCommand(sqlQuery, conn)
            Dim row_cnt As Integer = cmd.ExecuteNonQuery
            sqlQuery = "UPDATE " & table & " SET [REC_STATUS]=2"
            cmd = New SqlCeCommand(sqlQuery, conn)
            row_cnt = cmd.ExecuteNonQuery
        Else
            dsrSet3.Close()
        End If
        sqlQuery = "INSERT INTO " & table & " (REC_ID,REC_STATUS,[Key],[UserName]) VALUES (0,8,@regcode,'" & Replace(userIDstr, "'", "''") & "')"
        Dim insrt As SqlCeCommand = New SqlCeCommand(sqlQuery, conn)
        insrt.Parameters.Add(New SqlCeParameter("@regcode", If(fRegCode, "")))
        i = insrt.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Does nothing when the value is unchanged. A new key is inserted with status 8. For an
    ''' existing row, status 8 is kept, and anything else becomes 4. newval is ByRef and has its
    ''' quotes doubled, so the caller's variable comes back escaped. Errors are reported through
    ''' ShowError rather than thrown.
    ''' </summary>
    Public Sub save_pref(ByVal table As String, ByVal key As String, ByRef oldval As String, ByRef newval As String)
        Try
            If (oldval <> newval) Then
                Dim st As Short = 8
                Dim action As String
                newval = Replace(newval, "'", "''")
                Dim cmd10 As New SqlCeCommand
                cmd10.Connection = conn
                cmd10.CommandText = "SELECT * FROM " & table & " WHERE [REC_STATUS]<>2 AND [Key]=@key"
                cmd10.Parameters.Add(New SqlCeParameter("@key", If(key, "")))
                Dim dsrSet10 As SqlCeResultSet
                dsrSet10 = cmd10.ExecuteResultSet(ResultSetOptions.Scrollable)
                If dsrSet10.HasRows Then
                    dsrSet10.Read()
                    action = "update"
                    st = dsrSet10.GetInt16(1)
                    'don't change Status if already set to "New" (8)
                    If st <> 8 Then
                        'set record to status = "Modified"
                        st = 4
                    End If
                Else
                    action = "add"
                End If
                dsrSet10.Close()
                Dim sqlQuery As String
                If action = "add" Then
                    sqlQuery = "INSERT INTO " & table & " (REC_ID,REC_STATUS,[Key],[PrefStr]) VALUES (0," & st & ",@key,'" & newval & "')"
                Else
                    ' REC_STATUS is written as a quoted literal, and the same [REC_STATUS]<>2
                    ' filter as the SELECT above keeps the update to the row that was found.
                    sqlQuery = "UPDATE " & table & " SET REC_STATUS='" & st & "', [PrefStr]='" & newval & "' WHERE [REC_STATUS]<>2 AND [Key]=@key"
                End If
                Dim cmd As SqlCeCommand = New SqlCeCommand(sqlQuery, conn)
                cmd.Parameters.Add(New SqlCeParameter("@key", If(key, "")))
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            CommonModule01.ShowError(ex)
        End Try
    End Sub
End Module
