' Form for adding or editing one service row in the AutoFileSTyp table, reached through a single
' shared instance. Saving requires a non-blank service name that no row outside REC_STATUS 2
' already uses, then writes the row through add_to_master_list. A rename that changes the key
' deletes the old row and inserts the new name as an added row. Afterwards the services and the
' master list are reloaded and the form is hidden.
Imports System.Data.SqlServerCe


Public Class MasterService

    Private Shared currentInstance As MasterService
    ''' <summary>
    ''' Creates the form on first use and returns the same instance afterwards; each call scrolls it
    ''' back to the top.
    ''' </summary>
    Public Shared Function Instance() As MasterService
        Cursor.Current = Cursors.WaitCursor
        If currentInstance Is Nothing Then currentInstance = New MasterService
        currentInstance.AutoScrollPosition = New Point(0, 0)
        Cursor.Current = Cursors.Default
        Return currentInstance
    End Function

    Private Sub MasterService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The label shows the unit in use, which also decides the conversion applied to the
        ' distance on save.
        Me.chkRepeatDist.Text = "Repeat every (" & units_distance & "):"
    End Sub

    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.Hide()
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Try
            Dim distanceValue As String
            Dim status As Short
            Dim strTable As String


            If txtMaster.Text = "" Then
                MsgBox("The Service cannot be blank.")
                txtMaster.Focus()
                Exit Sub
            End If

            'validate for duplicate service name
            strTable = "AutoFileSTyp"
            ' A key differing from CreateKey of the current name means the edit renamed the
            ' service.
            If modeFlag = "Add" Or Not txtKey.Text = CreateKey(txtMaster.Text) Then
                Dim cmd1 As New SqlCeCommand
                cmd1.Connection = conn
                ' Rows with REC_STATUS 2 are not counted as duplicates. The check runs for a new
                ' service and for a rename that changes the key.
                cmd1.CommandText = "SELECT [Service] FROM " & strTable & " WHERE REC_STATUS <> 2 AND [Service]=@service"
                cmd1.Parameters.Add(New SqlCeParameter("@service", txtMaster.Text))
                Dim rs1 As SqlCeDataReader = cmd1.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Insensitive)
                If rs1.HasRows Then
                    rs1.Close()
                    MsgBox("This service is a duplicate. Please enter a unique service name.")
                    txtMaster.Focus()
                    Exit Sub
                Else
                    rs1.Close()
                End If
            End If

            status = txtSTATUS.Text
            ' Once the old row is deleted, setting modeFlag to Add sends the renamed service down
            ' the insert path below.
            If Not modeFlag = "Add" And Not txtKey.Text = CreateKey(txtMaster.Text) Then
                delete_record(txtKey.Text, strTable)
                modeFlag = "Add"
            End If

            distanceValue = txtDistance.Text
            ' An empty distance box is saved as 0, which stays 0 after any unit conversion.
            If distanceValue = "" Then
                distanceValue = "0"
            End If
            If units_distance = "km" Then
                ' Kilometre entries are divided by m2km, so the stored distance is never in km.
                distanceValue = Val(distanceValue) / m2km
            End If

            'save transaction
            If modeFlag = "Add" Or txtKey.Text = "" Then 'if adding a transaction
                ' New rows always get status 8, whatever txtSTATUS held.
                status = 8
                add_to_master_list(strTable, "add", status, txtMaster.Text, Format$(chkRepeatDist.CheckState, ""), _
                                   distanceValue, Format$(chkRepeatTime.CheckState, ""), _
                                   txtTime.Text, cboTime.Text, cboRepeatFrom.Text, txtNotes.Text, "", "", "", "", "")
            Else 'if updating a transaction
                ' Updates keep status 8 or 2; every other status becomes 4.
                If Not status = 8 And Not status = 2 Then
                    status = 4
                End If
                add_to_master_list(strTable, "update", status, txtMaster.Text, Format$(chkRepeatDist.CheckState, ""), _
                                   distanceValue, Format$(chkRepeatTime.CheckState, ""), _
                                   txtTime.Text, cboTime.Text, cboRepeatFrom.Text, txtNotes.Text, "", "", "", "", "")
            End If
            load_services()
        Catch exp As Exception
            ShowError(exp)
        End Try
        ' A blank or duplicate name leaves by Exit Sub above, so the form stays open to correct it.
        show_master_list(MyMasterList.Tag.ToString)
        Me.Hide()

    End Sub

    Private Sub txtMaster_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaster.GotFocus
        Me.AutoScrollPosition = New Point(0, 0)
    End Sub
End Class
