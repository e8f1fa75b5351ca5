' Edits one entry of a master list whose table is picked from the list form's Tag, saves it
' through add_to_master_list, then reloads and redisplays that list. Save rejects a blank name or
' a key clash, turns a rename into a delete plus add, and sets the record's status code before
' writing. Cancel only hides the form and writes nothing.
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Public Class MasterEdit

    Private Sub MenuCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuCancel.Click
        Me.Hide()
    End Sub

    Private Sub MenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSave.Click
        Try
            Dim status As Int16
            Dim strTable As String
            If txtMaster.Text = "" Then
                MsgBox("The first field cannot be blank.")
                txtMaster.Focus()
                Exit Sub
            End If
            ' The list form's Tag names the list being edited; get_table maps it to the table used
            ' for the duplicate check, the write and the reload choice below.
            strTable = get_table(MyMasterList.Tag.ToString)
            ' A new item, or a renamed one whose key changes, must not take a key already in use.
            If modeFlag = "Add" Or txtKey.Text <> CreateKey(txtMaster.Text) Then
                Dim sel As New SqlCeCommand()
                sel.Connection = conn
                ' Rows with REC_STATUS 2 are skipped, so their keys can be taken again.
                sel.CommandText = ("SELECT [Key] FROM " & strTable & " WHERE REC_STATUS <> 2 AND [Key]=@Key")
                sel.Parameters.AddWithValue("@Key", CreateKey(txtMaster.Text))
                Dim rdr As SqlCeDataReader = sel.ExecuteResultSet(ResultSetOptions.Scrollable Or ResultSetOptions.Insensitive)
                If rdr.HasRows = True Then
                    rdr.Close()
                    MsgBox("This item is a duplicate. Please enter a unique item name.")
                    txtMaster.Focus()
                    Exit Sub
                End If
                rdr.Close()
            End If
            ' txtSTATUS must hold a number; otherwise CShort throws and the catch reports it.
            status = CShort(txtSTATUS.Text)
            ' The key comes from the name, so a renamed entry with a new key cannot be updated in
            ' place: the row under the old key is deleted and the entry is saved as new.
            If (modeFlag <> "Add") And (txtKey.Text <> CreateKey(txtMaster.Text)) Then
                delete_record(txtKey.Text, strTable) 'delete old record
                modeFlag = "Add" 'becomes a new record to be added 
            End If
            If modeFlag = "Add" Or txtKey.Text = "" Then
                ' New entries get status 8, whatever txtSTATUS held.
                status = 8
                add_to_master_list(strTable, "add", status, AutoFileModule.MyMasterEdit.txtMaster.Text, AutoFileModule.MyMasterEdit.txtPhone.Text, AutoFileModule.MyMasterEdit.txtAddress.Text, AutoFileModule.MyMasterEdit.txtNotes.Text, "", "", "", "", "", "", "", "", "") 'new record
            Else
                ' An existing record keeps status 8 or 2; any other value, for example 0, becomes
                ' 4.
                If (status <> 8) And (status <> 2) Then status = 4
                add_to_master_list(strTable, "update", status, AutoFileModule.MyMasterEdit.txtMaster.Text, AutoFileModule.MyMasterEdit.txtPhone.Text, AutoFileModule.MyMasterEdit.txtAddress.Text, AutoFileModule.MyMasterEdit.txtNotes.Text, "", "", "", "", "", "", "", "", "")
            End If
            ' Only the eight tables named here are reloaded; any other table is written but its
            ' list is not refreshed.
            Select Case strTable
                Case "AutoFileOil"
                    load_oil()
                Case "AutoFileFTyp"
                    load_fuel()
                Case "AutoFilePmt"
                    load_pmt()
                Case "AutoFileCat"
                    load_cat()
                Case "AutoFileWhy"
                    load_why()
                Case "AutoFileVend"
                    load_vendor()
                Case "AutoFileFor"
                    load_for()
                Case "AutoFileDest"
                    load_dest()
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
        ' A blank or duplicate name leaves by Exit Sub above, so the form stays open to correct it.
        show_master_list(MyMasterList.Tag.ToString)
        Me.Hide()
    End Sub

    Private Sub txtMaster_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaster.GotFocus
        Me.AutoScrollPosition = New System.Drawing.Point(0, 0) 'reset view to top
    End Sub

End Class
