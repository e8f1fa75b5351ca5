Imports System.Data.SqlServerCe

Public Class EditService

	Private Shared cp As EditService

	''' <summary>
	''' One shared form is created on first use and reused afterwards. The scroll position is reset
	''' each time so the form opens at the top.
	''' </summary>
	Public Shared Function Instance() As EditService
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		If cp Is Nothing Then
			cp = New EditService
		End If
        cp.AutoScrollPosition = New System.Drawing.Point(0, 0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		Instance = cp
	End Function

    ''' <summary>
    ''' Up and Down are handled only while the list is closed. Down is swallowed and Up moves focus
    ''' back to the odometer.
    ''' </summary>
    Private Sub combo_KeyDown(ByVal o As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim cboTemp As ComboBox

        cboTemp = CType(o, System.Windows.Forms.ComboBox)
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
        ' On platforms other than Smartphone the lists become editable, so users can type values
        ' that are not in the list.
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
        Dim sTemp As String, sTemp2 As String, sTemp3 As String, sTemp4 As String, sTemp5 As String
        Dim sVehicle As String
        Dim fullkey As String, kcKeys(), komChar, sUnits As String
        Dim iGrade As Short
        Dim MyKey As String
        Dim rs As SqlCeResultSet
        Dim schedMiles, lastMiles As String, schedDate, lastDate As String
        Dim iTemp As Integer
        Dim tmpDbl As Single
        Dim sRemKey As String

        sTemp = ""
        ' Both fields are needed to build the record key and the reminder lookup.
        If txtOdometer.Text = "" Or cboService.Text = "" Then
            MsgBox("The service and odometer fields cannot be blank." & vbCrLf & vbCrLf & "Please enter an odometer reading and a service quantity.")
            txtOdometer.Focus()
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ReDim kcKeys(16)
        iGrade = CType(txtSTATUS.Text, Short)
        fullkey = txtKey.Text
        kcKeys(2) = cboService.Text
        If IsDBNull(dtDate.Value) Then
            kcKeys(3) = ""
        Else
            ' Zero-padded yyyyMMdd, so sorting these strings also sorts them by date.
            kcKeys(3) = Format(dtDate.Value.Year, "0000") & Format(dtDate.Value.Month, "00") & Format(dtDate.Value.Day, "00")
        End If
        kcKeys(4) = txtOdometer.Text
        kcKeys(5) = txtWarranty.Text
        kcKeys(6) = txtTotal.Text
        kcKeys(7) = txtParts.Text
        kcKeys(8) = txtLabor.Text
        kcKeys(9) = txtTax.Text
        kcKeys(10) = cboCategory.Text
        kcKeys(11) = cboVendor.Text
        kcKeys(12) = cboPmtType.Text
        kcKeys(13) = txtDesc.Text
        kcKeys(14) = txtNotes.Text

        'here I am converting distance from kilometers back to miles
        If units_distance = "km" Then
            ' The odometer is always stored in miles. For example, 100 km / 1.609344 gives about
            ' 62.14.
            kcKeys(4) = kcKeys(4) / m2km
        End If

        'now... construct the KEY
        MyKey = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "-" & invOdo(CSng(kcKeys(4))) & kcKeys(3) & CreateKey(kcKeys(2))

        ' The key is built from vehicle, odometer, date and service. If an edit changes any of
        ' these, the old row is deleted and the record is saved as a new one.
        If modeFlag <> "Add" And MyKey <> fullkey Then
            delete_record(fullkey, "AutoFileSDat")
            modeFlag = "Add"
        End If

        ' Decimal commas become dots before saving. The key has already been built at this point.
        kcKeys(4) = Replace(kcKeys(4), ",", ".")
        kcKeys(6) = Replace(kcKeys(6), ",", ".")
        kcKeys(7) = Replace(kcKeys(7), ",", ".")
        kcKeys(8) = Replace(kcKeys(8), ",", ".")
        kcKeys(9) = Replace(kcKeys(9), ",", ".")

        'add or update??
        If modeFlag = "Add" Then
            fullkey = MyKey
            iGrade = 8
            save_service("add", iGrade, fullkey, kcKeys(2), kcKeys(3), kcKeys(4), kcKeys(5), kcKeys(6), kcKeys(7), kcKeys(8), kcKeys(9), kcKeys(10), kcKeys(11), kcKeys(12), kcKeys(13), kcKeys(14))
        Else
            ' Records with status 8 or 2 keep that status, and all others are marked 4.
            If iGrade <> 8 And iGrade <> 2 Then
                iGrade = 4 'Edit
            End If
            save_service("update", iGrade, fullkey, kcKeys(2), kcKeys(3), kcKeys(4), kcKeys(5), kcKeys(6), kcKeys(7), kcKeys(8), kcKeys(9), kcKeys(10), kcKeys(11), kcKeys(12), kcKeys(13), kcKeys(14))
        End If

        If global_platform <> "Smartphone" Then
        End If

        'NOW- reset the last and next reminders

        iTemp = 0
        sTemp = cboService.Text
        sVehicle = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString

        cmd = New SqlCeCommand
        cmd.Connection = conn
        ' A schedule set for this vehicle ("vehicle~service") takes priority over the general
        ' service type. Its columns sit one position earlier than in AutoFileSTyp.
        cmd.CommandText = "SELECT * FROM AutoFileVeh WHERE REC_STATUS <> 2 AND Name=@name"
        cmd.Parameters.AddWithValue("@name", sVehicle & "~" & sTemp)
        rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        If rs.HasRows Then
            rs.Read()
            iTemp = 1
            schedMiles = rs.Item(3).ToString
            lastMiles = rs.Item(4).ToString
            schedDate = rs.Item(5).ToString
            lastDate = rs.Item(6).ToString
            sUnits = rs.Item(7).ToString
            komChar = rs.Item(8).ToString
            rs.Close()
        Else
            rs.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM AutoFileSTyp WHERE REC_STATUS <> 2 AND [Key]=@key"
            cmd.Parameters.AddWithValue("@key", sTemp)
            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

            If rs.HasRows Then
                rs.Read()
                iTemp = 1
                schedMiles = rs.Item(4).ToString
                lastMiles = rs.Item(5).ToString
                schedDate = rs.Item(6).ToString
                lastDate = rs.Item(7).ToString
                sUnits = rs.Item(8).ToString
                komChar = rs.Item(9).ToString
            End If
            rs.Close()
        End If


        cmd.Parameters.Clear()
        ' Any existing reminder for this vehicle and service is read and then deleted, so the new
        ' reminder replaces it.
        cmd.CommandText = "SELECT * FROM AutoFileSRem WHERE REC_STATUS <> 2 AND [Key] like @key AND [Service]=@service"
        cmd.Parameters.AddWithValue("@key", sVehicle & "%")
        cmd.Parameters.AddWithValue("@service", sTemp)
        rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)

        If rs.HasRows Then
            rs.Read()
            sTemp2 = rs.Item(4).ToString()
            tmpDbl = rs.Item(5)
            delete_record(rs.Item(2).ToString, "AutoFileSRem")
        End If

        rs.Close()

        If iTemp = 1 Then

            'SCHEDULED MILES
            If schedMiles = "1" And Val(lastMiles) > 0 Then
                ' In "scheduled" mode the next reminder counts on from the previous one, if there
                ' was one. Otherwise it counts from this service's odometer. For example, 30000
                ' plus an interval of 5000 gives 35000.
                If komChar <> "scheduled" Or tmpDbl = 0 Then
                    ' The odometer has a point decimal by now, which Val reads in any locale.
                    tmpDbl = Val(kcKeys(4))
                End If
                tmpDbl = tmpDbl + CSng(lastMiles)
            Else
                tmpDbl = 0
            End If

            'SCHEDULED DATE
            If schedDate = "1" And Val(lastDate) > 0 Then
                If komChar <> "scheduled" Or sTemp2 = "" Then
                    sTemp2 = kcKeys(3) 'sho sure ain't tryin' to do no datetime arithmatics here...
                End If

                ' Months are added on the yyyyMMdd text and the day is kept. For example, month 11
                ' plus 3 gives 14, so the year goes up by Int(13/12) = 1 and the month becomes (13
                ' Mod 12) + 1 = 2.
                If sUnits = "months" Then
                    sTemp3 = sTemp2.Substring(0, 4)
                    sTemp4 = sTemp2.Substring(6, 2)
                    sTemp5 = sTemp2.Substring(4, 2)
                    sTemp5 = Format(Val(sTemp5) + Val(lastDate), "00")
                    If Val(sTemp5) > 12 Then
                        sTemp3 = Format(Val(sTemp3) + Int((Val(sTemp5) - 1) / 12), "0000")
                        sTemp5 = Format(((Val(sTemp5) - 1) Mod 12) + 1, "00")
                    End If
                    sTemp2 = sTemp3 & sTemp5 & sTemp4
                Else
                    If sUnits = "weeks" Then
                        ' Weeks are turned into days and then added through JDNumFor and DateFor.
                        lastDate = Format(Val(lastDate) * 7, "0")
                    End If
                    sTemp2 = DateFor(JDNumFor(sTemp2) + Val(lastDate))
                End If
            Else
                'they may have entered miles, but no date...  therefore, no date reminder!
                sTemp2 = ""
            End If

            ' A reminder is saved only when it has a mileage or a date. The miles are padded to
            ' six digits in the key, so 35000 becomes "035000", and saved with a point decimal.
            If tmpDbl > 0 Or sTemp2 <> "" Then
                sRemKey = sVehicle & "~" & Format(tmpDbl, "000000") & sTemp2 & CreateKey(sTemp)
                save_service_rem("add", 8, sRemKey, sTemp, sTemp2, Replace(CStr(tmpDbl), ",", "."))
            End If
        End If

        MyViewer.Hide()

        Cursor.Current = Cursors.Default

        If modeFlag = "Edit" Then
            'GO BACK TO THE MAIN SCREEN, AND HOPE THERE IS NO RECORD SELECTED
        Else
            load_service_list("AutoFileSDat")
        End If
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The hidden field mirrors the checkbox as "1" or "0", and that value is the one that gets
    ''' saved.
    ''' </summary>
    Private Sub chkWarranty_CheckStateChanged(ByVal o As Object, ByVal e As System.EventArgs) Handles chkWarranty.CheckStateChanged
        If Not chkWarranty.Checked Then
            txtWarranty.Text = "0"
        Else
            txtWarranty.Text = "1"
        End If
    End Sub

    Private Sub mnuCancel_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.Hide()
    End Sub

End Class
