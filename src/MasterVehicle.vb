Public Class MasterVehicle

    Private Sub MenuCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCancel.Click
        Me.Hide()
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Try
            Dim status As Int16
            If txtMaster.Text = "" Then
                MsgBox("The vehicle name cannot be blank.")
                txtMaster.Focus()
                Exit Sub
            End If
            status = CShort(txtSTATUS.Text)
            If modeFlag = "Add" Then
                ' New vehicles get status 8.
                status = 8
            ElseIf (status <> 8) And (status <> 2) Then
                ' Statuses 8 and 2 stay as they are; any other becomes 4.
                status = 4
            End If
            ' The vehicle is found by its VehID on update; an add gets a new one.
            add_to_master_list("AutoFileVeh", If(modeFlag = "Add", "add", "update"), status, txtMaster.Text, txtYear.Text, _
                               txtMake.Text, txtModel.Text, txtOdometer.Text, txtVIN.Text, txtPlate.Text, cboFuel.Text, _
                               cboOil.Text, txtTires.Text, txtNotes.Text, txtInsurance.Text, vehID:=txtKey.Text)
            load_vehicles()
        Catch ex As Exception
            ShowError(ex)
        End Try
        ' A blank name leaves by Exit Sub above, so the form stays open to correct it.
        show_master_list(MyMasterList.Tag.ToString)
        Me.Hide()
    End Sub

    Private Sub txtMaster_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaster.GotFocus
        Me.AutoScrollPosition = New System.Drawing.Point(0, 0) 'reset view to top
    End Sub
End Class
