' Edit form for one service record of the vehicle selected on the main form, kept as a single
' shared instance that is hidden rather than closed. On Save, the entered fields are normalised
' (odometer back to miles, date to YYYYMMDD, point decimals) and written through save_service,
' with the old row deleted first when its key changed. Save then looks up a repeat schedule, first
' for this vehicle and service and then for the service type. It deletes this vehicle's current
' reminder for the service and, if a schedule exists, stores a new reminder a set distance and/or
' time ahead.
Imports System.Data.SqlServerCe

Public Class EditService

	Private Shared m_EditService As EditService

	''' <summary>
	''' Creates the form on first call and hands back the same object afterwards, scrolled back to
	''' the top-left.
	''' </summary>
	Public Shared Function Instance() As EditService
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		If m_EditService Is Nothing Then
			m_EditService = New EditService
		End If
        m_EditService.AutoScrollPosition = New System.Drawing.Point(0, 0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		Instance = m_EditService
	End Function

    Private Sub combo_KeyDown(ByVal o As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim cboTemp As ComboBox

        cboTemp = CType(o, System.Windows.Forms.ComboBox)
        ' Only while the list is closed: Down is swallowed and Up moves focus back to the odometer
        ' box.
        If Not is_combo_dropped(cboTemp) Then
            If e.KeyCode = Keys.Down Then
                e.Handled = True
            ElseIf e.KeyCode = Keys.Up Then
                txtOdometer.Focus()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub EditService_Load(ByVal o As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any platform other than "Smartphone" gets editable drop-downs, so values not in the
        ' lists can be typed.
        If global_platform <> "Smartphone" Then
            cboService.DropDownStyle = ComboBoxStyle.DropDown
            cboCategory.DropDownStyle = ComboBoxStyle.DropDown
            cboPmtType.DropDownStyle = ComboBoxStyle.DropDown
            cboVendor.DropDownStyle = ComboBoxStyle.DropDown
        End If
        lblTotal.Text = "Total: (" & currency_symbol & ")"
        lblParts.Text = "Parts: (" & currency_symbol & ")"
        lblLabor.Text = "Labor: (" & currency_symbol & ")"
        lblTax.Text = "Tax: (" & currency_symbol & ")"
    End Sub
  
    Private Sub mnuSave_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim cmd As SqlCeCommand
        Dim service As String, remDate As String, remYear As String, remDay As String, remMonth As String
        Dim sVehicle As String
        Dim oldKey As String, fields(), fromLast, repeatUnits As String
        Dim status As Short
        Dim newKey As String
        Dim rs As SqlCeResultSet
        Dim repeatDistOn, repeatDist As String, repeatTimeOn, repeatTime As String
        Dim scheduleFound As Integer
        Dim remOdometer As Single
        Dim sRemKey As String

        service = ""
        ' Both fields feed the record key, so saving stops here if either is empty.
        If txtOdometer.Text = "" Or cboService.Text = "" Then
            MsgBox("The service and odometer fields cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading and a service quantity.")
            txtOdometer.Focus()
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Indexes 2 to 14 are used, lining up with the argument order of save_service; indexes 0,
        ' 1, 15 and 16 stay unset.
        ReDim fields(16)
        status = CType(txtSTATUS.Text, Short)
        oldKey = txtKey.Text
        fields(2) = cboService.Text
        If IsDBNull(dtDate.Value) Then
            fields(3) = ""
        Else
            ' The date is kept as an eight-digit YYYYMMDD string, which the key and the reminder
            ' arithmetic below both slice.
            fields(3) = Format(dtDate.Value.Year, "0000") & Format(dtDate.Value.Month, "00") & Format(dtDate.Value.Day, "00")
        End If
        fields(4) = txtOdometer.Text
        fields(5) = txtWarranty.Text
        fields(6) = txtTotal.Text
        fields(7) = txtParts.Text
        fields(8) = txtLabor.Text
        fields(9) = txtTax.Text
        fields(10) = cboCategory.Text
        fields(11) = cboVendor.Text
        fields(12) = cboPmtType.Text
        fields(13) = txtDesc.Text
        fields(14) = txtNotes.Text

        'here I am converting distance from kilometers back to miles
        If units_distance = "km" Then
            fields(4) = fields(4) / m2km
        End If

        'now... construct the KEY
        newKey = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "-" & invOdo(CSng(fields(4))) & fields(3) & CreateKey(fields(2))

        ' An edit that changes odometer, date or service changes the key, so the old row is
        ' deleted and the record is re-added under the new key.
        If modeFlag <> "Add" And newKey <> oldKey Then
            delete_record(oldKey, "AutoFileSDat")
            modeFlag = "Add"
        End If

        ' Decimal commas become points only after the key is built, so numbers are stored with a
        ' point decimal.
        fields(4) = Replace(fields(4), ",", ".")
        fields(6) = Replace(fields(6), ",", ".")
        fields(7) = Replace(fields(7), ",", ".")
        fields(8) = Replace(fields(8), ",", ".")
        fields(9) = Replace(fields(9), ",", ".")

        'add or update??
        If modeFlag = "Add" Then
            oldKey = newKey
            ' New rows get status 8. An update sets 4 unless the row is already 8 or 2, which are
            ' kept as they are.
            status = 8
            save_service("add", status, oldKey, fields(2), fields(3), fields(4), fields(5), fields(6), fields(7), fields(8), fields(9), fields(10), fields(11), fields(12), fields(13), fields(14))
        Else
            If status <> 8 And status <> 2 Then
                status = 4 'Edit
            End If
            save_service("update", status, oldKey, fields(2), fields(3), fields(4), fields(5), fields(6), fields(7), fields(8), fields(9), fields(10), fields(11), fields(12), fields(13), fields(14))
        End If


        'NOW- reset the last and next reminders

        scheduleFound = 0
        service = cboService.Text
        sVehicle = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString

        cmd = New SqlCeCommand
        cmd.Connection = conn
        cmd.CommandText = "SELECT * FROM AutoFileVeh WHERE REC_STATUS <> 2 AND Name=@name"
        ' A schedule for this vehicle is stored under the name "vehicle~service" and takes
        ' precedence over the general one for the service type.
        cmd.Parameters.AddWithValue("@name", sVehicle & "~" & service)
        rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        If rs.HasRows Then
            rs.Read()
            scheduleFound = 1
            repeatDistOn = rs.Item(3).ToString
            repeatDist = rs.Item(4).ToString
            repeatTimeOn = rs.Item(5).ToString
            repeatTime = rs.Item(6).ToString
            repeatUnits = rs.Item(7).ToString
            fromLast = rs.Item(8).ToString
            rs.Close()
        Else
            rs.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM AutoFileSTyp WHERE REC_STATUS <> 2 AND [Key]=@key"
            cmd.Parameters.AddWithValue("@key", service)
            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

            If rs.HasRows Then
                rs.Read()
                scheduleFound = 1
                ' AutoFileSTyp holds the same schedule fields one column further right than
                ' AutoFileVeh.
                repeatDistOn = rs.Item(4).ToString
                repeatDist = rs.Item(5).ToString
                repeatTimeOn = rs.Item(6).ToString
                repeatTime = rs.Item(7).ToString
                repeatUnits = rs.Item(8).ToString
                fromLast = rs.Item(9).ToString
            End If
            rs.Close()
        End If


        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT * FROM AutoFileSRem WHERE REC_STATUS <> 2 AND [Key] like @key AND [Service]=@service"
        ' Matches every key starting with the vehicle key. Only the first matching reminder is
        ' read and deleted, and its date and odometer are kept as a possible base.
        cmd.Parameters.AddWithValue("@key", sVehicle & "%")
        cmd.Parameters.AddWithValue("@service", service)
        rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        If rs.HasRows Then
            rs.Read()
            remDate = rs.Item(4).ToString()
            remOdometer = rs.Item(5)
            delete_record(rs.Item(2).ToString, "AutoFileSRem")
        End If

        rs.Close()

        If scheduleFound = 1 Then

            'SCHEDULED MILES
            If repeatDistOn = "1" And Val(repeatDist) > 0 Then
                ' With "scheduled" and a prior reminder mileage, the next mileage counts on from
                ' that reminder, otherwise from this service. Odometer 30000 with repeat 5000
                ' gives 35000.
                If fromLast <> "scheduled" Or remOdometer = 0 Then
                    ' The odometer has a point decimal by now, which Val reads in any locale.
                    remOdometer = Val(fields(4))
                End If
                remOdometer = remOdometer + CSng(repeatDist)
            Else
                ' A zero mileage means no distance reminder.
                remOdometer = 0
            End If

            'SCHEDULED DATE
            If repeatTimeOn = "1" And Val(repeatTime) > 0 Then
                If fromLast <> "scheduled" Or remDate = "" Then
                    remDate = fields(3) 'sho sure ain't tryin' to do no datetime arithmatics here...
                End If

                ' Months are added on the YYYYMMDD string itself. Month 11 plus 3 gives 14, so the
                ' year goes up by Int(13/12)=1 and the month becomes (13 Mod 12)+1 = "02". The day
                ' is kept unchanged.
                If repeatUnits = "months" Then
                    remYear = remDate.Substring(0, 4)
                    remDay = remDate.Substring(6, 2)
                    remMonth = remDate.Substring(4, 2)
                    remMonth = Format(Val(remMonth) + Val(repeatTime), "00")
                    If Val(remMonth) > 12 Then
                        remYear = Format(Val(remYear) + Int((Val(remMonth) - 1) / 12), "0000")
                        remMonth = Format(((Val(remMonth) - 1) Mod 12) + 1, "00")
                    End If
                    remDate = remYear & remMonth & remDay
                Else
                    ' Weeks are turned into days (2 weeks gives 14), then the day count is added
                    ' to the day number from JDNumFor and turned back into a date string by
                    ' DateFor.
                    If repeatUnits = "weeks" Then
                        repeatTime = Format(Val(repeatTime) * 7, "0")
                    End If
                    remDate = DateFor(JDNumFor(remDate) + Val(repeatTime))
                End If
            Else
                'they may have entered miles, but no date...  therefore, no date reminder!
                remDate = ""
            End If

            ' A reminder is saved only when it has a mileage or a date. The miles are padded to
            ' six digits in the key, so 35000 becomes "035000", and saved with a point decimal.
            If remOdometer > 0 Or remDate <> "" Then
                ' The new reminder key uses "~" after the vehicle, the mileage padded to six
                ' digits, the date and the service key part.
                sRemKey = sVehicle & "~" & Format(remOdometer, "000000") & remDate & CreateKey(service)
                save_service_rem("add", 8, sRemKey, service, remDate, Replace(CStr(remOdometer), ",", "."))
            End If
        End If

        MyViewer.Hide()

        Cursor.Current = Cursors.Default

        ' After an edit the list is not reloaded. After an add, load_service_list refreshes it
        ' before the form hides.
        If modeFlag = "Edit" Then
            'GO BACK TO THE MAIN SCREEN, AND HOPE THERE IS NO RECORD SELECTED
        Else
            load_service_list("AutoFileSDat")
        End If
        Me.Hide()
    End Sub

    Private Sub chkWarranty_CheckStateChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles chkWarranty.CheckStateChanged
        ' txtWarranty mirrors the checkbox as "0" or "1", and that text is what Save stores in
        ' fields(5).
        If Not chkWarranty.Checked Then
            txtWarranty.Text = "0"
        Else
            txtWarranty.Text = "1"
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        ' Cancel only hides the form, so the shared instance still holds the typed values until
        ' they are set again.
        Me.Hide()
    End Sub

End Class
