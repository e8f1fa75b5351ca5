' Edits one trip record for the vehicle selected on MainForm. Save validates the fields and packs
' them into a string array, converting distances to miles when the unit is km. It then rebuilds
' the record key and writes the record through save_trip as an add or an update. Change handlers
' on the odometer, distance and date/time controls keep distance, end odometer and duration in
' step while the user types. Option Strict Off is what lets the save code divide strings and
' assign text straight to a Short.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports System.Drawing


Public Class EditTrip

    ''' <summary>
    ''' One shared form is created lazily and reused, and Instance does not clear its fields between
    ''' uses.
    ''' </summary>
    Private Shared _Instance As EditTrip
    Public Shared Function Instance() As EditTrip
        Cursor.Current = Cursors.WaitCursor()
        If _Instance Is Nothing Then
            _Instance = New EditTrip()
        End If

        ' Scroll back to the top every time the form is requested, so a reused instance never
        ' opens part-way down.
        _Instance.AutoScrollPosition = New System.Drawing.Point(0, 0)
        Cursor.Current = Cursors.Default()
        Return _Instance
    End Function


    ''' <summary>
    ''' When the list is closed, Down is swallowed and Up jumps to the start odometer; the cast
    ''' throws if the sender is not a ComboBox.
    ''' </summary>
    Private Sub trip_KeyDown(ByVal o As Object, ByVal e As KeyEventArgs)

        Dim cbo As ComboBox = CType(o, ComboBox)

        If is_combo_dropped(cbo) Then Exit Sub

        If e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            txtStartOdo.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub EditTrip_Load(ByVal o As Object, ByVal e As EventArgs) Handles Me.Load

        ' Smartphone keeps the designer's combo style; other platforms get DropDown so free text
        ' can be typed as well as picked.
        If global_platform = "Smartphone" Then

        Else

            cboCategory.DropDownStyle = ComboBoxStyle.DropDown
            cboFor.DropDownStyle = ComboBoxStyle.DropDown
            cboDest.DropDownStyle = ComboBoxStyle.DropDown
            cboWhy.DropDownStyle = ComboBoxStyle.DropDown

        End If

    End Sub


    Private Sub mnuSave_Click(ByVal o As Object, ByVal e As EventArgs) Handles mnuSave.Click
        ' Slots 3 to 15 feed save_trip's parameters in order; slots 0 to 2 are never filled here.
        Dim values(15) As String

        Dim status As Short

        Dim newKey, oldKey As String


        ' validate input if hit save button

        If txtStartOdo.Text = "" Then
            ' Only the start odometer is required because it is part of the record key.
            MsgBox("The odometer field cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading.")
            txtStartOdo.Focus()
            Exit Sub
        End If


        Cursor.Current = Cursors.WaitCursor

        ' The status text is converted implicitly to Short, so non-numeric text throws here.
        status = Me.txtSTATUS.Text
        oldKey = Me.txtKey.Text

        If IsDBNull(dtStartDate.Value) Then
            values(3) = ""
        Else
            ' Date is packed as zero-padded year, month, day digits with no separators, so the
            ' strings sort chronologically and fit into the key.
            values(3) = Format(dtStartDate.Value.Year, "0000") & Format(dtStartDate.Value.Month, "00") & Format(dtStartDate.Value.Day, "00")
        End If
        If IsDBNull(dtStartTime.Value) Then
            values(4) = ""
        Else
            ' 24-hour time, for example 9:05 becomes "09:05".
            values(4) = Format(dtStartTime.Value.Hour, "00") & ":" & Format(dtStartTime.Value.Minute, "00")
        End If
        If IsDBNull(dtEndDate.Value) Then
            values(5) = ""
        Else
            values(5) = Format(dtEndDate.Value.Year, "0000") & Format(dtEndDate.Value.Month, "00") & Format(dtEndDate.Value.Day, "00")
        End If
        If IsDBNull(dtEndTime.Value) Then
            values(6) = ""
        Else
            values(6) = Format(dtEndTime.Value.Hour, "00") & ":" & Format(dtEndTime.Value.Minute, "00")
        End If
        values(7) = txtDuration.Text
        values(8) = txtStartOdo.Text
        values(9) = txtEndOdo.Text
        values(10) = txtDistance.Text
        values(11) = cboDest.Text
        values(12) = cboCategory.Text
        values(13) = cboFor.Text
        values(14) = cboWhy.Text
        values(15) = txtNotes.Text


        ' convert Km back to Miles

        If units_distance = "km" Then
            If values(8) <> "" Then

                ' The text is converted to a number, divided and stored back as text, so the
                ' result can carry many decimal places.
                values(8) = values(8) / m2km

            End If
            If values(9) <> "" Then

                values(9) = values(9) / m2km

            End If
            If values(10) <> "" Then

                values(10) = values(10) / m2km
            End If
        End If


        ' recreate full Key - needed in case something changed (date-time or odometer reading)
        newKey = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "-" & _
              invOdo(CSng(values(8))) & values(3) & values(4)

        ' if KEY changed (date-time or odometer reading), then Delete old record first
        If (modeFlag <> "Add") And (newKey <> oldKey) Then
            ' delete old key record when KEY changes (date-time or odometer change in the odometer reading)

            delete_record(oldKey, "AutoFileTrip")

            ' modeFlag is shared state and stays "Add" after this save. The old row is deleted,
            ' the record is inserted fresh with status 8, and the list is fully reloaded rather
            ' than patched.
            modeFlag = "Add"

        End If

        ' strip out any commas and make them dot-decimals
        values(8) = Replace(values(8), ",", ".")
        ' The comma replacement happens after the key was built, so the key used CSng on the
        ' unreplaced start odometer text.
        values(9) = Replace(values(9), ",", ".")
        values(10) = Replace(values(10), ",", ".")

        If modeFlag = "Add" Then

            ' New records, including re-keyed edits, take the new key and status 8.
            oldKey = newKey
            status = 8

            save_trip("add", status, oldKey, values(3), values(4), values(5), values(6), values(7), _
                      values(8), values(9), values(10), values(11), values(12), values(13), values(14), values(15))
        Else
            ' keep the existing status flag for status 8 or 2, otherwise mark the record as 4

            If (status <> 8) And (status <> 2) Then
                status = 4
            End If

            save_trip("update", status, oldKey, values(3), values(4), values(5), values(6), values(7), _
                      values(8), values(9), values(10), values(11), values(12), values(13), values(14), values(15))
        End If


        ' MyViewer is hidden before the grid is patched or reloaded.
        MyViewer.Hide()

        Cursor.Current = Cursors.Default

        If modeFlag = "Edit" Then

            ' In Edit mode only the distance cell (column 2) of the current grid row is updated,
            ' in the chosen distance unit with one decimal, e.g. 12.34 shows as "12.3". The stored
            ' miles have a point decimal by now, and a blank distance shows as 0.0.
            MyList.c1GridMain(MyList.c1GridMain.Row, 2) = Format(format_distance(Val(values(10))), "0.0")

        Else

            ' Adds and key-changing edits reload the whole list, because the row set or its order
            ' may have changed.
            load_trips_list()

        End If

        Me.Hide()

    End Sub

    Private Sub mnuCancel_Click(ByVal o As Object, ByVal e As EventArgs) Handles mnuCancel.Click

        Me.Hide()

    End Sub


    ''' <summary>
    ''' The focus test stops recalculation when the odometers are set in code. The distance is only
    ''' written when end exceeds start, so an end of 1234.5 and a start of 1200 gives "34.5";
    ''' otherwise the old distance stays.
    ''' </summary>
    Private Sub calcDistance(ByVal o As Object, ByVal e As System.EventArgs) Handles txtStartOdo.TextChanged

        If (txtStartOdo.Focused Or txtEndOdo.Focused) Then
            If (txtEndOdo.Text <> "") And (txtStartOdo.Text <> "") Then
                If Val(txtEndOdo.Text) > Val(txtStartOdo.Text) Then

                    txtDistance.Text = Format(Val(txtEndOdo.Text) - Val(txtStartOdo.Text), "0.0")

                End If
            End If
        End If


    End Sub

    Private Sub txtEndOdo_TextChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles txtEndOdo.TextChanged

        calcDistance(o, e)

    End Sub

    Private Sub calcOdometer(ByVal o As Object, ByVal e As System.EventArgs) Handles txtDistance.TextChanged

        ' calculate End Odo
        If txtDistance.Focused Then


            ' This runs only while distance has focus, so writing txtEndOdo does not re-enter
            ' calcDistance. For example, 1200 plus 34.5 shows "1234.5".
            If Val(txtStartOdo.Text) > 0 And Val(txtDistance.Text) > 0 Then
                txtEndOdo.Text = Format(Val(txtStartOdo.Text) + Val(txtDistance.Text), "")
            End If

        End If


    End Sub

    Private Sub dtStartTime_ValueChanged(ByVal o As Object, ByVal e As EventArgs) Handles dtStartTime.ValueChanged

        ' All four date and time pickers recompute the duration.
        calc_trip_duration()

    End Sub

    Private Sub dtEndTime_ValueChanged(ByVal o As Object, ByVal e As EventArgs) Handles dtEndTime.ValueChanged

        calc_trip_duration()

    End Sub

    Private Sub dtStartDate_ValueChanged(ByVal o As Object, ByVal e As EventArgs) Handles dtStartDate.ValueChanged

        calc_trip_duration()

    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal o As Object, ByVal e As EventArgs) Handles dtEndDate.ValueChanged

        calc_trip_duration()

    End Sub

    Public Sub calc_trip_duration()

        Dim minDuration, hourDuration, timeDuration As Long
        Dim startDate, endDate As Date

        Try
            ' The date comes from the date picker and the time of day from the separate time
            ' picker.
            startDate = New Date(dtStartDate.Value.Year, dtStartDate.Value.Month, dtStartDate.Value.Day, _
                                    dtStartTime.Value.Hour, dtStartTime.Value.Minute, dtStartTime.Value.Second)

            endDate = New Date(dtEndDate.Value.Year, dtEndDate.Value.Month, dtEndDate.Value.Day, _
                                    dtEndTime.Value.Hour, dtEndTime.Value.Minute, dtEndTime.Value.Second)

            ' Whole minutes between the two moments, for example 95 minutes gives "01:35". A
            ' negative or zero span makes both parts non-positive, so the field is blanked, and
            ' spans of 100 hours or more print extra hour digits.
            timeDuration = DateDiff("n", startDate, endDate)
            hourDuration = timeDuration \ 60     ' force integer result by using \ divide
            minDuration = timeDuration - (hourDuration * 60)

            If hourDuration > 0 Or minDuration > 0 Then
                txtDuration.Text = Format(hourDuration, "00") & ":" & Format(minDuration, "00")
            Else
                txtDuration.Text = ""
            End If


        Catch ex As Exception

            ' Errors are reported to the user and not rethrown, so the duration field keeps its
            ' previous text.
            ShowError(ex)
            ' this happens if the date fields are blank
        End Try

    End Sub


End Class
