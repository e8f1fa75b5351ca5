' Holds the program-wide state and helpers for a vehicle log kept in a SQL Server Compact database
' on a Windows CE device: one shared connection, unit and preference strings, and one long-lived
' instance of each form. Distances and volumes arrive in miles and US gallons and are converted to
' the preferred units for display, and fuel economy is recomputed from whatever units the figures
' come in. Master lists and log records are written by building SQL text, while the list loaders
' read those tables back into combo boxes on the shared forms. Rows with REC_STATUS 2 count as
' deleted: every read and master update here skips them, and delete_record sets that status. The
' connection must be open and the preference strings loaded before any of these methods run.
Imports System.Data.SqlServerCe

Module AutoFileModule

    'Current Version Information
    Public Const swVersion As String = "5.0.7"
    Public codeKey As Integer = 166
    Public Const product As String = "AutoFile"
    Public Const website As String = "www.vendor.example"
    Public Const support_email As String = "support@vendor.example"

    'Widespread Variables
    Public Const prefs_table As String = "AutoFilePrefs"
    ''' <summary>
    ''' Single connection used by every query and command in this module; each method assumes it is
    ''' already open, and none of them opens or closes it.
    ''' </summary>
    Public conn As SqlCeConnection
    ''' <summary>
    ''' Kilometres per mile: miles times this gives kilometres, and kilometres divided by it gives
    ''' miles.
    ''' </summary>
    Public Const m2km As Double = 1.609344
    ''' <summary>
    ''' Litres per US gallon.
    ''' </summary>
    Public Const usg2l As Double = 3.785411784
    ''' <summary>
    ''' UK gallons per US gallon, so US gallons times this gives UK gallons and UK gallons divided
    ''' by it gives US gallons.
    ''' </summary>
    Public Const usg2ukg As Double = 0.832674184629
    Public modeFlag As String 'Shared mode flag for form load/unload
    Public currency_symbol As String
    Public no_list As Boolean

    'Preference/Option variables
    Public date_format As String
    Public date_sep As String
    Public backup_DBs As String
    Public confirm_del As String
    ''' <summary>
    ''' The unit preferences are matched as exact strings: distance against "km", volume against "UK
    ''' gal", "Liters" and "US gal", economy against "L/100km", "km/L", "miles/US gal" and "miles/UK
    ''' gal"; any other text falls through to the unconverted or "-" branches below.
    ''' </summary>
    Public units_distance As String
    Public units_volume As String
    Public units_economy As String
    Public units_volume_short As String
    Public units_economy_short As String
    Public units_distance_short As String
    Public remind_time As String
    Public remind_units As String
    Public remind_distance As String
    Public auto_add As String
    Public remind_time_on As String
    Public remind_dist_on As String
    ''' <summary>
    ''' load_vehicles selects the vehicle whose name equals this text, falling back to the first
    ''' vehicle when none matches.
    ''' </summary>
    Public last_vehicle As String
    Public old_last_vehicle As String
    Public last_odometer As Single

    'Reusable Form Objects
    Public MyAbout As New About
    Public MyRegister As New Register
    Public MyList As New List
    Public MyViewer As New Viewer
    Public MyEditFuel As New EditFuel
    Public MyEditTrip As New EditTrip
    Public MyEditService As New EditService
    Public MyEditReminder As New EditReminder
    Public MyEditMemo As New EditMemo
    Public MyMasterList As New MasterList
    Public MyMasterEdit As New MasterEdit
    Public MyMasterVehicle As New MasterVehicle
    Public MyMasterService As New MasterService

    'Returns the inverted value of odometer
    Public Function invOdo(ByRef odo As Single) As String
        ' Subtracts the reading from 9999999.9 and pads to seven digits plus one decimal, so text
        ' sorted ascending comes out in descending odometer order; for example 12345.6 gives
        ' "9987654.3". Readings above 9999999.9 give a negative result that no longer has the
        ' fixed width.
        Return Format(9999999.9 - odo, "0000000.0")
    End Function

    'Returns the distance converted to kilometers, if units are preferred as kilometers
    Public Function format_distance(ByRef dist As Single) As Single

        ' Input is in miles; with the "km" preference it is scaled by m2km, so 100 becomes
        ' 160.9344, and any other preference returns the value unchanged.
        If units_distance = "km" Then
            Return CSng(dist * m2km)
        Else
            Return dist
        End If

    End Function

    'Returns the volume converted to liters or uk gallons, if units are preferred as such
    Public Function format_volume(ByRef vol As Single) As Single

        'Change Volume based on picked units of measure
        If units_volume = "UK gal" Then
            ' Input is in US gallons: 10 becomes about 8.33 UK gallons here or 37.85 litres below;
            ' any other volume preference, including "US gal", returns it as is.
            Return CSng(vol * usg2ukg)
        ElseIf units_volume = "Liters" Then
            Return CSng(vol * usg2l)
        Else
            Return vol
        End If

    End Function

    'Returns the economy based on the measurement systems supported in AutoFile
    Public Function calc_econ(ByRef qty As Double, ByRef dist As Double) As String
        ' A zero or negative quantity or distance yields "-" instead of dividing by zero.
        ' Otherwise both figures, given in the current volume and distance preferences, are first
        ' brought to the units the economy preference needs.
        If (qty > 0 And dist > 0) Then
            'Change units back to US
            If (units_economy = "L/100km" Or units_economy = "km/L") Then
                If units_volume = "UK gal" Then
                    qty = qty / usg2ukg * usg2l
                ElseIf units_volume = "US gal" Then
                    qty = qty * usg2l
                End If
                If Not units_distance = "km" Then dist = dist * m2km
                'Return calculation based on units_economy
                If units_economy = "L/100km" Then
                    ' Litres per 100 km: 10 US gal over 300 miles becomes 37.854 L over 482.80 km,
                    ' and 37.854 / 4.828 gives "7.8".
                    Return Format(qty / (dist / 100), "0.0")
                Else
                    ' km/L is the inverse ratio, so the same 482.80 km over 37.854 L gives "12.8".
                    Return Format(dist / qty, "0.0")
                End If
            ElseIf units_economy = "miles/US gal" Then
                ' Imperial economies need miles, so kilometres are divided back by m2km, and
                ' litres or UK gallons are turned into US gallons.
                If units_distance = "km" Then dist = dist / m2km
                If units_volume = "UK gal" Then
                    qty = qty / usg2ukg
                ElseIf units_volume = "Liters" Then
                    qty = qty / usg2l
                End If
                ' For example 300 miles on 10 US gal gives "30.0".
                Return Format(dist / qty, "0.0")
            ElseIf units_economy = "miles/UK gal" Then
                If units_distance = "km" Then dist = dist / m2km
                If units_volume = "US gal" Then
                    ' US gallons scale down to UK gallons and litres go through US gallons to UK
                    ' gallons, so 10 US gal over 300 miles gives 300 / 8.327 = "36.0".
                    qty = qty * usg2ukg
                ElseIf units_volume = "Liters" Then
                    qty = qty / usg2l * usg2ukg
                End If
                Return Format(dist / qty, "0.0")
            Else
                ' An economy preference matching none of the four names shows "-".
                Return "-"
            End If
        Else
            Return "-"
        End If
    End Function

    'Returns the volume-converted cost based on quantity and price
    Public Function calc_cost_qty(ByRef fQty As Single, ByRef fCost As Single) As String
        ' Price per unit of volume to three decimals, e.g. a cost of 40 over a quantity of 10
        ' gives "4.000"; if either value is zero or negative an empty string is returned instead
        ' of a number.
        If fQty > 0 And fCost > 0 Then
            Return Format(fCost / fQty, "0.000")
        Else
            Return ""
        End If
    End Function

    'Returns the actual cost based on quantity and volume-converted costs
    Public Function calc_cost(ByRef fQty As Single, ByRef fCostQty As Single) As String
        If fQty > 0 And fCostQty > 0 Then
            ' Inverse of calc_cost_qty to two decimals, e.g. 10 units at 4.000 gives "40.00"; a
            ' zero or negative input returns an empty string.
            Return Format(fCostQty * fQty, "0.00")
        Else
            Return ""
        End If
    End Function

    'Checks if target combobox is dropped
    Public Function is_combo_dropped(ByRef target As ComboBox) As Boolean
        Dim ret As Int32
        Dim msg As Microsoft.WindowsCE.Forms.Message
        ' Sends the message synchronously to the combo box's own window handle with both
        ' parameters zero and reads the reply from msg.Result; any nonzero reply is reported as
        ' dropped.
        msg = Microsoft.WindowsCE.Forms.Message.Create(target.Handle, &H157, IntPtr.Zero, IntPtr.Zero)
        Microsoft.WindowsCE.Forms.MessageWindow.SendMessage(msg)
        ret = msg.Result.ToInt32()
        Return ret <> 0
    End Function

    'Assigns a unique id to vehicles
    Public Function assign_ID() As String
        ' Joins year, month, day, hour, minute and second of the clock as fixed-width digits
        ' (4+2+2+2+2+2 = 14) and appends "p", giving a 15-character id; two calls within the same
        ' second return the same id.
        Return _
            Format(Year(Now), "0000") & _
            Format(Month(Now), "00") & _
            Format(DateAndTime.Day(Now), "00") & _
            Format(Hour(Now), "00") & _
            Format(Minute(Now), "00") & _
            Format(Second(Now), "00") & _
            "p" ' p for "phone"
    End Function


    'Adds record to master table
    Public Sub add_to_master_list(ByVal table_name As String, ByVal tempType As String, ByVal tempStatus As Short, _
                                    ByVal item As String, Optional ByVal extra1 As String = "", _
                                    Optional ByVal extra2 As String = "", Optional ByVal extra3 As String = "", _
                                    Optional ByVal extra4 As String = "", Optional ByVal extra5 As String = "", _
                                    Optional ByVal extra6 As String = "", Optional ByVal extra7 As String = "", _
                                    Optional ByVal extra8 As String = "", Optional ByVal extra9 As String = "", _
                                    Optional ByVal extra10 As String = "", Optional ByVal extra11 As String = "", _
                                    Optional ByVal vehID As String = "")

        ' Every failure inside, whether a bad table name or an SQL error, is passed to ShowError
        ' and not rethrown, so callers get no signal that nothing was written.
        Try
            Dim tempKey As String = CreateKey(item)
            ' Vehicles are identified by VehID rather than by a key built from the name: an add,
            ' or an update without vehID, gets a fresh time-based id from assign_ID, otherwise the
            ' passed vehID is used. An update without vehID therefore looks for the fresh id
            ' rather than any existing vehicle.
            If table_name = "AutoFileVeh" Then
                If tempType = "add" Or vehID = "" Then
                    tempKey = assign_ID()
                Else
                    tempKey = vehID
                End If
            Else
                ' Every other table keys its rows on the text CreateKey returns for the item.
                tempKey = CreateKey(item)
            End If

            ' Single quotes are doubled in every value because each one is placed inside a
            ' single-quoted SQL literal below; a lone quote would end the literal early and break
            ' the statement.
            tempKey = Replace(tempKey, "'", "''")
            item = Replace(item, "'", "''")
            extra1 = Replace(extra1, "'", "''")
            extra2 = Replace(extra2, "'", "''")
            extra3 = Replace(extra3, "'", "''")
            extra4 = Replace(extra4, "'", "''")
            extra5 = Replace(extra5, "'", "''")
            extra6 = Replace(extra6, "'", "''")
            extra7 = Replace(extra7, "'", "''")
            extra8 = Replace(extra8, "'", "''")
            extra9 = Replace(extra9, "'", "''")
            extra10 = Replace(extra10, "'", "''")
            extra11 = Replace(extra11, "'", "''")


            Dim sql As String
            ' Only the exact text "add" inserts; any other tempType runs the UPDATE branch.
            If tempType = "add" Then

                If table_name = "AutoFileVeh" Then
                    ' Vehicle rows take all eleven extras, in order Year, Make, Model, Odometer,
                    ' VIN, Plate, Fuel, Oil, Tires, Notes and Insurance, and the chosen id goes
                    ' into VehID; REC_ID is always written as 0.
                    sql = "INSERT INTO " & table_name & " " _
                    & "(" _
                    & "REC_ID,REC_STATUS,[Name],[VehID],[Year],[Make],[Model],[Odometer],[VIN],[Plate]," _
                    & "[Fuel],[Oil],[Tires],[Notes],[Insurance]" _
                    & ")" _
                    & " VALUES (" _
                    & "0," & tempStatus & ",'" & item & "','" & tempKey & "','" & extra1 & "','" & _
                    extra2 & "','" & extra3 & "','" & extra4 & "','" & extra5 & "','" & extra6 & "','" & _
                    extra7 & "','" & extra8 & "','" & extra9 & "','" & extra10 & "','" & extra11 & "'" _
                    & ")"
                ElseIf table_name = "AutoFileSTyp" Then
                    ' Service types use extra1 to extra7 as RepeatDistOn, RepeatDist,
                    ' RepeatTimeOn, RepeatTime, RepeatUnits, FromLast and Notes; the remaining
                    ' extras are ignored.
                    sql = "INSERT INTO " & table_name & " " _
                    & "(" _
                    & "REC_ID,REC_STATUS,[Key],[Service],[RepeatDistOn],[RepeatDist],[RepeatTimeOn],[RepeatTime]," _
                    & "[RepeatUnits],[FromLast],[Notes]" _
                    & ")" _
                    & " VALUES (" _
                    & "0," & tempStatus & ",'" & tempKey & "','" & item & "','" & extra1 & "','" & _
                    extra2 & "','" & extra3 & "','" & extra4 & "','" & extra5 & "','" & extra6 & "','" & _
                    extra7 & "'" _
                    & ")"
                ElseIf table_name = "AutoFileVend" Or table_name = "AutoFileFor" Or table_name = "AutoFileDest" Then
                    ' Vendor, For and Destination lists carry contact details in extra1 to extra3
                    ' as Phone, Address and Notes.
                    sql = "INSERT INTO " & table_name & " " _
                    & "(" _
                    & "REC_ID,REC_STATUS,[Key],[MasterItem],[Phone],[Address],[Notes]" _
                    & ")" _
                    & " VALUES (" _
                    & "0," & tempStatus & ",'" & tempKey & "','" & item & "','" & extra1 & "','" & extra2 & "','" & extra3 & "'" _
                    & ")"
                Else
                    ' Every other table name, such as those get_table gives for oil, fuel,
                    ' payment, category and why, stores only the key and the item text, so all
                    ' extras are dropped.
                    sql = "INSERT INTO " & table_name & " " _
                    & "(" _
                    & "REC_ID,REC_STATUS,[Key],[MasterItem]" _
                    & ")" _
                    & " VALUES (" _
                    & "0," & tempStatus & ",'" & tempKey & "','" & item & "'" _
                    & ")"
                End If
                ' The insert runs on the shared connection as soon as the text is built; the
                ' number of affected rows is not checked.
                Dim addCom As New SqlCeCommand(sql, conn)
                addCom.ExecuteNonQuery()
            Else
                ' Updates use the same extra-to-column order as the inserts above and skip rows
                ' with status 2, so a deleted entry with the same key is left untouched. The key
                ' or VehID itself is only matched, never rewritten.
                If table_name = "AutoFileVeh" Then
                    sql = "UPDATE " & table_name & " SET REC_STATUS='" & tempStatus & "', [Name]='" & item & "', " _
                    & "[Year]='" & extra1 & "', [Make]='" & extra2 & "', [Model]='" & extra3 & "', " _
                    & "[Odometer]='" & extra4 & "', [VIN]='" & extra5 & "', [Plate]='" & extra6 & "', " _
                    & "[Fuel]='" & extra7 & "', [Oil]='" & extra8 & "', [Tires]='" & extra9 & "', [Notes]='" & extra10 & "', " _
                    & "[Insurance]='" & extra11 & "' WHERE REC_STATUS <> 2 AND [VehID]='" & tempKey & "'"
                ElseIf table_name = "AutoFileSTyp" Then
                    sql = "UPDATE " & table_name & " SET REC_STATUS='" & tempStatus & "', [Service]='" & item & "', " _
                    & "[RepeatDistOn]='" & extra1 & "', [RepeatDist]='" & extra2 & "', [RepeatTimeOn]='" & extra3 & "', " _
                    & "[RepeatTime]='" & extra4 & "', [RepeatUnits]='" & extra5 & "', [FromLast]='" & extra6 & "', " _
                    & "[Notes]='" & extra7 & "' WHERE REC_STATUS <> 2 AND [Key]='" & tempKey & "'"
                ElseIf table_name = "AutoFileVend" Or table_name = "AutoFileFor" Or table_name = "AutoFileDest" Then
                    sql = "UPDATE " & table_name & " SET REC_STATUS='" & tempStatus & "', [MasterItem]='" & item & "', " _
                    & "[Phone]='" & extra1 & "', [Address]='" & extra2 & "', " _
                    & "[Notes]='" & extra3 & "' WHERE REC_STATUS <> 2 AND [Key]='" & tempKey & "'"
                Else
                    sql = "UPDATE " & table_name & " SET REC_STATUS='" & tempStatus & "', [MasterItem]='" & item & "' " _
                    & "WHERE REC_STATUS <> 2 AND [Key]='" & tempKey & "'"
                End If
                Dim updateCom As New SqlCeCommand(sql, conn)
                updateCom.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Returns the table name based on the tag
    Public Function get_table(ByVal tag As String) As String
        ' Maps a list tag to its master table by exact string match; any other tag returns the
        ' text "error", which callers receive as a table name.
        If tag = "oil" Then
            Return "AutoFileOil"
        ElseIf tag = "fuel" Then
            Return "AutoFileFTyp"
        ElseIf tag = "payment" Then
            Return "AutoFilePmt"
        ElseIf tag = "category" Then
            Return "AutoFileCat"
        ElseIf tag = "why" Then
            Return "AutoFileWhy"
        ElseIf tag = "vendor" Then
            Return "AutoFileVend"
        ElseIf tag = "for" Then
            Return "AutoFileFor"
        ElseIf tag = "destination" Then
            Return "AutoFileDest"
        ElseIf tag = "vehicle" Then
            Return "AutoFileVeh"
        ElseIf tag = "service" Then
            Return "AutoFileSTyp"
        Else
            Return "error"
        End If
    End Function

    'Displays the master list of options based on the list tag param
    Public Sub show_master_list(ByVal list As String)
        Cursor.Current = Cursors.WaitCursor
        With MyMasterList
            ' The grid is disabled, hidden and told not to redraw while it is cleared and
            ' refilled, so rows are not painted one at a time; all three settings are restored
            ' after the reader closes.
            .c1GridMaster.Enabled = False
            .c1GridMaster.Visible = False
            .c1GridMaster.Redraw = False

            Dim queryCommand1 As New SqlCeCommand
            queryCommand1.Connection = conn
            Dim indexer As Integer
            Dim rdr As SqlCeDataReader

            ' An unrecognised list tag gives the table name "error" and leaves the caption label
            ' empty.
            Dim table_name As String = get_table(list)
            Dim key As String = ""

            'Format the table's name to be proper and descriptive
            If list = "oil" Then
                key = "Oil Grade"
            ElseIf list = "fuel" Then
                key = "Fuel Grade"
            ElseIf list = "payment" Then
                key = "Payment Type"
            ElseIf list = "category" Then
                key = "Category"
            ElseIf list = "why" Then
                key = "Why"
            ElseIf list = "vendor" Then
                key = "Vendor"
            ElseIf list = "for" Then
                key = "For"
            ElseIf list = "destination" Then
                key = "Destination"
            ElseIf list = "vehicle" Then
                key = "Vehicle"
            ElseIf list = "service" Then
                key = "Service"
            End If

            ' Vehicles show Name with VehID sorted by name, service types show Service with Key,
            ' and all other lists show MasterItem with Key sorted by key; deleted rows (status 2)
            ' are left out of every case.
            If list = "vehicle" Then
                key = "Vehicle List"
                queryCommand1.CommandText = "Select [Name],[VehID] from " & table_name & " WHERE REC_STATUS <> 2 ORDER BY [Name] ASC"
            ElseIf list = "service" Then
                key = "Service List"
                queryCommand1.CommandText = "Select [Service],[Key] from " & table_name & " WHERE REC_STATUS <> 2 ORDER BY [Key] ASC"
            Else
                queryCommand1.CommandText = "Select [MasterItem],[Key] from " & table_name & " WHERE REC_STATUS <> 2 ORDER BY [Key] ASC"
            End If

            rdr = queryCommand1.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Insensitive)
    
            .c1GridMaster.Clear(C1.Win.C1FlexGrid.ClearFlags.All)
            ' Leaves only row 0 as the caption row, with column 0 showing the item across the full
            ' grid width and column 1 holding the hidden key that goes with it.
            .c1GridMaster.Rows.Count = 1
            .c1GridMaster.Cols.Count = 2
            .c1GridMaster.Styles.Alternate.BackColor = Color.Aquamarine
            .c1GridMaster.Cols(1).Visible = False
            .c1GridMaster.Cols(0).Width = .c1GridMaster.Width
            .c1GridMaster.Cols(0).Caption = "Master " & key & " List"
            ' The list tag is stored on the form itself, marking which master list these rows came
            ' from.
            .Tag = list

            ' Data rows start at index 1 because row 0 is the caption row; each Rows.Add appends
            ' the row that indexer then fills.
            indexer = 1


            ' HasRows guards the loop, so an empty table leaves just the caption row.
            If rdr.HasRows Then
                Do While rdr.Read

                    .c1GridMaster.Rows.Add()
                    .c1GridMaster.Item(indexer, 0) = rdr.Item(0).ToString
                    .c1GridMaster.Item(indexer, 1) = rdr.Item(1).ToString
                    indexer += 1

                Loop
            End If
            rdr.Close()

            .c1GridMaster.Redraw = True
            .c1GridMaster.Enabled = True
            .c1GridMaster.Visible = True

            ' Show is called only after the rows are in place, on the shared form instance.
            .Show()
        End With
        Cursor.Current = Cursors.Default
    End Sub

    'Load Saved Vehicles in MainForm
    Public Sub load_vehicles()
        Try
            ' cboVehicles and lstKeys are filled in step, so the vehicle at position i in the
            ' combo has its VehID at position i in lstKeys; both are cleared together to stay
            ' aligned.
            MainForm.cboVehicles.Items.Clear()
            MainForm.lstKeys.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            ' No ORDER BY, so vehicles appear in the order the engine returns them. Columns are
            ' read by position from SELECT *, index 2 for the name and 3 for the VehID, matching
            ' the column order of the vehicle insert; a different table column order would shift
            ' them.
            querycommand0.CommandText = "SELECT * FROM AutoFileVeh WHERE REC_STATUS <> 2"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MainForm.cboVehicles.Items.Add(rdr0.Item(2))
                    MainForm.lstKeys.Items.Add(rdr0.Item(3))
                Loop
                ' Reselects the vehicle named in last_vehicle; setting i to 9999 ends the loop
                ' after the first match, since Next then pushes it past the last index.
                For i As Integer = 0 To MainForm.cboVehicles.Items.Count - 1
                    If MainForm.cboVehicles.Items.Item(i).ToString = last_vehicle Then
                        MainForm.cboVehicles.SelectedIndex = i
                        i = 9999
                    End If
                Next
                ' If no name matched, the first vehicle is selected; with no rows at all nothing
                ' is selected and both lists stay empty.
                If Not MainForm.cboVehicles.SelectedIndex >= 0 Then
                    MainForm.cboVehicles.SelectedIndex = 0
                End If
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Saved Services in EditService and EditReminder
    Public Sub load_services()
        Try
            ' Both service combos get the same list; index 3 of SELECT * is the Service column in
            ' the insert column order of service types. Unlike the other loaders there is no ORDER
            ' BY.
            MyEditService.cboService.Items.Clear()
            MyEditReminder.cboService.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileSTyp WHERE REC_STATUS <> 2"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditService.cboService.Items.Add(rdr0.Item(3))
                    MyEditReminder.cboService.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Fuel Grades in EditFuel
    Public Sub load_fuel()
        Try
            MyEditFuel.cboGrade.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            ' Index 3 of SELECT * is MasterItem in the key-and-item insert order, so the combo
            ' shows item text sorted by key.
            querycommand0.CommandText = "SELECT * FROM AutoFileFTyp WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditFuel.cboGrade.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    Public Sub load_oil()
        Try
            MyMasterVehicle.cboOil.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileOil WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyMasterVehicle.cboOil.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Vendors in EditFuel and EditService
    Public Sub load_vendor()
        Try
            ' Each loader clears its combos before refilling, so repeated calls do not duplicate
            ' entries.
            MyEditFuel.cboVendor.Items.Clear()
            MyEditService.cboVendor.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileVend WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditFuel.cboVendor.Items.Add(rdr0.Item(3))
                    MyEditService.cboVendor.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Payment Types in EditFuel and EditService
    Public Sub load_pmt()
        Try
            MyEditFuel.cboPmtType.Items.Clear()
            MyEditService.cboPmtType.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFilePmt WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditFuel.cboPmtType.Items.Add(rdr0.Item(3))
                    MyEditService.cboPmtType.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Categories in EditFuel, EditTrip and EditService
    Public Sub load_cat()
        Try
            ' Categories are shared by the fuel, trip and service forms, and each row is added to
            ' all three so their lists match.
            MyEditFuel.cboCategory.Items.Clear()
            MyEditTrip.cboCategory.Items.Clear()
            MyEditService.cboCategory.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileCat WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditFuel.cboCategory.Items.Add(rdr0.Item(3))
                    MyEditTrip.cboCategory.Items.Add(rdr0.Item(3))
                    MyEditService.cboCategory.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Fors in EditFuel and EditTrip
    Public Sub load_for()
        Try
            MyEditFuel.cboFor.Items.Clear()
            MyEditTrip.cboFor.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileFor WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditFuel.cboFor.Items.Add(rdr0.Item(3))
                    MyEditTrip.cboFor.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Destinations in EditTrip
    Public Sub load_dest()

        Try
            MyEditTrip.cboDest.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileDest WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditTrip.cboDest.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Load Purposes in EditTrip
    Public Sub load_why()
        Try
            MyEditTrip.cboWhy.Items.Clear()

            Dim querycommand0 As New SqlCeCommand
            querycommand0.Connection = conn
            querycommand0.CommandText = "SELECT * FROM AutoFileWhy WHERE REC_STATUS <> 2 ORDER BY [Key] Asc"
            Dim rdr0 As SqlCeDataReader = querycommand0.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Sensitive)
            If rdr0.HasRows Then
                Do While rdr0.Read
                    MyEditTrip.cboWhy.Items.Add(rdr0.Item(3))
                Loop
            End If
            rdr0.Close()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Update the vehicle's odometer to most recent fillup/trip odometer
    Public Sub update_veh_odo(ByVal tempName As String, ByVal tempOdo As String)

        tempName = Replace(tempName, "'", "''")
        tempOdo = Replace(tempOdo, "'", "''")
        Dim testCom1 As New SqlCeCommand
        testCom1.Connection = conn
        ' The vehicle is found by name, not VehID, so only the first row read with that name
        ' decides the comparison, while the UPDATE changes every live row with that name.
        testCom1.CommandText = "SELECT [Odometer] FROM AutoFileVeh WHERE REC_STATUS <> 2 AND [Name]='" & tempName & "'"
        Dim testRdr1 As SqlCeDataReader = testCom1.ExecuteReader

        If testRdr1.HasRows Then
            testRdr1.Read()
            ' Only raises the stored odometer: with 12000 stored, 12500 is written and 11800 is
            ' ignored. CDbl raises on non-numeric text on either side, and with no Try in this
            ' method that exception goes to the caller.
            If CDbl(tempOdo) > CDbl(testRdr1.Item(0)) Then
                Dim updSQL As String = "UPDATE AutoFileVeh SET [Odometer]='" & tempOdo & "' WHERE REC_STATUS <> 2 AND [Name]='" & tempName & "'"
                Dim updCom As New SqlCeCommand(updSQL, conn)
                updCom.ExecuteNonQuery()
            End If
        End If

        testRdr1.Close()

    End Sub

    'Deletes tagged record based on table name
    Public Sub delete_record(ByVal tempkey As String, ByVal MainTable As String)
        Dim tempCom As New SqlCeCommand
        Try

            tempkey = Replace(tempkey, "'", "''")
            Dim key As String = "[Key]"

            tempCom.Connection = conn
            ' Memos are matched on their title and vehicles on their VehID, not on a key column.
            If MainTable = "AutoFileMemo" Then key = "[Title]"
            If MainTable = "AutoFileVeh" Then key = "[VehID]"
            tempCom.CommandText = "SELECT * FROM " & MainTable & " WHERE REC_STATUS <> 2 AND " & key & "='" & tempkey & "'"

            Dim tempRdr As SqlCeDataReader = tempCom.ExecuteResultSet(Data.SqlServerCe.ResultSetOptions.Scrollable Or Data.SqlServerCe.ResultSetOptions.Insensitive)

            If tempRdr.HasRows Then
                tempRdr.Read()
                ' Only the first matching row's status is checked: status 8 removes the rows
                ' outright, and any other status is a soft delete that sets REC_STATUS to 2 so
                ' every list query here skips them. Neither statement filters on status, so all
                ' rows with this key are affected.
                If tempRdr.GetInt16(1) = 8 Then
                    tempCom.CommandText = "DELETE FROM " & MainTable & " WHERE " & key & "='" & tempkey & "'"
                Else
                    tempCom.CommandText = "UPDATE " & MainTable & " SET [REC_STATUS]='2' WHERE " & key & "='" & tempkey & "'"
                End If
                ' The reader is closed before the same command runs its new text, since the
                ' command object is reused for the write.
                tempRdr.Close()
                tempCom.ExecuteNonQuery()
            Else
                ' No live row with this key means nothing is changed.
                tempRdr.Close()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    'Saves or inserts the passed Fuel Record
    Public Sub save_fuel(ByVal tempType As String, ByVal tempStatus As Short, ByVal tempKey As String, _
                         ByVal tempDate As String, ByVal tempOdo As String, ByVal tempTrip As String, _
                         ByVal tempFillup As String, ByVal tempQty As String, ByVal tempCost As String, _
                         ByVal tempCostQty As String, ByVal tempComp As String, ByVal tempFuel As String, _
                         ByVal tempVend As String, ByVal tempPmt As String, ByVal tempCat As String, _
                         ByVal tempFor As String, ByVal tempNotes As String)

        Try
            ' Every field, numbers and dates included, is written as a quoted text literal, so
            ' quotes are doubled in each one first.
            tempKey = Replace(tempKey, "'", "''")
            tempDate = Replace(tempDate, "'", "''")
            tempOdo = Replace(tempOdo, "'", "''")
            tempTrip = Replace(tempTrip, "'", "''")
            tempFillup = Replace(tempFillup, "'", "''")
            tempQty = Replace(tempQty, "'", "''")
            tempCost = Replace(tempCost, "'", "''")
            tempCostQty = Replace(tempCostQty, "'", "''")
            tempComp = Replace(tempComp, "'", "''")
            tempFuel = Replace(tempFuel, "'", "''")
            tempVend = Replace(tempVend, "'", "''")
            tempPmt = Replace(tempPmt, "'", "''")
            tempCat = Replace(tempCat, "'", "''")
            tempFor = Replace(tempFor, "'", "''")
            tempNotes = Replace(tempNotes, "'", "''")

            Dim SQL As String

            ' Only "add" inserts; anything else updates the row whose Key equals tempKey, writing
            ' that same value back to Key, so an update cannot change a record's key and matches
            ' rows of any status.
            If tempType = "add" Then
                SQL = "INSERT INTO AutoFileFuel " _
                & "(REC_ID,REC_STATUS,[Key],[Date],[Odometer],[Trip],[Fillup],[Qty],[Cost],[CostQty],[CompEcon],[FuelGrade],[Vendor],[PmtType],[Category],[For],[Notes]) " _
                & "VALUES (" _
                & "0," & tempStatus & ",'" & tempKey & "','" & tempDate & "','" & tempOdo & "','" & tempTrip & "','" & tempFillup & "','" & tempQty & "','" & tempCost & "','" _
                & tempCostQty & "','" & tempComp & "','" & tempFuel & "','" & tempVend & "','" & tempPmt & "','" & tempCat & "','" & tempFor & "','" & tempNotes & "'" _
                & ")"
            Else
                SQL = "UPDATE AutoFileFuel SET " _
                & "REC_STATUS='" & tempStatus & "', [Key]='" & tempKey & "', [Date]='" & tempDate & "', [Odometer]='" & tempOdo & "', " _
                & "[Trip]='" & tempTrip & "', [Fillup]='" & tempFillup & "', [Qty]='" & tempQty & "', [Cost]='" & tempCost & "', " _
                & "[CostQty]='" & tempCostQty & "', [CompEcon]='" & tempComp & "', [FuelGrade]='" & tempFuel & "', [Vendor]='" & tempVend & "', " _
                & "[PmtType]='" & tempPmt & "', [Category]='" & tempCat & "', [For]='" & tempFor & "', [Notes]='" & tempNotes & "' " _
                & "WHERE [Key]='" & tempKey & "'"
            End If

            Dim saveCommand As New SqlCeCommand(SQL, conn)
            saveCommand.ExecuteNonQuery()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Saves or inserts the passed Trip Record
    Public Sub save_trip(ByVal tempType As String, ByVal tempStatus As Short, ByVal tempKey As String, _
                         ByVal tempDate1 As String, ByVal tempTime1 As String, ByVal tempDate2 As String, _
                         ByVal tempTime2 As String, ByVal tempDuration As String, ByVal tempOdo1 As String, _
                         ByVal tempOdo2 As String, ByVal tempDist As String, ByVal tempDest As String, _
                         ByVal tempCat As String, ByVal tempFor As String, ByVal tempWhy As String, _
                         ByVal tempNotes As String)

        Try
            tempKey = Replace(tempKey, "'", "''")
            tempDate1 = Replace(tempDate1, "'", "''")
            tempTime1 = Replace(tempTime1, "'", "''")
            tempDate2 = Replace(tempDate2, "'", "''")
            tempTime2 = Replace(tempTime2, "'", "''")
            tempDuration = Replace(tempDuration, "'", "''")
            tempOdo1 = Replace(tempOdo1, "'", "''")
            tempOdo2 = Replace(tempOdo2, "'", "''")
            tempDist = Replace(tempDist, "'", "''")
            tempDest = Replace(tempDest, "'", "''")
            tempCat = Replace(tempCat, "'", "''")
            tempFor = Replace(tempFor, "'", "''")
            tempWhy = Replace(tempWhy, "'", "''")
            tempNotes = Replace(tempNotes, "'", "''")

            Dim SQL As String

            ' As in save_fuel, a non-"add" type updates by Key regardless of status; the
            ' parameters follow the insert column order: start date and time, end date and time,
            ' duration, then start and end odometer and distance.
            If tempType = "add" Then
                SQL = "INSERT INTO AutoFileTrip " _
                & "(REC_ID,REC_STATUS,[Key],[StartDate],[StartTime],[EndDate],[EndTime],[Duration]," _
                & "[StartOdometer],[EndOdometer],[Distance],[Destination],[Category],[For],[Why]," _
                & "[Notes]) " _
                & "VALUES (" _
                & "0," & tempStatus & ",'" & tempKey & "','" & tempDate1 & "','" & tempTime1 & "','" & tempDate2 & "','" & tempTime2 & "','" & tempDuration & "','" _
                & tempOdo1 & "','" & tempOdo2 & "','" & tempDist & "','" & tempDest & "','" & tempCat & "','" & tempFor & "','" & tempWhy & "','" _
                & tempNotes & "'" _
                & ")"
            Else
                SQL = "UPDATE AutoFileTrip SET REC_STATUS='" & tempStatus & "', [Key]='" & tempKey & "', " _
                & "[StartDate]='" & tempDate1 & "', [StartTime]='" & tempTime1 & "', [EndDate]='" & tempDate2 & "', [EndTime]='" & tempTime2 & "', " _
                & "[Duration]='" & tempDuration & "', [StartOdometer]='" & tempOdo1 & "', [EndOdometer]='" & tempOdo2 & "', " _
                & "[Distance]='" & tempDist & "', [Destination]='" & tempDest & "', [Category]='" & tempCat & "', [For]='" & tempFor & "', [Why]='" & tempWhy & "', " _
                & "[Notes]='" & tempNotes & "'" _
                & " WHERE [Key]='" & tempKey & "'"
            End If

            Dim saveCommand As New SqlCeCommand(SQL, conn)
            saveCommand.ExecuteNonQuery()

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    'Saves or inserts the passed Service Record
    Public Sub save_service(ByVal tempType As String, ByVal tempStatus As Short, ByVal tempKey As String, _
                            ByVal tempService As String, ByVal tempDate As String, ByVal tempOdometer As String, _
                            ByVal tempWarranty As String, ByVal tempCost As String, ByVal tempParts As String, _
                            ByVal tempLabor As String, ByVal tempTax As String, ByVal tempCategory As String, _
                            ByVal tempVend As String, ByVal tempPmt As String, ByVal tempDesc As String, _
                            ByVal tempNotes As String)
        Try
            tempKey = Replace(tempKey, "'", "''")
            tempService = Replace(tempService, "'", "''")
            tempDate = Replace(tempDate, "'", "''")
            tempOdometer = Replace(tempOdometer, "'", "''")
            tempWarranty = Replace(tempWarranty, "'", "''")
            tempCost = Replace(tempCost, "'", "''")
            tempParts = Replace(tempParts, "'", "''")
            tempLabor = Replace(tempLabor, "'", "''")
            tempTax = Replace(tempTax, "'", "''")
            tempCategory = Replace(tempCategory, "'", "''")
            tempVend = Replace(tempVend, "'", "''")
            tempPmt = Replace(tempPmt, "'", "''")
            tempDesc = Replace(tempDesc, "'", "''")
            tempNotes = Replace(tempNotes, "'", "''")

            Dim SQL As String

            ' Service records go to their own table, matched on Key for updates just as fuel and
            ' trip records are.
            If tempType = "add" Then
                SQL = "INSERT INTO AutoFileSDat " _
                & "(REC_ID,REC_STATUS,[Key],[Service],[Date],[Odometer],[Warranty],[Cost],[Parts]," _
                & "[Labor],[Tax],[Category],[Vendor],[PmtType],[Desc],[Notes]) " _
                & "VALUES (" _
                & "0," & tempStatus & ",'" & tempKey & "','" & tempService & "','" & tempDate & "','" _
                & tempOdometer & "','" & tempWarranty & "','" & tempCost & "','" & tempParts & "','" _
                & tempLabor & "','" & tempTax & "','" & tempCategory & "','" & tempVend & "','" & tempPmt & "','" & tempDesc & "','" _
                & tempNotes & "'" _
                & ")"
            Else
                SQL = "UPDATE AutoFileSDat SET " _
                & "REC_STATUS='" & tempStatus & "', [Key]='" & tempKey & "', [Service]='" & tempService & "', " _
                & "[Date]='" & tempDate & "', [Odometer]='" & tempOdometer & "', [Warranty]='" & tempWarranty & "', " _
                & "[Cost]='" & tempCost & "', [Parts]='" & tempParts & "', [Labor]='" & tempLabor & "', " _
                & "[Tax]='" & tempTax & "', [Category]='" & tempCategory & "', [Vendor]='" & tempVend & "', [PmtType]='" & tempPmt & "', [Desc]='" & tempDesc & "', " _
                & "[Notes]='" & tempNotes & "'" _
                & " WHERE [Key]='" & tempKey & "'"
            End If

            Dim saveCommand As New SqlCeCommand(SQL, conn)
            saveCommand.ExecuteNonQuery()

        Catch ex As Exception
            ShowError(ex)

        End Try
    End Sub

    'Saves or inserts the passed Service Reminder
    Public Sub save_service_rem(ByVal tempType As String, ByVal tempStatus As Short, ByVal tempKey As String, _
                            ByVal tempService As String, ByVal tempDate As String, ByVal tempOdometer As String)
        ' Values are passed as command parameters rather than spliced into the SQL, so no quote
        ' doubling is needed here.
        Try
            Dim SQL As String

            If tempType = "add" Then
                SQL = "INSERT INTO AutoFileSRem " _
                & "(REC_ID,REC_STATUS,[Key],[Service],[Date],[Odometer]) " _
                & "VALUES (" _
                & "0, @status, @key, @service, @date, @odometer)"
            Else
                SQL = "UPDATE AutoFileSRem SET " _
                & "REC_STATUS=@status, [Key]=@key, [Service]=@service, " _
                & "[Date]=@date, [Odometer]=@odometer WHERE [Key]=@whereKey"
            End If

            Dim saveCommand As New SqlCeCommand(SQL, conn)
            saveCommand.Parameters.Add(New SqlCeParameter("@status", tempStatus))
            saveCommand.Parameters.Add(New SqlCeParameter("@key", tempKey))
            saveCommand.Parameters.Add(New SqlCeParameter("@service", tempService))
            saveCommand.Parameters.Add(New SqlCeParameter("@date", tempDate))
            saveCommand.Parameters.Add(New SqlCeParameter("@odometer", tempOdometer))
            ' @whereKey carries the same value as @key, so the WHERE finds the row by the key
            ' being written and the key itself stays unchanged.
            If tempType <> "add" Then
                saveCommand.Parameters.Add(New SqlCeParameter("@whereKey", tempKey))
            End If
            saveCommand.ExecuteNonQuery()

        Catch ex As Exception
            ShowError(ex)

        End Try
    End Sub

    'Saves or inserts the passed Memo Record
    Public Sub save_memo(ByVal tempType As String, ByVal tempStatus As Short, ByVal tempKey As String, _
                         ByVal tempMemo As String)
        ' Memos have no Key column: the title is the identifier, used both as the value written
        ' and as the WHERE match, so an update cannot change a memo's title.
        Try
            tempKey = Replace(tempKey, "'", "''")
            tempMemo = Replace(tempMemo, "'", "''")

            Dim SQL As String

            If tempType = "add" Then
                SQL = "INSERT INTO AutoFileMemo " _
                & "(REC_ID,REC_STATUS,[Title],[Notes]) " _
                & "VALUES (" _
                & "0," & tempStatus & ",'" & tempKey & "','" & tempMemo & "'" _
                & ")"
            Else
                SQL = "UPDATE AutoFileMemo SET " _
                & "REC_STATUS='" & tempStatus & "', [Title]='" & tempKey & "', [Notes]='" & tempMemo & "' " _
                & "WHERE [Title]='" & tempKey & "'"
            End If

            Dim saveCommand As New SqlCeCommand(SQL, conn)
            saveCommand.ExecuteNonQuery()

        Catch ex As Exception
            ShowError(ex)

        End Try
    End Sub

End Module
