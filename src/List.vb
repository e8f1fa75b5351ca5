' Lets the user view or add vehicle log records from a grid list whose Tag holds the table name:
' fuel, trip, service record, service reminder, or memo as the fallback. Viewing, from the Enter
' key or the View menu, runs EditMe. It fetches the selected row's record, builds a labeled text
' summary in the shared MyViewer form using the global unit settings, and shows it. Adding, from
' the Add menu, sets the shared modeFlag, clears the matching edit form, pre-fills date, status
' and an odometer prefix from the grid or the vehicle table, then shows that form. Both paths use
' the shared connection conn and the vehicle selected in MainForm, and both end by calling
' check_registration.
Imports System.Data.SqlServerCe

Public Class List

    ''' <summary>
    ''' Builds a read-only text summary of the selected grid row's record in MyViewer.txtViewer and
    ''' shows it. The record is fetched again from the table named in MyList.Tag, so the viewer
    ''' shows stored values, not grid text. Column positions in the result set are fixed per table,
    ''' so this depends on each table's column order.
    ''' </summary>
    Private Sub EditMe()
        Dim sdrRec As SqlCeResultSet
        Dim cmdGet As SqlCeCommand
        Dim keyCol As Integer
        Dim gridTitle As String
        Dim dateText As String
        Dim recDate As Date
        Dim endDate As Date

        Try
            ' The wait cursor is reset on both the success path and the Catch path.
            Cursor.Current = Cursors.WaitCursor
            ' The default of 1 is never used for memos, because that branch reads column 0
            ' instead.
            keyCol = 1
            gridTitle = ""
            ' The table name in Tag decides the layout. keyCol is the grid column that holds the
            ' record's Key: column 4 for fuel and trip lists, 3 for service lists. Memo lists have
            ' no Key lookup here.
            If MyList.Tag.ToString = "AutoFileFuel" Then
                keyCol = 4
                gridTitle = "Fuel Record"
            ElseIf MyList.Tag.ToString = "AutoFileTrip" Then
                keyCol = 4
                gridTitle = "Trip Record"
            ElseIf MyList.Tag.ToString = "AutoFileSDat" Then
                keyCol = 3
                gridTitle = "Service Record"
            ElseIf MyList.Tag.ToString = "AutoFileSRem" Then
                keyCol = 3
                gridTitle = "Service Reminder"
            Else
                gridTitle = "Memo Record"
            End If
            cmdGet = New SqlCeCommand
            cmdGet.Connection = conn
            If gridTitle <> "Memo Record" Then
                ' Rows with REC_STATUS 2 are excluded. The Key is matched against the text of the
                ' grid cell in keyCol on the current row.
                cmdGet.CommandText = "SELECT * FROM " & MyList.Tag.ToString & " WHERE REC_STATUS <> 2 AND [Key]=@Value"
                cmdGet.Parameters.Add(New SqlCeParameter("@Value", c1GridMain.GetData(c1GridMain.Row, keyCol).ToString))
            Else
                cmdGet.CommandText = "SELECT * FROM " & MyList.Tag.ToString & " WHERE REC_STATUS <> 2 AND [Title]=@Value"
                ' Memos are found by their Title text from grid column 0. If two live memos share
                ' a title, only the first row read is shown.
                cmdGet.Parameters.Add(New SqlCeParameter("@Value", c1GridMain.GetData(c1GridMain.Row, 0).ToString))
            End If
            ' Read is called without checking its result. If no row matches, the first field
            ' access throws and the Catch shows the error.
            sdrRec = cmdGet.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
            sdrRec.Read()
            If gridTitle <> "Memo Record" Then
                ' The heading names the vehicle selected in MainForm's combo box and the record
                ' kind, for example "<vehicle> Fuel Record:".
                MyViewer.txtViewer.Text = MainForm.cboVehicles.Text & " " & gridTitle & ":" & vbCrLf
                If gridTitle = "Fuel Record" Then
                    ' Dates are stored as eight-character text: year in characters 0 to 3, month
                    ' in 4 to 5, day in 6 to 7. Text of any other length, or with a month value of
                    ' 13 or more, skips the date line. The day is not checked here, so an
                    ' impossible day makes New Date throw, which lands in the Catch. Format "d"
                    ' gives the current culture's short date.
                    dateText = sdrRec(3).ToString
                    If dateText.Length = 8 AndAlso Val(dateText.Substring(4, 2)) < 13 Then
                        recDate = New Date(CInt(dateText.Substring(0, 4)), CInt(dateText.Substring(4, 2)), CInt(dateText.Substring(6, 2)))
                        MyViewer.txtViewer.Text += "Date: " & Format(recDate, "d") & vbCrLf
                    End If
                    ' When units are km, the stored figures are multiplied by m2km. Otherwise they
                    ' are shown as stored. "000000" rounds and pads the odometer to six digits, so
                    ' 1234.6 shows as "001235". The trip uses one decimal.
                    If units_distance = "km" Then
                        MyViewer.txtViewer.Text += "Odometer: " & Format(CType(sdrRec(4), Double) * m2km, "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "Trip: " & Format(CType(sdrRec(5), Double) * m2km, "0.0") & " " & units_distance & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Odometer: " & Format(CType(sdrRec(4), Double), "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "Trip: " & Format(CType(sdrRec(5), Double), "0.0") & " " & units_distance & vbCrLf
                    End If
                    ' Quantity is scaled by usg2ukg for UK gallons or by usg2l for liters. Any
                    ' other unit name shows the stored value. Liters get two decimals, the others
                    ' three. The unit label is appended on the next line for every case.
                    If units_volume = "UK gal" Then
                        MyViewer.txtViewer.Text += "Qty: " & Format(CType(sdrRec(7), Double) * usg2ukg, "0.000")
                    ElseIf units_volume = "Liters" Then
                        MyViewer.txtViewer.Text += "Qty: " & Format(CType(sdrRec(7), Double) * usg2l, "0.00")
                    Else
                        MyViewer.txtViewer.Text += "Qty: " & Format(CType(sdrRec(7), Double), "0.000")
                    End If
                    MyViewer.txtViewer.Text += " " & units_volume & vbCrLf
                    ' Column 6 is a flag: the text "0" means no fillup, and any other value counts
                    ' as a fillup.
                    If sdrRec(6).ToString = "0" Then
                        MyViewer.txtViewer.Text += "Fillup: No" & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Fillup: Yes" & vbCrLf
                    End If
                    ' Cost appears only when it is non-null and non-zero. The zero test converts
                    ' through text, so a non-numeric value would throw into the Catch.
                    If sdrRec.GetValue(8) IsNot DBNull.Value Then
                        If CType(sdrRec(8).ToString, Double) <> 0 Then
                            MyViewer.txtViewer.Text += "Cost: " & currency_symbol & Format(CType(sdrRec(8), Double), "0.00") & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(9) IsNot DBNull.Value Then
                        ' Cost per quantity is appended exactly as stored, with no number
                        ' formatting, currency symbol or unit conversion.
                        MyViewer.txtViewer.Text += "Cost/Qty: " & sdrRec.GetValue(9).ToString() & vbCrLf
                    End If
                    ' Economy is given only for fillups, reusing the column 6 flag. Quantity and
                    ' trip distance go through format_volume and format_distance before calc_econ
                    ' combines them, and units_economy supplies the label.
                    If sdrRec(6).ToString = "0" Then
                        MyViewer.txtViewer.Text += "Economy: N/A" & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Economy: " & calc_econ(format_volume(CType(sdrRec(7).ToString, Single)), format_distance(CType(sdrRec(5).ToString, Single))) & " " & units_economy & vbCrLf
                    End If
                    ' Columns 10 to 16 share one pattern: a line is added only when the value is
                    ' neither DBNull nor empty text, so blank optional fields leave no empty
                    ' labels.
                    If sdrRec.GetValue(10) IsNot DBNull.Value Then
                        If sdrRec(10).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Computer: " & sdrRec.GetValue(10).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(11) IsNot DBNull.Value Then
                        If sdrRec(11).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Grade: " & sdrRec.GetValue(11).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(12) IsNot DBNull.Value Then
                        If sdrRec(12).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Vendor: " & sdrRec.GetValue(12).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(13) IsNot DBNull.Value Then
                        If sdrRec(13).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Pmt Type: " & sdrRec.GetValue(13).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(14) IsNot DBNull.Value Then
                        If sdrRec(14).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Category: " & sdrRec.GetValue(14).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(15) IsNot DBNull.Value Then
                        If sdrRec(15).ToString <> "" Then
                            MyViewer.txtViewer.Text += "For: " & sdrRec.GetValue(15).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(16) IsNot DBNull.Value Then
                        If sdrRec(16).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Notes: " & sdrRec.GetValue(16).ToString & vbCrLf
                        End If
                    End If
                ElseIf gridTitle = "Trip Record" Then
                    ' Trip layout: column 3 is the start date, 4 the start time, 5 the end date, 6
                    ' the end time and 7 the duration. Times and duration are printed as stored
                    ' text. The dates use the same eight-character parsing as fuel.
                    dateText = sdrRec(3).ToString
                    If dateText.Length = 8 AndAlso Val(dateText.Substring(4, 2)) < 13 Then
                        recDate = New Date(CInt(dateText.Substring(0, 4)), CInt(dateText.Substring(4, 2)), CInt(dateText.Substring(6, 2)))
                        MyViewer.txtViewer.Text += "Start Date: " & Format(recDate, "d") & vbCrLf
                    End If
                    MyViewer.txtViewer.Text += "Start Time: " & sdrRec(4).ToString & vbCrLf
                    dateText = sdrRec(5).ToString
                    If dateText.Length = 8 AndAlso Val(dateText.Substring(4, 2)) < 13 Then
                        endDate = New Date(CInt(dateText.Substring(0, 4)), CInt(dateText.Substring(4, 2)), CInt(dateText.Substring(6, 2)))
                        MyViewer.txtViewer.Text += "End Date: " & Format(endDate, "d") & vbCrLf
                    End If
                    MyViewer.txtViewer.Text += "End Time: " & sdrRec(6).ToString & vbCrLf
                    MyViewer.txtViewer.Text += "Duration: " & sdrRec(7).ToString & vbCrLf
                    ' Start odometer, end odometer and distance (columns 8, 9 and 10) are scaled
                    ' by m2km together, so all three stay in one unit.
                    If units_distance = "km" Then
                        MyViewer.txtViewer.Text += "Start Odometer: " & Format(CType(sdrRec(8), Double) * m2km, "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "End Odometer: " & Format(CType(sdrRec(9), Double) * m2km, "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "Distance: " & Format(CType(sdrRec(10), Double) * m2km, "0.0") & " " & units_distance & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Start Odometer: " & Format(CType(sdrRec(8), Double), "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "End Odometer: " & Format(CType(sdrRec(9), Double), "000000") & " " & units_distance & vbCrLf
                        MyViewer.txtViewer.Text += "Distance: " & Format(CType(sdrRec(10), Double), "0.0") & " " & units_distance & vbCrLf
                    End If
                    ' Optional trip text columns 11 to 15 follow the same rule of skipping null or
                    ' empty values.
                    If sdrRec.GetValue(11) IsNot DBNull.Value Then
                        If sdrRec(11).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Destination: " & sdrRec.GetValue(11).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(12) IsNot DBNull.Value Then
                        If sdrRec(12).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Category: " & sdrRec.GetValue(12).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(13) IsNot DBNull.Value Then
                        If sdrRec(13).ToString <> "" Then
                            MyViewer.txtViewer.Text += "For: " & sdrRec.GetValue(13).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(14) IsNot DBNull.Value Then
                        If sdrRec(14).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Why: " & sdrRec.GetValue(14).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(15) IsNot DBNull.Value Then
                        If sdrRec(15).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Notes: " & sdrRec.GetValue(15).ToString & vbCrLf
                        End If
                    End If
                ElseIf gridTitle = "Service Record" Then
                    ' Service record layout: column 3 is the service name, 4 the date, 5 the
                    ' odometer, 6 the warranty flag and 7 to 10 the money amounts.
                    MyViewer.txtViewer.Text += "Service: " & sdrRec(3).ToString & vbCrLf
                    dateText = sdrRec(4).ToString
                    If dateText.Length = 8 AndAlso Val(dateText.Substring(4, 2)) < 13 Then
                        recDate = New Date(CInt(dateText.Substring(0, 4)), CInt(dateText.Substring(4, 2)), CInt(dateText.Substring(6, 2)))
                        MyViewer.txtViewer.Text += "Date: " & Format(recDate, "d") & vbCrLf
                    End If
                    If units_distance = "km" Then
                        MyViewer.txtViewer.Text += "Odometer: " & Format(CType(sdrRec(5), Double) * m2km, "000000") & " " & units_distance & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Odometer: " & Format(CType(sdrRec(5), Double), "000000") & " " & units_distance & vbCrLf
                    End If
                    ' Total, parts, labor and tax each appear only when non-null and non-zero,
                    ' each prefixed with currency_symbol and shown to two decimals.
                    If sdrRec.GetValue(7) IsNot DBNull.Value Then
                        If CType(sdrRec(7).ToString, Double) <> 0 Then
                            MyViewer.txtViewer.Text += "Total: " & currency_symbol & Format(CType(sdrRec(7), Double), "0.00") & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(8) IsNot DBNull.Value Then
                        If CType(sdrRec(8).ToString, Double) <> 0 Then
                            MyViewer.txtViewer.Text += "Parts: " & currency_symbol & Format(CType(sdrRec(8), Double), "0.00") & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(9) IsNot DBNull.Value Then
                        If CType(sdrRec(9).ToString, Double) <> 0 Then
                            MyViewer.txtViewer.Text += "Labor: " & currency_symbol & Format(CType(sdrRec(9), Double), "0.00") & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(10) IsNot DBNull.Value Then
                        If CType(sdrRec(10).ToString, Double) <> 0 Then
                            MyViewer.txtViewer.Text += "Tax: " & currency_symbol & Format(CType(sdrRec(10), Double), "0.00") & vbCrLf
                        End If
                    End If
                    ' The warranty line is written after the money lines even though its column
                    ' comes before them. "0" means No, and any other value means Yes.
                    If sdrRec(6).ToString = "0" Then
                        MyViewer.txtViewer.Text += "Warranty: No" & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Warranty: Yes" & vbCrLf
                    End If
                    If sdrRec.GetValue(11) IsNot DBNull.Value Then
                        If sdrRec(11).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Category: " & sdrRec.GetValue(11).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(12) IsNot DBNull.Value Then
                        If sdrRec(12).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Vendor: " & sdrRec.GetValue(12).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(13) IsNot DBNull.Value Then
                        If sdrRec(13).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Pmt Type: " & sdrRec.GetValue(13).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(14) IsNot DBNull.Value Then
                        If sdrRec(14).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Description: " & sdrRec.GetValue(14).ToString & vbCrLf
                        End If
                    End If
                    If sdrRec.GetValue(15) IsNot DBNull.Value Then
                        If sdrRec(15).ToString <> "" Then
                            MyViewer.txtViewer.Text += "Notes: " & sdrRec.GetValue(15).ToString & vbCrLf
                        End If
                    End If
                ElseIf gridTitle = "Service Reminder" Then
                    ' Reminders show only the service name, the due date and the due odometer,
                    ' with the odometer scaled like the other layouts.
                    MyViewer.txtViewer.Text += "Service: " & sdrRec(3).ToString & vbCrLf
                    dateText = sdrRec(4).ToString
                    If dateText.Length = 8 AndAlso Val(dateText.Substring(4, 2)) < 13 Then
                        recDate = New Date(CInt(dateText.Substring(0, 4)), CInt(dateText.Substring(4, 2)), CInt(dateText.Substring(6, 2)))
                        MyViewer.txtViewer.Text += "Due (Date): " & Format(recDate, "d") & vbCrLf
                    End If
                    If units_distance = "km" Then
                        MyViewer.txtViewer.Text += "Due (Odometer): " & Format(CType(sdrRec(5), Double) * m2km, "000000") & " " & units_distance & vbCrLf
                    Else
                        MyViewer.txtViewer.Text += "Due (Odometer): " & Format(CType(sdrRec(5), Double), "000000") & " " & units_distance & vbCrLf
                    End If
                End If
            Else
                ' The memo heading has no vehicle name, unlike the other layouts, and it replaces
                ' any earlier viewer text.
                MyViewer.txtViewer.Text = gridTitle & ":" & vbCrLf
                ' Memo columns 2 and 3 hold the title and the notes, and each is skipped when null
                ' or empty.
                If sdrRec.GetValue(2) IsNot DBNull.Value Then
                    If sdrRec(2).ToString <> "" Then
                        MyViewer.txtViewer.Text += "Title: " & sdrRec.GetValue(2).ToString & vbCrLf
                    End If
                End If
                If sdrRec.GetValue(3) IsNot DBNull.Value Then
                    If sdrRec(3).ToString <> "" Then
                        MyViewer.txtViewer.Text += "Notes: " & sdrRec.GetValue(3).ToString & vbCrLf
                    End If
                End If
            End If
            ' The result set is closed before the viewer is shown, so no open cursor on conn
            ' outlives this call.
            sdrRec.Close()
            MyViewer.Show()
            Cursor.Current = Cursors.Default
            ' check_registration runs only after a successful view. The Catch skips it.
            check_registration()
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The result set is closed on failure only if it was created. Failures before
            ' ExecuteResultSet leave it Nothing.
            If sdrRec IsNot Nothing Then sdrRec.Close()
            ShowError(ex)
        End Try
    End Sub

    Private Sub List_HelpRequested(ByVal sender As System.Object, ByVal evnt As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Try
            ' Opens the device help file at its main contents anchor. Any failure is reported
            ' through ShowError instead of escaping the event.
            Help.ShowHelp(Me, "\Windows\infosafe.htm#Main_Contents")
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub mnuBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBack.Click
        ' The form is hidden, not closed, so the same instance, with its grid and Tag, can be
        ' shown again.
        Me.Hide()
    End Sub

    Private Sub c1GridMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c1GridMain.KeyDown
        ' Enter opens the viewer for the current row. Setting Handled stops the grid from also
        ' acting on the key.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            EditMe()
        End If
    End Sub

    Private Sub List_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' Prepares a new record for the list's table. The shared modeFlag is set to "Add", the
    ''' matching edit form's fields are cleared or defaulted, and the form is shown. For every table
    ''' except memos, an odometer prefix is pre-filled so the user types only the trailing digits.
    ''' </summary>
    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Try
            Dim sqlSET As New SqlCeCommand
            Dim sdrSET As SqlCeDataReader

            ' One command object is used for the single vehicle lookup made by the fuel, service
            ' or reminder branch.
            sqlSET.Connection = conn
            modeFlag = "Add"
            If MyList.Tag.ToString = "AutoFileFuel" Then
                MyEditFuel.lblTitle.Text = MainForm.cboVehicles.Text & " Fuel Record:"
                MyEditFuel.dtDate.Value = Now()
                ' Every new record starts with status "8" and an empty Key, and this is the same
                ' in all five branches.
                MyEditFuel.txtSTATUS.Text = "8"
                MyEditFuel.txtKey.Text = ""
                MyEditFuel.txtCost.Text = ""
                MyEditFuel.txtCostQty.Text = ""
                MyEditFuel.txtComputer.Text = ""
                ' New fuel entries default to a fillup.
                MyEditFuel.chkFillup.CheckState = CheckState.Checked
                MyEditFuel.cboGrade.Text = ""
                MyEditFuel.cboVendor.Text = ""
                MyEditFuel.cboPmtType.Text = ""
                MyEditFuel.cboCategory.Text = ""
                MyEditFuel.cboFor.Text = ""
                MyEditFuel.txtNotes.Text = ""
                MyEditFuel.txtOdometer.Text = ""
                MyEditFuel.txtTrip.Text = ""
                ' The last odometer comes from grid row 1, column 1, and is read only when the
                ' grid has more than one row.
                If MyList.c1GridMain.Rows.Count > 1 Then
                    last_odometer = CType(MyList.c1GridMain(1, 1), Single)
                    If last_odometer > 999 Then
                        ' Values over 999 are padded to six digits and only the first three are
                        ' kept. For example, 123456 gives "123" and 45678 gives "045". Values of
                        ' 999 or less leave the box empty.
                        MyEditFuel.txtOdometer.Text = Format(last_odometer, "000000").Substring(0, 3)
                    End If
                End If
                ' The grade defaults to the vehicle's Fuel column. The vehicle key is taken from
                ' MainForm.lstKeys at the index selected in cboVehicles and matched with LIKE as a
                ' prefix, so the first matching live row is used.
                sqlSET.CommandText = "SELECT [Fuel] FROM AutoFileVeh WHERE REC_STATUS <> 2 AND [VehID] Like @VehID"
                sqlSET.Parameters.Add(New SqlCeParameter("@VehID", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))
                sdrSET = sqlSET.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
                If sdrSET.HasRows Then
                    sdrSET.Read()
                    If sdrSET(0) IsNot DBNull.Value Then
                        MyEditFuel.cboGrade.Text = sdrSET(0).ToString
                    End If
                End If
                sdrSET.Close()
                ' With a prefix present, the caret goes to its end with nothing selected, so
                ' typing continues after it.
                If Len(MyEditFuel.txtOdometer.Text) > 0 Then
                    MyEditFuel.txtOdometer.SelectionLength = 0
                    MyEditFuel.txtOdometer.SelectionStart = Len(MyEditFuel.txtOdometer.Text)
                End If
                MyEditFuel.Show()
            ElseIf MyList.Tag.ToString = "AutoFileTrip" Then
                ' Trip dates and times all default to the current moment.
                MyEditTrip.lblTitle.Text = MainForm.cboVehicles.Text & " Trip Record:"
                MyEditTrip.dtStartDate.Value = Now()
                MyEditTrip.dtEndDate.Value = Now()
                MyEditTrip.dtStartTime.Value = Now()
                MyEditTrip.dtEndTime.Value = Now()
                MyEditTrip.txtSTATUS.Text = "8"
                MyEditTrip.txtKey.Text = ""
                MyEditTrip.txtStartOdo.Text = ""
                MyEditTrip.txtEndOdo.Text = ""
                MyEditTrip.txtDistance.Text = ""
                MyEditTrip.cboDest.Text = ""
                MyEditTrip.cboCategory.Text = ""
                MyEditTrip.cboFor.Text = ""
                MyEditTrip.cboWhy.Text = ""
                MyEditTrip.txtNotes.Text = ""
                If MyList.c1GridMain.Rows.Count > 1 Then
                    ' The trip's start odometer is grid row 1's column 1 plus column 2. For
                    ' example, 12000 plus 150 gives 12150, so the start shows "012150" and the end
                    ' prefix is "012".
                    last_odometer = CType(MyList.c1GridMain(1, 1), Single) + CType(MyList.c1GridMain(1, 2), Single)
                    MyEditFuel.txtOdometer.Text = Format(last_odometer, "000000").Substring(0, 3)
                    ' The start odometer is filled only when the sum is positive, and the
                    ' end-odometer prefix only when it is over 999.
                    If last_odometer > 0 Then
                        MyEditTrip.txtStartOdo.Text = Format(last_odometer, "000000")
                    End If
                    If last_odometer > 999 Then
                        MyEditTrip.txtEndOdo.Text = Format(last_odometer, "000000").Substring(0, 3)
                    End If
                End If
                If Len(MyEditTrip.txtEndOdo.Text) > 0 Then
                    ' Focus moves to the end-odometer box, because the start value is usually
                    ' already filled in.
                    MyEditTrip.txtEndOdo.Focus()
                    MyEditTrip.txtEndOdo.SelectionLength = 0
                    MyEditTrip.txtEndOdo.SelectionStart = Len(MyEditTrip.txtEndOdo.Text)
                End If
                MyEditTrip.Show()
            ElseIf MyList.Tag.ToString = "AutoFileSDat" Then
                MyEditService.lblTitle.Text = MainForm.cboVehicles.Text & " Service Record:"
                MyEditService.dtDate.Value = Now()
                MyEditService.txtSTATUS.Text = "8"
                MyEditService.txtKey.Text = ""
                MyEditService.cboService.Text = ""
                MyEditService.txtOdometer.Text = ""
                ' New service records default to the warranty box being checked.
                MyEditService.chkWarranty.CheckState = CheckState.Checked
                MyEditService.txtTotal.Text = ""
                MyEditService.txtParts.Text = ""
                MyEditService.txtLabor.Text = ""
                MyEditService.txtTax.Text = ""
                MyEditService.cboCategory.Text = ""
                MyEditService.cboVendor.Text = ""
                MyEditService.cboPmtType.Text = ""
                MyEditService.txtDesc.Text = ""
                MyEditService.txtNotes.Text = ""
                ' Service entries take the last odometer from the vehicle table, not the grid,
                ' using the same key-prefix match as the fuel grade lookup.
                sqlSET.CommandText = "SELECT [Odometer] FROM AutoFileVeh WHERE REC_STATUS <> 2 AND [VehID] Like @VehID"
                sqlSET.Parameters.Add(New SqlCeParameter("@VehID", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))
                sdrSET = sqlSET.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
                If sdrSET.HasRows Then
                    sdrSET.Read()
                    ' A null Odometer counts as 0, so no prefix is filled in.
                    If sdrSET(0) Is DBNull.Value Then last_odometer = 0 Else last_odometer = CType(sdrSET(0), Single)
                    If last_odometer > 999 Then
                        MyEditService.txtOdometer.Text = Format(last_odometer, "000000").Substring(0, 3)
                    End If
                End If
                sdrSET.Close()
                If Len(MyEditService.txtOdometer.Text) > 0 Then
                    MyEditService.txtOdometer.SelectionLength = 0
                    MyEditService.txtOdometer.SelectionStart = Len(MyEditService.txtOdometer.Text)
                End If
                MyEditService.Show()
            ElseIf MyList.Tag.ToString = "AutoFileSRem" Then
                MyEditReminder.lblTitle.Text = MainForm.cboVehicles.Text & " Service Reminder:"
                MyEditReminder.dtDate.Value = Now()
                MyEditReminder.txtSTATUS.Text = "8"
                MyEditReminder.txtKey.Text = ""
                MyEditReminder.cboService.Text = ""
                MyEditReminder.txtOdometer.Text = ""
                ' Reminders use the same vehicle-table odometer lookup and the same three-digit
                ' prefix rule as service records.
                sqlSET.CommandText = "SELECT [Odometer] FROM AutoFileVeh WHERE REC_STATUS <> 2 AND [VehID] Like @VehID"
                sqlSET.Parameters.Add(New SqlCeParameter("@VehID", MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString & "%"))
                sdrSET = sqlSET.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)
                If sdrSET.HasRows Then
                    sdrSET.Read()
                    If sdrSET(0) Is DBNull.Value Then last_odometer = 0 Else last_odometer = CType(sdrSET(0), Single)
                    If last_odometer > 999 Then
                        MyEditReminder.txtOdometer.Text = Format(last_odometer, "000000").Substring(0, 3)
                    End If
                End If
                sdrSET.Close()
                If Len(MyEditReminder.txtOdometer.Text) > 0 Then
                    MyEditReminder.txtOdometer.SelectionLength = 0
                    MyEditReminder.txtOdometer.SelectionStart = Len(MyEditReminder.txtOdometer.Text)
                End If
                MyEditReminder.Show()
            Else
                ' Memos need no lookup and no date. Only the title, status, key and memo text are
                ' reset.
                MyEditMemo.lblTitle.Text = MainForm.cboVehicles.Text & " Memo Record:"
                MyEditMemo.txtSTATUS.Text = "8"
                MyEditMemo.txtKey.Text = ""
                MyEditMemo.txtTitle.Text = ""
                MyEditMemo.txtMemo.Text = ""
                MyEditMemo.Show()
            End If
            ' check_registration is called after every successful add, matching the view path.
            check_registration()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuView.Click
        ' The View menu uses the same path as pressing Enter in the grid.
        EditMe()
    End Sub

End Class
