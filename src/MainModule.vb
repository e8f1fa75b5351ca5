' Loads the program's settings at startup and fills a shared list form with records for the
' vehicle picked on the main form. load_main_form runs setup and the registration checks, then
' turns stored preferences into module-wide unit and format values and short unit labels, and then
' fills the main form's lists. Each list loader queries one table through the shared connection
' conn and rebuilds MyList's grid from scratch. It converts stored odometer, distance and volume
' figures using the unit values load_main_form assigns, then shows MyList. The vehicle-based lists
' match records whose key starts with the key of the vehicle selected in cboVehicles.
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports Microsoft.Win32


Module MainModule

    ''' <summary>
    ''' Runs startup in a fixed order: setup, registration, expiry check, preferences, derived unit
    ''' labels, then the data lists. Any exception from any step goes to ShowError and skips the
    ''' steps after it.
    ''' </summary>
    Public Sub load_main_form()
        Try
            '********************
            'SET UP THE APPLICATION
            '********************
            'ROUTINE TO SET PROGRAM PARAMETERS
            app_init()
            ' An empty data_path means app_init found no database and asked the program to exit.
            If Registry.GetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "data_path", "") = "" Then Exit Sub

            'READ IN THE REGISTRATION CODE AND VERIFY
            read_reg_db()
            ' Comes after read_reg_db so the read step runs before the check that consumes
            ' regCode.
            check_reg_code(get_owner_name, regCode)

            check_exp_date()

            ' The lastused value under the program's registry key is reset to 0 on every
            ' successful start past the data_path check.
            Registry.SetValue("HKEY_CURRENT_USER\Software\QuareNo\AutoFile", "lastused", 0)

            Dim test As String = ""

            ' Built-in defaults are assigned before reading preferences, so any preference that is
            ' missing or stored as an empty string keeps these values.
            remind_time = "14" 'preset days before service due date reminder is given (int)
            remind_units = "days"
            remind_distance = "300"
            units_distance = "miles"
            units_volume = "US gal"
            units_economy = "miles/US gal"
            currency_symbol = "$" 'preset currency symbol to be used in reports (string)
            date_format = "mmddyy"
            date_sep = "/"
            auto_add = "1" '0 = off, 1 = on to add a "service expense" record for each service record added
            remind_time_on = "1"
            remind_dist_on = "1"

            ' Each stored preference overrides its default only when get_pref returns a non-empty
            ' string. An empty result leaves the default in place.
            test = get_pref("AutoFilePrefs", "remind_time")
            If Not test = "" Then remind_time = test
            test = get_pref("AutoFilePrefs", "remind_units")
            If Not test = "" Then remind_units = test
            test = get_pref("AutoFilePrefs", "remind_distance")
            If Not test = "" Then remind_distance = test
            test = get_pref("AutoFilePrefs", "units_distance")
            If Not test = "" Then units_distance = test
            test = get_pref("AutoFilePrefs", "units_volume")
            If Not test = "" Then units_volume = test
            test = get_pref("AutoFilePrefs", "units_economy")
            If Not test = "" Then units_economy = test
            test = get_pref("AutoFilePrefs", "auto_add")
            If Not test = "" Then auto_add = test
            test = get_pref("AutoFilePrefs", "remind_time_on")
            If Not test = "" Then remind_time_on = test
            test = get_pref("AutoFilePrefs", "remind_dist_on")
            If Not test = "" Then remind_dist_on = test
            test = get_pref("AutoFilePrefs", "currency_symbol")
            If Not test = "" Then currency_symbol = test
            test = get_pref("AutoFilePrefs", "date_format")
            If Not test = "" Then date_format = test
            test = get_pref("AutoFilePrefs", "date_sep")
            If Not test = "" Then date_sep = test
            test = get_pref("AutoFilePrefs", "last_vehicle")
            ' last_vehicle gets no default here, so it keeps its earlier value unless a non-empty
            ' preference is stored.
            If Not test = "" Then last_vehicle = test

            ' Only the exact string "Liters" gives "L". Both gallon settings, and any other text,
            ' give "gal".
            If units_volume = "Liters" Then
                units_volume_short = "L"
            Else
                units_volume_short = "gal"
            End If

            ' The short distance label is the first two characters of the unit name, e.g. "miles"
            ' gives "mi" and "km" gives "km". A unit string shorter than two characters would make
            ' Substring throw.
            units_distance_short = units_distance.Substring(0, 2)

            ' Only "km/L" and "L/100km" get their own labels, with "L/100km" shortened to "L/hk".
            ' Any other economy setting, including the default "miles/US gal", shows as "mpg".
            If units_economy = "km/L" Then
                units_economy_short = "km/L"
            ElseIf units_economy = "L/100km" Then
                units_economy_short = "L/hk"
            Else
                units_economy_short = "mpg"
            End If

            'POPULATE LISTS FROM DATABASE

            load_vehicles()

            ' The lists are loaded after all unit and format values are set.
            load_fuel()
            load_oil()

            load_pmt()
            load_cat()
            load_vendor()
            load_dest()
            load_for()
            load_why()
            load_services()

        Catch ex As System.Exception
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the fuel records of the selected vehicle in MyList's grid, with columns for date,
    ''' odometer, economy and quantity, plus a hidden key column.
    ''' </summary>
    Public Sub load_fuel_list()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The Tag records which table the shared list form is currently showing.
        MyList.Tag = "AutoFileFuel"
        MyList.lblTitle.Text = MainForm.cboVehicles.Text & " Fuel Records"
        ' The grid is disabled, hidden and not redrawn while it is rebuilt. All three are restored
        ' after the fill, before the form is shown.
        MyList.c1GridMain.Enabled = False
        MyList.c1GridMain.Visible = False
        MyList.c1GridMain.Redraw = False

        Dim cmd As SqlCeCommand = New SqlCeCommand
        cmd.Connection = conn
        cmd.CommandText = "Select Date,Odometer,Qty,[Key],Trip,Fillup from AutoFileFuel WHERE REC_STATUS <> 2 AND [Key] Like @key ORDER BY [Key] ASC"
        ' The LIKE pattern is the selected vehicle's key plus "%", so only records whose key
        ' starts with it match. lstKeys is read at cboVehicles.SelectedIndex, so both lists must
        ' stay in the same order.
        cmd.Parameters.Add(New SqlCeParameter("@key", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))

        Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        MyList.c1GridMain.Clear(ClearFlags.All)

        ' Row 0 is the header, so data rows start at index 1. The counter i below tracks the row
        ' that Rows.Add just appended.
        MyList.c1GridMain.Rows.Count = 1
        MyList.c1GridMain.Cols.Count = 5
        MyList.c1GridMain.Styles.Alternate.BackColor = Color.Aquamarine
        MyList.c1GridMain.Cols(0).Caption = "Date"
        MyList.c1GridMain.Cols(1).Caption = "Odo"
        MyList.c1GridMain.Cols(2).Caption = "Econ"
        MyList.c1GridMain.Cols(3).Caption = "Qty"
        MyList.c1GridMain.Cols(3).Visible = True
        MyList.c1GridMain.Cols(4).Visible = False
        ' The four visible columns take 95% of the grid width in total.
        MyList.c1GridMain.Cols(0).Width = CInt(MyList.c1GridMain.Width * 0.3)
        MyList.c1GridMain.Cols(1).Width = CInt(MyList.c1GridMain.Width * 0.25)
        MyList.c1GridMain.Cols(2).Width = CInt(MyList.c1GridMain.Width * 0.2)
        MyList.c1GridMain.Cols(3).Width = CInt(MyList.c1GridMain.Width * 0.2)
        MyList.c1GridMain.Cols(0).TextAlign = TextAlignEnum.RightCenter
        MyList.c1GridMain.Rows(0).TextAlign = TextAlignEnum.CenterCenter

        Dim read_date As String
        Dim site_date As DateTime
        Dim site_fmt_date As String
        Dim i As Integer = 1

        If rs.HasRows Then
            While rs.Read()
                MyList.c1GridMain.Rows.Add()
                read_date = rs(0).ToString
                ' Stored dates are expected as eight characters, four for the year and then two
                ' each for month and day. A value of another length, or with a month part of 13 or
                ' more, leaves the date cell empty. Otherwise it is shown in the short date format
                ' of the current culture.
                If read_date.Length = 8 AndAlso Val(read_date.Substring(4, 2)) < 13 Then
                    site_date = New Date(CInt(read_date.Substring(0, 4)), CInt(read_date.Substring(4, 2)), CInt(read_date.Substring(6, 2)))
                    site_fmt_date = Format(site_date, "d")
                    MyList.c1GridMain.Item(i, 0) = site_fmt_date
                End If
                ' Odometer values are multiplied by m2km only when the display unit is "km".
                ' Otherwise they are shown as stored, rounded to whole numbers.
                If units_distance = "km" Then
                    MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)) * m2km, "0")
                Else
                    MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)), "0")
                End If
                ' When Fillup is "0", economy is shown as "n/a". Otherwise calc_econ gets the
                ' quantity passed through format_volume and the trip figure passed through
                ' format_distance.
                If rs(5).ToString = "0" Then
                    MyList.c1GridMain.Item(i, 2) = "n/a"
                Else
                    MyList.c1GridMain.Item(i, 2) = calc_econ(format_volume(CSng(rs(2).ToString)), format_distance(CSng(rs(4).ToString)))
                End If
                ' The stored quantity is scaled by usg2ukg for "UK gal" or usg2l for "Liters". Any
                ' other setting shows it as stored, with one decimal.
                If units_volume = "UK gal" Then
                    MyList.c1GridMain.Item(i, 3) = Format(CDbl(rs(2)) * usg2ukg, "0.0")
                ElseIf units_volume = "Liters" Then
                    MyList.c1GridMain.Item(i, 3) = Format(CDbl(rs(2)) * usg2l, "0.0")
                Else
                    MyList.c1GridMain.Item(i, 3) = Format(CDbl(rs(2)), "0.0")
                End If
                ' The record key goes into the hidden column, so each row carries the key of the
                ' record it shows.
                MyList.c1GridMain.Item(i, 4) = rs(3).ToString
                i += 1
            End While
        End If

        ' The result set is opened with scroll and update options but is only read forward here.
        ' It is closed before the grid is made visible.
        rs.Close()

        MyList.c1GridMain.Enabled = True
        MyList.c1GridMain.Visible = True
        MyList.c1GridMain.Redraw = True

        MyList.Show()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the selected vehicle's trip records with columns for start date, start odometer, trip
    ''' distance and category, plus a hidden key column.
    ''' </summary>
    Public Sub load_trips_list()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MyList.Tag = "AutoFileTrip"
        MyList.lblTitle.Text = MainForm.cboVehicles.Text & " Trip Records"
        MyList.c1GridMain.Enabled = False
        MyList.c1GridMain.Visible = False
        MyList.c1GridMain.Redraw = False

        Dim cmd As SqlCeCommand = New SqlCeCommand
        cmd.Connection = conn
        cmd.CommandText = "Select StartDate,StartOdometer,Distance,Category,[Key] from AutoFileTrip WHERE REC_STATUS <> 2 AND [Key] Like @key ORDER BY [Key] ASC"
        cmd.Parameters.Add(New SqlCeParameter("@key", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))

        Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        MyList.c1GridMain.Clear(ClearFlags.All)

        MyList.c1GridMain.Rows.Count = 1
        MyList.c1GridMain.Cols.Count = 5
        MyList.c1GridMain.Styles.Alternate.BackColor = Color.Aquamarine
        MyList.c1GridMain.Cols(0).Caption = "Date"
        MyList.c1GridMain.Cols(1).Caption = "Odo"
        MyList.c1GridMain.Cols(2).Caption = "Trip"
        MyList.c1GridMain.Cols(3).Caption = "Cat"
        MyList.c1GridMain.Cols(3).Visible = True
        MyList.c1GridMain.Cols(4).Visible = False
        MyList.c1GridMain.Cols(0).Width = CInt(MyList.c1GridMain.Width * 0.3)
        MyList.c1GridMain.Cols(1).Width = CInt(MyList.c1GridMain.Width * 0.23)
        MyList.c1GridMain.Cols(2).Width = CInt(MyList.c1GridMain.Width * 0.17)
        MyList.c1GridMain.Cols(3).Width = CInt(MyList.c1GridMain.Width * 0.25)
        MyList.c1GridMain.Cols(0).TextAlign = TextAlignEnum.RightCenter
        MyList.c1GridMain.Rows(0).TextAlign = TextAlignEnum.CenterCenter

        Dim read_date As String
        Dim site_date As DateTime
        Dim site_fmt_date As String
        Dim i As Integer = 1

        If rs.HasRows Then
            While rs.Read()
                MyList.c1GridMain.Rows.Add()
                read_date = rs(0).ToString
                If read_date.Length = 8 AndAlso Val(read_date.Substring(4, 2)) < 13 Then
                    site_date = New Date(CInt(read_date.Substring(0, 4)), CInt(read_date.Substring(4, 2)), CInt(read_date.Substring(6, 2)))
                    site_fmt_date = Format(site_date, "d")
                    MyList.c1GridMain.Item(i, 0) = site_fmt_date
                End If
                ' Odometer and distance both switch to m2km scaling only for "km". The odometer is
                ' rounded to a whole number and the distance keeps one decimal.
                If units_distance = "km" Then
                    MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)) * m2km, "0")
                    MyList.c1GridMain.Item(i, 2) = Format(CDbl(rs(2)) * m2km, "0.0")
                Else
                    MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)), "0")
                    MyList.c1GridMain.Item(i, 2) = Format(CDbl(rs(2)), "0.0")
                End If
                MyList.c1GridMain.Item(i, 3) = rs(3).ToString
                MyList.c1GridMain.Item(i, 4) = rs(4).ToString
                i += 1
            End While
        End If

        rs.Close()

        MyList.c1GridMain.Enabled = True
        MyList.c1GridMain.Visible = True
        MyList.c1GridMain.Redraw = True

        MyList.Show()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows service records or service reminders for the selected vehicle, depending on
    ''' table_name. The caller's table name also becomes the Tag and is placed directly into the
    ''' query text.
    ''' </summary>
    Public Sub load_service_list(ByVal table_name As String)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MyList.Tag = table_name
        ' Only "AutoFileSRem" gets the reminders title. Every other table name is titled as
        ' service records.
        If table_name = "AutoFileSRem" Then
            MyList.lblTitle.Text = MainForm.cboVehicles.Text & " Service Reminders"
        Else
            MyList.lblTitle.Text = MainForm.cboVehicles.Text & " Service Records"
        End If
        MyList.c1GridMain.Enabled = False
        MyList.c1GridMain.Visible = False
        MyList.c1GridMain.Redraw = False

        Dim cmd As SqlCeCommand = New SqlCeCommand
        cmd.Connection = conn
        cmd.CommandText = "Select Date,Odometer,Service,[Key] from " & table_name & " WHERE REC_STATUS <> 2 AND [Key] Like @key ORDER BY [Key] ASC"
        cmd.Parameters.Add(New SqlCeParameter("@key", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))

        Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        MyList.c1GridMain.Clear(ClearFlags.All)

        MyList.c1GridMain.Rows.Count = 1
        ' Only four columns are used here: date, odometer, service text and a hidden key. Service
        ' takes the remaining 45% of the width.
        MyList.c1GridMain.Cols.Count = 4
        MyList.c1GridMain.Styles.Alternate.BackColor = Color.Aquamarine
        MyList.c1GridMain.Cols(0).Caption = "Date"
        MyList.c1GridMain.Cols(1).Caption = "Odo"
        MyList.c1GridMain.Cols(2).Caption = "Service"

        MyList.c1GridMain.Cols(3).Visible = False
        MyList.c1GridMain.Cols(0).Width = CInt(MyList.c1GridMain.Width * 0.3)
        MyList.c1GridMain.Cols(1).Width = CInt(MyList.c1GridMain.Width * 0.25)
        MyList.c1GridMain.Cols(2).Width = CInt(MyList.c1GridMain.Width * 0.45)
        MyList.c1GridMain.Cols(0).TextAlign = TextAlignEnum.RightCenter
        MyList.c1GridMain.Rows(0).TextAlign = TextAlignEnum.CenterCenter

        Dim site_date_str As String
        Dim site_date As DateTime
        Dim site_fmt_date As String
        Dim i As Integer = 1

        If rs.HasRows Then
            While rs.Read()
                MyList.c1GridMain.Rows.Add()
                site_date_str = rs(0).ToString
                ' Unlike the fuel and trip lists, an empty date is allowed and leaves the cell
                ' blank rather than being parsed.
                If site_date_str <> "" Then
                    If site_date_str.Length = 8 AndAlso Val(site_date_str.Substring(4, 2)) < 13 Then
                        site_date = New Date(CInt(site_date_str.Substring(0, 4)), CInt(site_date_str.Substring(4, 2)), CInt(site_date_str.Substring(6, 2)))
                        site_fmt_date = Format(site_date, "d")
                        MyList.c1GridMain.Item(i, 0) = site_fmt_date
                    End If
                End If
                ' An empty odometer value is skipped, so no conversion is tried and the cell stays
                ' blank.
                If rs(1).ToString <> "" Then
                    If units_distance = "km" Then
                        MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)) * m2km, "0")
                    Else
                        MyList.c1GridMain.Item(i, 1) = Format(CDbl(rs(1)), "0")
                    End If
                End If
                MyList.c1GridMain.Item(i, 2) = rs(2).ToString
                MyList.c1GridMain.Item(i, 3) = rs(3).ToString
                i += 1
            End While
        End If

        rs.Close()

        MyList.c1GridMain.Enabled = True
        MyList.c1GridMain.Visible = True
        MyList.c1GridMain.Redraw = True

        MyList.Show()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists memo titles only, for all vehicles, because this query has no key filter. The title
    ''' label does not include the vehicle name.
    ''' </summary>
    Public Sub load_memo_list()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        MyList.Tag = "AutoFileMemo"
        MyList.lblTitle.Text = " Memo Records"

        MyList.c1GridMain.Enabled = False
        MyList.c1GridMain.Visible = False
        MyList.c1GridMain.Redraw = False

        Dim cmd As SqlCeCommand = New SqlCeCommand
        cmd.Connection = conn
        ' Rows are sorted by Title, unlike the other lists, which are sorted by key.
        cmd.CommandText = "Select Title,Notes from AutoFileMemo WHERE REC_STATUS <> 2 ORDER BY [Title] ASC"

        Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        MyList.c1GridMain.Clear(ClearFlags.All)

        MyList.c1GridMain.Rows.Count = 1
        MyList.c1GridMain.Cols.Count = 1
        MyList.c1GridMain.Styles.Alternate.BackColor = Color.Aquamarine
        MyList.c1GridMain.Cols(0).Caption = "Title"
        ' The single Title column is left-aligned and fills 95% of the grid width.
        MyList.c1GridMain.Cols(0).Width = CInt(MyList.c1GridMain.Width * 0.95)
        MyList.c1GridMain.Cols(0).TextAlign = TextAlignEnum.LeftCenter

        Dim i As Integer = 1

        If rs.HasRows Then
            While rs.Read()
                MyList.c1GridMain.Rows.Add()
                MyList.c1GridMain.Item(i, 0) = rs(0).ToString
                i += 1
            End While
        End If

        rs.Close()

        MyList.c1GridMain.Enabled = True
        MyList.c1GridMain.Visible = True
        MyList.c1GridMain.Redraw = True

        MyList.Show()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


End Module
