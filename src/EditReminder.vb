''' <summary>
''' Holds a service reminder editor for the vehicle selected on the main form. Instance returns one
''' shared, reused form. Save checks the required fields, writes the date as yyyyMMdd and brings km
''' readings back to the stored unit. It builds a record key from the vehicle key, odometer, date
''' and service. When an edit changes that key, the old record is deleted and the save continues as
''' an add. Callers set modeFlag and the hidden key and status fields before showing the form.
''' </summary>
Public Class EditReminder
    Private Shared m_EditReminder As EditReminder

    Public Shared Function Instance() As EditReminder
        Cursor.Current = Cursors.WaitCursor
        If m_EditReminder Is Nothing Then
            m_EditReminder = New EditReminder
        End If
        ' The reused form keeps its old scroll offset, so it is reset to the top each time it is
        ' handed out.
        m_EditReminder.AutoScrollPosition = New Point(0, 0)
        Cursor.Current = Cursors.Default
        Return m_EditReminder
    End Function

    Private Sub cboService_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim cb As ComboBox
        cb = CType(sender, ComboBox)
        ' Arrow keys are only intercepted while the list is closed. Down is swallowed and Up moves
        ' focus back to the odometer box.
        If AutoFileModule.is_combo_dropped(cb) = False Then
            If e.KeyCode = Keys.Down Then
                e.Handled = True
            Else
                If e.KeyCode = Keys.Up Then
                    Me.txtOdometer.Focus()
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only non-Smartphone platforms get an editable combo box.
        If CommonModule01.global_platform <> "Smartphone" Then
            Me.cboService.DropDownStyle = ComboBoxStyle.DropDown
        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim tmpStr(16) As String
        Dim tmpStatus As Short
        Dim tmpOrigKey As String
        Dim tmpKey As String

        If (Me.txtOdometer.Text = "") Or (Me.cboService.Text = "") Then
            MsgBox("The service and odometer fields cannot be blank." & vbCrLf & vbCrLf & "Please select a service and enter an odometer reading.", MsgBoxStyle.OkOnly, Nothing)
            Me.txtOdometer.Focus()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' This throws if the hidden status field is not numeric.
        tmpStatus = CType(Me.txtSTATUS.Text, Short)
        tmpOrigKey = Me.txtKey.Text
        tmpStr(2) = Me.cboService.Text

        If IsDBNull(Me.dtDate.Value) Then
            tmpStr(3) = ""
        Else
            tmpStr(3) = Format$(Me.dtDate.Value.Year, "0000") & Format$(Me.dtDate.Value.Month, "00") & Format$(Me.dtDate.Value.Day, "00")
        End If


        tmpStr(4) = Me.txtOdometer.Text
        If units_distance = "km" Then
            ' The key and the saved value must be in the same unit whichever distance unit is
            ' shown.
            tmpStr(4) = CType(tmpStr(4), Double) / m2km
        End If
        tmpKey = MainForm.lstKeys.Items(MainForm.cboVehicles.SelectedIndex).ToString + "-" + invOdo(CType(tmpStr(4), Single)) + tmpStr(3) + CreateKey(tmpStr(2))
        ' Because the key comes from odometer, date and service, changing any of them in an edit
        ' moves the record to a new key.
        If (modeFlag <> "Add") And (tmpKey <> tmpOrigKey) Then

            'Delete old record
            delete_record(tmpOrigKey, "AutoFileSRem")

            'Set state to Add
            modeFlag = "Add"
        End If

        'Convert commas to periods
        'before saving to database.
        tmpStr(4) = Replace(tmpStr(4), ",", ".")
        'Save record to database.
        If modeFlag = "Add" Then
            tmpOrigKey = tmpKey
            ' New records always get status 8. In an edit, status 8 or 2 is kept and any other
            ' becomes 4.
            tmpStatus = 8
            save_service_rem("add", tmpStatus, tmpOrigKey, tmpStr(2), tmpStr(3), tmpStr(4))
        Else
            If (tmpStatus <> 8) And (tmpStatus <> 2) Then
                tmpStatus = 4
            End If
            save_service_rem("update", tmpStatus, tmpOrigKey, tmpStr(2), tmpStr(3), tmpStr(4))
        End If

        'Close form
        AutoFileModule.MyViewer.Hide()

        'Restore default cursor
        Cursor.Current = Cursors.Default

        If modeFlag = "Edit" Then

        Else

            ' After a key change modeFlag is "Add", so the list is reloaded then as well.
            load_service_list("AutoFileSRem")
        End If

        Me.Hide()

    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so Instance can reuse it.
    ''' </summary>
    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        'Hide Form
        Me.Hide()
    End Sub

End Class
