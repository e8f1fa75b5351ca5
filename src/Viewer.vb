' Opens, leaves or deletes the record selected in MyList's grid, where MyList.Tag names the table
' being listed. Edit and delete both turn that table name into the grid column that holds the
' record key: 4 for fuel and trip, 3 for service data and reminders, 0 otherwise. Edit reads the
' matching row through conn, converts distances and volumes into the user's units, fills the one
' edit form for that table and shows it. Delete passes the key and table name to delete_record,
' then removes the grid row. It sets modeFlag to "Edit" and, for fuel and service data,
' last_odometer, before showing a form.
Imports System.Data.SqlServerCe

Partial Public Class Viewer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Loads one record into an edit form. The key comes from the current grid row, the row is
    ''' fetched by that key, and each table branch copies columns by position, so the form code
    ''' depends on the table's column order.
    ''' </summary>
    Private Sub MenuEdit_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles MenuEdit.Click
        Dim cmd As SqlCeCommand
        Dim col As Integer
        Dim key_name As String
        Dim rdr As SqlCeResultSet
        Dim xdate As String
        Dim sDate As Date
        Dim sTime As Date
        Dim eDate As Date
        Dim eTime As Date
        Dim rDate As Date

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Set first, so modeFlag is already "Edit" even when the read below fails.
            modeFlag = "Edit"

            col = 0
            key_name = "Key"
            ' The service and reminder branches assign xdate only when their date column is not
            ' DBNull, so this empty start value is what sends a null date to the Now or unchecked
            ' fallback.
            xdate = ""

            ' Fuel and trip keys sit in grid column 4, and service data and reminder keys sit in
            ' column 3. Any other table is treated as a memo and looked up by its Title column,
            ' read from grid column 0.
            If MyList.Tag.ToString() = "AutoFileFuel" Then
                col = 4 ' key field date 
            ElseIf MyList.Tag.ToString() = "AutoFileTrip" Then
                col = 4 ' key field date 
            ElseIf MyList.Tag.ToString() = "AutoFileSDat" Then
                col = 3 ' key field date in in grid
            ElseIf MyList.Tag.ToString() = "AutoFileSRem" Then
                col = 3 ' key field date in in grid
            Else ' MEMO file uses "Title"
                key_name = "Title"
            End If

            cmd = New SqlCeCommand
            cmd.Connection = conn

            ' The table name is concatenated in because a parameter cannot name a table, while the
            ' key goes in as @key. Rows whose REC_STATUS is 2 are excluded.
            cmd.CommandText = "SELECT * FROM " & MyList.Tag.ToString() & _
                            " WHERE REC_STATUS <> 2 AND [" & key_name & "]=@key"
            cmd.Parameters.AddWithValue("@key", MyList.c1GridMain.GetData(MyList.c1GridMain.Row, col).ToString())

            ' The two options are distinct flags, so adding them combines them as Or would.
            rdr = cmd.ExecuteResultSet(ResultSetOptions.Insensitive + ResultSetOptions.Scrollable)
            ' Only the first matching row is used. If none matches, the reads below fail and the
            ' Catch closes the result set and shows the error.
            rdr.Read()

            If MyList.Tag.ToString() = "AutoFileFuel" Then

                ' last_odometer is taken from column 1 of the row below the selected one. When the
                ' selected row is the last, the value is left as it was.
                If MyList.c1GridMain.Rows.Count > (MyList.c1GridMain.Row + 1) Then
                    last_odometer = MyList.c1GridMain(MyList.c1GridMain.Row + 1, 1)
                End If

                MyEditFuel.lblTitle.Text = MainForm.cboVehicles.Text + " Fuel Record:"

                ' Get data from DB
                MyEditFuel.txtSTATUS.Text = rdr.GetValue(1).ToString()
                MyEditFuel.txtKey.Text = rdr.GetValue(2).ToString()

                xdate = rdr.GetValue(3).ToString()
                ' Dates are stored as yyyymmdd text. For example, "20090315" has length 8 and
                ' month 03, so it becomes 15 March 2009. Any other length or a month of 13 or more
                ' shows today instead.
                If xdate.Length = 8 AndAlso Val(xdate.Substring(4, 2)) < 13 Then
                    sDate = New DateTime(xdate.Substring(0, 4), xdate.Substring(4, 2), xdate.Substring(6, 2))
                    MyEditFuel.dtDate.Value = sDate
                Else
                    MyEditFuel.dtDate.Value = Now
                End If

                MyEditFuel.txtFillup.Text = rdr.GetValue(6)
                MyEditFuel.txtCost.Text = rdr.GetValue(8)
                MyEditFuel.txtCostQty.Text = rdr.GetValue(9)
                MyEditFuel.txtComputer.Text = rdr.GetString(10)
                ' The stored fill-up flag goes through Val, so 0 gives Unchecked and 1 gives
                ' Checked.
                MyEditFuel.chkFillup.CheckState = Val(MyEditFuel.txtFillup.Text)
                MyEditFuel.cboGrade.Text = rdr.GetString(11)
                MyEditFuel.cboVendor.Text = rdr.GetString(12)
                MyEditFuel.cboPmtType.Text = rdr.GetString(13)
                MyEditFuel.cboCategory.Text = rdr.GetString(14)
                MyEditFuel.cboFor.Text = rdr.GetString(15)
                MyEditFuel.txtNotes.Text = rdr.GetString(16)

                ' handle miles/km units
                If units_distance = "km" Then
                    ' Stored distances are multiplied by m2km only for km users. The format
                    ' "000000" rounds and pads, so 1234.6 shows as "001235".
                    MyEditFuel.txtOdometer.Text = Format(CDbl(rdr.GetValue(4)) * m2km, "000000")
                    MyEditFuel.txtTrip.Text = Format(CDbl(rdr.GetValue(5)) * m2km, "0.0")
                Else
                    MyEditFuel.txtOdometer.Text = Format(CDbl(rdr.GetValue(4)), "000000")
                    MyEditFuel.txtTrip.Text = Format(CDbl(rdr.GetValue(5)), "0.0")
                End If

                ' handle liters vs gallons
                If units_volume = "UK gal" Then
                    MyEditFuel.txtQty.Text = Format(CDbl(rdr.GetValue(7)) * usg2ukg, "0.000")
                ElseIf units_volume = "Liters" Then
                    MyEditFuel.txtQty.Text = Format(CDbl(rdr.GetValue(7)) * usg2l, "0.00")
                Else
                    MyEditFuel.txtQty.Text = Format(CDbl(rdr.GetValue(7)), "0.000")
                End If

                MyEditFuel.Show()

            ElseIf MyList.Tag.ToString() = "AutoFileTrip" Then

                MyEditTrip.lblTitle.Text = MainForm.cboVehicles.Text + " Trip Record:"

                ' Get data from DB
                MyEditTrip.txtSTATUS.Text = rdr.GetValue(1).ToString()
                MyEditTrip.txtKey.Text = rdr.GetValue(2).ToString()

                xdate = rdr.GetValue(3).ToString()
                If xdate.Length = 8 AndAlso Val(xdate.Substring(4, 2)) < 13 Then
                    sDate = New DateTime(xdate.Substring(0, 4), xdate.Substring(4, 2), xdate.Substring(6, 2))
                    MyEditTrip.dtStartDate.Value = sDate
                Else
                    MyEditTrip.dtStartDate.Value = Now
                End If

                xdate = rdr.GetValue(4).ToString()
                ' Times are stored as "HH:MM". For example, "08:30" gives hour 08 from
                ' Substring(0, 2) and minute 30 from Substring(3, 2). Only the time of day is
                ' used, on a fixed date.
                If xdate.Length = 5 Then
                    sTime = New DateTime(2009, _
                                         1, _
                                         1, _
                                         xdate.Substring(0, 2), _
                                         xdate.Substring(3, 2), _
                                         0)
                    MyEditTrip.dtStartTime.Value = sTime
                Else
                    MyEditTrip.dtStartTime.Value = Now
                End If

                xdate = rdr.GetValue(5).ToString()
                If xdate.Length = 8 AndAlso Val(xdate.Substring(4, 2)) < 13 Then
                    eDate = New DateTime(xdate.Substring(0, 4), xdate.Substring(4, 2), xdate.Substring(6, 2))
                    MyEditTrip.dtEndDate.Value = eDate
                Else
                    MyEditTrip.dtEndDate.Value = Now
                End If

                xdate = rdr.GetValue(6).ToString()
                If xdate.Length = 5 Then
                    eTime = New DateTime(2009, 1, 1, xdate.Substring(0, 2), xdate.Substring(3, 2), 0)
                    MyEditTrip.dtEndTime.Value = eTime
                Else
                    MyEditTrip.dtEndTime.Value = Now
                End If

                MyEditTrip.txtDuration.Text = rdr.GetValue(7)

                ' handle miles/km units
                If units_distance = "km" Then
                    MyEditTrip.txtStartOdo.Text = Format(CDbl(rdr.GetValue(8)) * m2km, "000000")
                    MyEditTrip.txtEndOdo.Text = Format(CDbl(rdr.GetValue(9)) * m2km, "000000")
                    MyEditTrip.txtDistance.Text = Format(CDbl(rdr.GetValue(10)) * m2km, "0.0")
                Else
                    MyEditTrip.txtStartOdo.Text = Format(CDbl(rdr.GetValue(8)), "000000")
                    MyEditTrip.txtEndOdo.Text = Format(CDbl(rdr.GetValue(9)), "000000")
                    MyEditTrip.txtDistance.Text = Format(CDbl(rdr.GetValue(10)), "0.0")
                End If

                MyEditTrip.cboDest.Text = rdr.GetString(11)
                MyEditTrip.cboCategory.Text = rdr.GetString(12)
                MyEditTrip.cboFor.Text = rdr.GetString(13)
                MyEditTrip.cboWhy.Text = rdr.GetString(14)
                MyEditTrip.txtNotes.Text = rdr.GetString(15)

                MyEditTrip.Show()

            ElseIf MyList.Tag.ToString() = "AutoFileSDat" Then

                If MyList.c1GridMain.Rows.Count > (MyList.c1GridMain.Row + 1) Then
                    last_odometer = MyList.c1GridMain(MyList.c1GridMain.Row + 1, 1)
                End If

                MyEditService.lblTitle.Text = MainForm.cboVehicles.Text + " Service Record:"

                ' Get data from DB
                MyEditService.txtSTATUS.Text = rdr.GetValue(1).ToString()
                MyEditService.txtKey.Text = rdr.GetValue(2).ToString()

                MyEditService.cboService.Text = rdr.GetString(3)
                ' A null date leaves xdate as "", so the length test below fails and today's date
                ' is shown.
                If Not rdr.GetValue(4) Is DBNull.Value Then
                    xdate = rdr.GetValue(4).ToString()
                End If

                If xdate.Length = 8 AndAlso Val(xdate.Substring(4, 2)) < 13 Then
                    rDate = New DateTime(xdate.Substring(0, 4), xdate.Substring(4, 2), xdate.Substring(6, 2))
                    MyEditService.dtDate.Value = rDate
                Else
                    MyEditService.dtDate.Value = Now
                End If

                ' handle miles/km units
                If units_distance = "km" Then
                    MyEditService.txtOdometer.Text = Format(CDbl(rdr.GetValue(5)) * m2km, "000000")
                Else
                    MyEditService.txtOdometer.Text = Format(CDbl(rdr.GetValue(5)), "000000")
                End If

                MyEditService.txtWarranty.Text = rdr.GetValue(6)
                MyEditService.chkWarranty.CheckState = Val(MyEditService.txtWarranty.Text)

                ' Each cost is written only when it is above zero. A zero or empty cost leaves
                ' that text box untouched.
                If Val(rdr.GetValue(7)) > 0 Then
                    MyEditService.txtTotal.Text = Format(CDbl(rdr.GetValue(7)), "0.00")
                End If
                If Val(rdr.GetValue(8)) > 0 Then
                    MyEditService.txtParts.Text = Format(CDbl(rdr.GetValue(8)), "0.00")
                End If
                If Val(rdr.GetValue(9)) > 0 Then
                    MyEditService.txtLabor.Text = Format(CDbl(rdr.GetValue(9)), "0.00")
                End If
                If Val(rdr.GetValue(10)) > 0 Then
                    MyEditService.txtTax.Text = Format(CDbl(rdr.GetValue(10)), "0.00")
                End If
                MyEditService.cboCategory.Text = rdr.GetString(11)
                MyEditService.cboVendor.Text = rdr.GetString(12)
                MyEditService.cboPmtType.Text = rdr.GetString(13)
                MyEditService.txtDesc.Text = rdr.GetString(14)
                MyEditService.txtNotes.Text = rdr.GetString(15)

                MyEditService.Show()

            ElseIf MyList.Tag.ToString() = "AutoFileSRem" Then

                MyEditReminder.lblTitle.Text = MainForm.cboVehicles.Text + " Service Reminder:"

                ' Get data from DB
                MyEditReminder.txtSTATUS.Text = rdr.GetValue(1).ToString()
                MyEditReminder.txtKey.Text = rdr.GetValue(2).ToString()

                MyEditReminder.cboService.Text = rdr.GetString(3)

                If Not rdr.GetValue(4) Is DBNull.Value Then
                    xdate = rdr.GetValue(4).ToString()
                End If


                ' An empty reminder date means there is no date reminder, so the check box is
                ' cleared. A present date is parsed as yyyymmdd without the length and month test
                ' used in the other branches.
                If xdate = "" Then
                    MyEditReminder.dtDate.Value = Now
                    MyEditReminder.chkRemDate.CheckState = CheckState.Unchecked
                Else
                    rDate = New DateTime(xdate.Substring(0, 4), xdate.Substring(4, 2), xdate.Substring(6, 2))
                    MyEditReminder.dtDate.Value = rDate
                    MyEditReminder.chkRemDate.CheckState = CheckState.Checked
                End If

                ' Cleared first, so a null odometer column leaves the box empty rather than
                ' holding a value shown earlier.
                MyEditReminder.txtOdometer.Text = ""
                If Not rdr.GetValue(5) Is DBNull.Value Then
                    ' handle miles/km units
                    If units_distance = "km" Then
                        MyEditReminder.txtOdometer.Text = Format(CDbl(rdr.GetValue(5)) * m2km, "000000")
                    Else
                        MyEditReminder.txtOdometer.Text = Format(CDbl(rdr.GetValue(5)), "000000")
                    End If
                End If


                ' A zero odometer counts as no distance reminder. For example, a stored 0 formats
                ' as "000000", Val gives 0, and the box is emptied and unchecked.
                If MyEditReminder.txtOdometer.Text <> "" And Val(MyEditReminder.txtOdometer.Text) <> 0 Then
                    MyEditReminder.chkRemDist.CheckState = CheckState.Checked
                Else
                    MyEditReminder.txtOdometer.Text = ""
                    MyEditReminder.chkRemDist.CheckState = CheckState.Unchecked
                End If

                MyEditReminder.Show()

            Else ' memo

                ' Column 2 fills both the key and the title, because memos are looked up by Title.
                MyEditMemo.txtSTATUS.Text = rdr.GetValue(1).ToString()
                MyEditMemo.txtKey.Text = rdr.GetValue(2).ToString()
                MyEditMemo.txtTitle.Text = rdr.GetValue(2).ToString()
                MyEditMemo.txtMemo.Text = rdr.GetValue(3).ToString()

                MyEditMemo.Show()
            End If

            ' clean up
            rdr.Close()
            Cursor.Current = Cursors.Default

            ' Reached only after a form has been filled and shown. A failed read skips this call.
            Call check_registration()

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' rdr is still Nothing if the failure came before ExecuteResultSet.
            If rdr IsNot Nothing Then rdr.Close()
            ShowError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Returns to the list without changing it.
    ''' </summary>
    Private Sub MenuBack_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles MenuBack.Click
        MyList.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Deletes the selected record from the table named by MyList.Tag and from the grid.
    ''' </summary>
    Private Sub MenuDelete_Click(ByVal o As Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Try
            Dim delete_col As Integer

            ' Memo tables keep column 0; unlike edit, delete does not pick a key column name, so
            ' delete_record receives only the key value and the table name.
            delete_col = 0 'fix for 5.0

            If MyList.Tag.ToString() = "AutoFileFuel" Then
                delete_col = 4 ' key field date 
            ElseIf MyList.Tag.ToString() = "AutoFileTrip" Then
                delete_col = 4 ' key field date 
            ElseIf MyList.Tag.ToString() = "AutoFileSDat" Then
                delete_col = 3 ' key field date in in grid
            ElseIf MyList.Tag.ToString() = "AutoFileSRem" Then
                delete_col = 3 ' key field date in in grid
            End If

            ' The database delete comes first. If delete_record throws, the grid row stays in
            ' place.
            delete_record(MyList.c1GridMain.GetData(MyList.c1GridMain.Row, delete_col).ToString(), MyList.Tag.ToString())
            MyList.c1GridMain.RemoveItem(MyList.c1GridMain.Row)

        Catch ex As Exception
            ShowError(ex)
        Finally
            ' The viewer hides whether or not the delete succeeded.
            Me.Hide()
        End Try
    End Sub

End Class
