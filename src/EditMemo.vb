' Edits one memo's title, status and text in a form kept as a single shared instance. Instance
' creates the form on first use and scrolls it to the top. The Save menu checks the title, adds or
' updates the memo through save_memo, and hides the form. Cancel just hides it.
Option Explicit On 
Imports System.Data.SqlServerCe

Public Class EditMemo

    Private Shared EditMemoRef As EditMemo

    Public Shared Function Instance() As EditMemo

Cursor.Current = Cursors.WaitCursor
        If EditMemoRef Is Nothing Then
            EditMemoRef = New EditMemo()
        End If
        EditMemoRef.AutoScrollPosition = New System.Drawing.Point(0, 0)
        Cursor.Current = Cursors.Default

        Return EditMemoRef
    End Function


    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

    End Sub

    Private Sub EditMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region "Save"

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        Dim status As Int16
        Dim id As String
        Dim memo As String
        Dim keyValue As String

        If txtTitle.Text = "" Then

            MsgBox("The title field cannot be blank." & vbCrLf & vbCrLf & "Please enter a title.")
            txtTitle.Focus()
            Exit Sub
        Else

            Cursor.Current = Cursors.WaitCursor

            'take the values in the screen fields and do something with them below:
            status = CShort(txtSTATUS.Text)

            id = txtTitle.Text

            memo = txtMemo.Text

            keyValue = txtKey.Text

            ' The title is the record key, so renaming an existing memo deletes the record under
            ' the old key and re-adds it under the new title.
            If modeFlag <> "Add" And keyValue <> id Then

                delete_record(keyValue, "AutoFileMemo")

                modeFlag = "Add"

            End If

            If modeFlag = "Add" Then

                status = 8

                save_memo("add", status, id, memo)

            Else

                ' Updates keep status 8 or 2; any other value, such as 1, becomes 4.
                If status <> 8 And status <> 2 Then
                    status = 4
                End If

                save_memo("update", status, id, memo)

            End If

            MyViewer.Hide()

            Cursor.Current = Cursors.Default

            ' A renamed memo reaches here with modeFlag set to Add, so the memo list is reloaded.
            If modeFlag = "Edit" Then
                ' don't reload the memo list, just close the window
            Else
                load_memo_list()
            End If

            Me.Hide()

        End If

    End Sub

#End Region

    Private Sub mnuCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCancel.Click

        Me.Hide()

    End Sub


End Class
