' Lists the master records of one kind in a grid and opens an editor to add, edit or delete them.
' The kind comes from the form's Tag: "vehicle" uses MyMasterVehicle, "service" uses
' MyMasterService, and every other Tag uses MyMasterEdit. Edit and Add both set the shared
' modeFlag before showing the editor, so the editor knows whether it holds a new or an existing
' record. Edit looks up the selected row's key from grid column 1 in the table that get_table
' returns for the Tag. Delete removes that record, then its grid row.
Imports System.Data.SqlServerCe
Public Class MasterList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The form is only hidden, not closed, so its grid contents and Tag stay in place for the next
    ''' time it is shown.
    ''' </summary>
    Private Sub MenuBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBack.Click
        Me.Hide()
    End Sub

    'open master record for editing
    Private Sub MenuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEdit.Click

        Dim cmd As SqlCeCommand, rst As SqlCeResultSet
        Dim table As String
        Try
            ' Row 0 is not treated as a record, so nothing happens unless at least one more row
            ' exists.
            If MyMasterList.c1GridMaster.Rows.Count > 1 Then
                modeFlag = "Edit"

                ' The table name is joined into the SQL text while the key is passed as a
                ' parameter, so get_table must return a valid table name for every Tag.
                table = get_table(Me.Tag.ToString)
                cmd = New SqlCeCommand
                cmd.Connection = conn
                ' Vehicle tables are looked up by VehID and all others by Key, and rows with
                ' REC_STATUS 2 are never loaded for editing.
                If Me.Tag.ToString = "vehicle" Then
                    cmd.CommandText = "SELECT * FROM " + table + " WHERE REC_STATUS <> 2 AND [VehID]=@key"
                Else
                    cmd.CommandText = "SELECT * FROM " + table + " WHERE REC_STATUS <> 2 AND [Key]=@key"
                End If
                cmd.Parameters.Add(New SqlCeParameter("@key", c1GridMaster.GetData(c1GridMaster.Row, 1).ToString))

                ' The scrollable, updatable result set is opened with the shared connection conn,
                ' which must already be open.
                rst = cmd.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Updatable)


                ' From here on, columns are read by position, so each table's column order must
                ' match the indexes used below.
                rst.Read()

                If Me.Tag.ToString = "vehicle" Then

                    ' For vehicles, column 3 holds the key and column 2 the master text, the
                    ' reverse of the service and generic tables.
                    MyMasterVehicle.txtSTATUS.Text = rst.GetValue(1).ToString
                    MyMasterVehicle.txtKey.Text = rst.GetString(3)
                    MyMasterVehicle.txtMaster.Text = rst.GetString(2)
                    ' Nullable columns are checked for DBNull before GetString, which would throw
                    ' on a null value.
                    If Not rst.GetValue(4) Is DBNull.Value Then MyMasterVehicle.txtYear.Text = rst.GetString(4)
                    If Not rst.GetValue(5) Is DBNull.Value Then MyMasterVehicle.txtMake.Text = rst.GetString(5)
                    If Not rst.GetValue(6) Is DBNull.Value Then MyMasterVehicle.txtModel.Text = rst.GetString(6)
                    ' Odometer is read with ToString rather than GetString, so it loads whatever
                    ' type the column holds.
                    If Not rst.GetValue(7) Is DBNull.Value Then MyMasterVehicle.txtOdometer.Text = rst(7).ToString
                    If Not rst.GetValue(8) Is DBNull.Value Then MyMasterVehicle.txtVIN.Text = rst.GetString(8)
                    If Not rst.GetValue(9) Is DBNull.Value Then MyMasterVehicle.txtPlate.Text = rst.GetString(9)
                    If Not rst.GetValue(10) Is DBNull.Value Then MyMasterVehicle.cboFuel.Text = rst.GetString(10)
                    If Not rst.GetValue(11) Is DBNull.Value Then MyMasterVehicle.cboOil.Text = rst.GetString(11)
                    If Not rst.GetValue(12) Is DBNull.Value Then MyMasterVehicle.txtTires.Text = rst.GetString(12)
                    If Not rst.GetValue(13) Is DBNull.Value Then MyMasterVehicle.txtNotes.Text = rst.GetString(13)
                    If Not rst.GetValue(14) Is DBNull.Value Then MyMasterVehicle.txtInsurance.Text = rst.GetString(14)

                    MyMasterVehicle.Show()
                ElseIf Me.Tag.ToString = "service" Then
                    MyMasterService.txtSTATUS.Text = rst.GetValue(1).ToString
                    MyMasterService.txtKey.Text = rst.GetString(2)
                    MyMasterService.txtMaster.Text = rst.GetString(3)
                    ' The stored number is cast straight to CheckState, so 0 gives Unchecked, 1
                    ' Checked and 2 Indeterminate.
                    If Not rst(4) Is DBNull.Value Then MyMasterService.chkRepeatDist.CheckState = CType(rst(4), CheckState)
                    ' The distance is stored in miles and saved back from the box in the unit in use.
                    If Not rst(5) Is DBNull.Value Then MyMasterService.txtDistance.Text = If(units_distance = "km", CDbl(rst(5)) * m2km, rst(5)).ToString
                    If Not rst(6) Is DBNull.Value Then MyMasterService.chkRepeatTime.CheckState = CType(rst(6), CheckState)
                    If Not rst(7) Is DBNull.Value Then MyMasterService.txtTime.Text = rst(7).ToString
                    If Not rst(8) Is DBNull.Value Then MyMasterService.cboTime.Text = rst(8).ToString
                    If Not rst(9) Is DBNull.Value Then MyMasterService.cboRepeatFrom.Text = rst(9).ToString
                    If Not rst(10) Is DBNull.Value Then MyMasterService.txtNotes.Text = rst(10).ToString

                    MyMasterService.Show()
                Else
                    MyMasterEdit.txtSTATUS.Text = rst.GetValue(1).ToString
                    MyMasterEdit.txtKey.Text = rst.GetString(2)
                    MyMasterEdit.txtMaster.Text = rst.GetString(3)
                    ' Only these three tags read columns 4 to 6 (phone, address, notes), and other
                    ' tags fill just status, key and master.
                    If Me.Tag.ToString = "vendor" Or Me.Tag.ToString = "for" Or Me.Tag.ToString = "destination" Then
                        If Not rst.GetValue(4) Is DBNull.Value Then MyMasterEdit.txtPhone.Text = rst.GetString(4)
                        If Not rst.GetValue(5) Is DBNull.Value Then MyMasterEdit.txtAddress.Text = rst.GetString(5)
                        If Not rst.GetValue(6) Is DBNull.Value Then MyMasterEdit.txtNotes.Text = rst.GetString(6)

                    End If

                    ' Labels and field visibility are set after the values are loaded, so the
                    ' editor shows only the boxes that this Tag uses.
                    MasterList_Labels()

                    MyMasterEdit.Show()
                End If
                rst.Close()
            End If
        Catch ex As Exception
            ' Any failure, including one from the query or a cast, is reported through ShowError,
            ' and the editor is not shown.
            ShowError(ex)
        End Try
    End Sub

    Private Sub MenuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAdd.Click
        'open master form for adding
        Try
            modeFlag = "Add"

            If Me.Tag.ToString = "vehicle" Then

                ' A new record always starts with status text "8" and empty fields, so nothing
                ' from an earlier edit carries over.
                MyMasterVehicle.txtSTATUS.Text = "8"
                MyMasterVehicle.txtKey.Text = ""
                MyMasterVehicle.txtMaster.Text = ""
                MyMasterVehicle.txtYear.Text = ""
                MyMasterVehicle.txtMake.Text = ""
                MyMasterVehicle.txtModel.Text = ""
                MyMasterVehicle.txtOdometer.Text = ""
                MyMasterVehicle.txtVIN.Text = ""
                MyMasterVehicle.txtPlate.Text = ""
                MyMasterVehicle.cboFuel.Text = ""
                MyMasterVehicle.cboOil.Text = ""
                MyMasterVehicle.txtTires.Text = ""
                MyMasterVehicle.txtNotes.Text = ""
                MyMasterVehicle.txtInsurance.Text = ""

                MyMasterVehicle.Show()
                Return
            ElseIf Me.Tag.ToString = "service" Then

                MyMasterService.txtSTATUS.Text = "8"
                MyMasterService.txtKey.Text = ""
                MyMasterService.txtMaster.Text = ""
                ' By default a new service repeats by both distance and time, with the time unit
                ' set to months.
                MyMasterService.chkRepeatDist.CheckState = CheckState.Checked
                MyMasterService.txtDistance.Text = ""
                MyMasterService.chkRepeatTime.CheckState = CheckState.Checked
                MyMasterService.txtTime.Text = ""
                MyMasterService.cboTime.Text = "months"
                MyMasterService.cboRepeatFrom.Text = ""
                MyMasterService.txtNotes.Text = ""

                MyMasterService.Show()
                Return
            Else

                ' The generic editor clears phone, address and notes for every Tag, even though
                ' MasterList_Labels hides them for most tags.
                MyMasterEdit.txtSTATUS.Text = "8"
                MyMasterEdit.txtKey.Text = ""
                MyMasterEdit.txtMaster.Text = ""
                MyMasterEdit.txtPhone.Text = ""
                MyMasterEdit.txtAddress.Text = ""
                MyMasterEdit.txtNotes.Text = ""

                MasterList_Labels()

                MyMasterEdit.Show()
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    'delete master record
    Private Sub MenuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Try
            If MyMasterList.c1GridMaster.Rows.Count > 1 Then

                ' The row index is saved before the row is removed, so the selection can be moved
                ' to a nearby row afterwards.
                Dim selrow As Integer = MyMasterList.c1GridMaster.Row
                ' The database record is deleted before the grid row is removed, so if
                ' delete_record throws, the row stays in the grid.
                delete_record(c1GridMaster.GetData(c1GridMaster.Row, 1).ToString, get_table(MyMasterList.Tag.ToString))

                MyMasterList.c1GridMaster.RemoveItem(selrow)
                ' With rows 0 to 3 and row 3 selected, removal leaves Count 3, so selrow drops to
                ' 2, and a result of 0 leaves no selection.
                If selrow >= MyMasterList.c1GridMaster.Rows.Count Then selrow -= 1
                If selrow > 0 Then MyMasterList.c1GridMaster.RowSel = selrow
            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub MasterList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        're-size for different screen layouts
        c1GridMaster.Width = Me.Width
        ' Column 0 is stretched to the full grid width so it fills the screen in each layout.
        c1GridMaster.Cols(0).Width = c1GridMaster.Width
    End Sub

    ''' <summary>
    ''' Builds the editor label from the Tag and shows the phone, address and notes boxes only for
    ''' vendor, for and destination.
    ''' </summary>
    Private Sub MasterList_Labels()
        'set up labels and visibility for master tables
        Dim showFields As Boolean
        If Me.Tag.ToString = "vendor" Or Me.Tag.ToString = "for" Or Me.Tag.ToString = "destination" Then
            showFields = True
        Else
            showFields = False
        End If
        'set labels and visibility for master table
        MyMasterEdit.lblMaster.Text = Me.Tag.ToString.Substring(0, 1).ToUpper + Me.Tag.ToString.Substring(1, Me.Tag.ToString.Length - 1) + ":"
        MyMasterEdit.lblField1.Visible = showFields
        MyMasterEdit.txtPhone.Visible = showFields
        MyMasterEdit.lblField2.Visible = showFields
        MyMasterEdit.txtAddress.Visible = showFields
        MyMasterEdit.lblField3.Visible = showFields
        MyMasterEdit.txtNotes.Visible = showFields

    End Sub


End Class
