''' <summary>
''' Shows the trial end date and owner name. Register checks the entered code, and Skip only hides
''' the screen.
''' </summary>
Public Class Register

#Region "***** MENU CLICK EVENTS *****"
    'CLICK EVENT - MENU - Skip Registration
    Private Sub MenuSkip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSkip.Click
        'close this screen
        Me.Hide()
    End Sub

    'CLICK EVENT - MENU - Validate Registration Number and Save
    Private Sub MenuRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuRegister.Click

        Dim strName As String
        Dim strCode As String
        ' Holds the current key while codeKey is lowered for the older-version checks, and
        ' restores it afterwards.
        Dim tempKey As Integer

        Try

            'initialize data
            strName = get_owner_name()
            ' The designer limits this box to 5 characters.
            strCode = txtCode.Text

            'check registration code with current key
            check_reg_code(strName, strCode)

            'either already registered or code failed, test with previous versions key
            If registered = True Then

                'save code
                save_reg_code(strName, strCode, "AutoFileReg")

                'set registered code so it doesn't show up again
                regCode = strCode

                'notify user that registraion is complete
                MsgBox("Thank you for registering!", , "Registration Complete")

                ' Leaves with registered still True. The expiry check, codeKey restore and reset
                ' below are skipped, but Finally still hides the screen.
                Exit Try
            Else
                'check if codeKey is a new version
                tempKey = codeKey
                ' check_reg_code reads codeKey itself, so the key is swapped in place: a current
                ' key of 100 tries 95 here and 90 below.
                codeKey = codeKey - 5

                'check registration code with current key
                check_reg_code(strName, strCode)
                ' A match on a lowered key is not saved, and registered is reset to False further
                ' down.
                If registered Then

                    'notify user that the code was for an older version
                    MsgBox("This code is for an older version." & vbNewLine & vbNewLine & _
                    "Please upgrade at quareno.com.", , "Registration Code Error")
                Else

                    'check if codeKey is an older version
                    codeKey = tempKey - 10

                    'check registration code with current key
                    check_reg_code(strName, strCode)

                    'check if either upgrade or original
                    If registered Then

                        'notify user that the code was for an older version
                        MsgBox("This code is for an older version." & vbNewLine & vbNewLine & _
                        "Please upgrade at quareno.com.", , "Registration Code Error")
                    Else
                        'notify user that registration failed
                        MsgBox("The Owner Name and Registration Code did not match." & vbNewLine & vbNewLine & _
                        "Please try restarting AutoFile and entering the information again." & vbNewLine & vbNewLine & _
                        "If you continue to have problems, please contact support.", , "Registration Code Error")
                    End If
                End If
            End If

            'check if trial period expired
            If expired = True Then

                'close application
                Application.Exit()

            End If

            'set back to current version
            codeKey = tempKey

            'make sure registered value is set to false
            registered = False

        Catch ex As Exception

            'go to error handler
            ShowError(ex)

        Finally

            'close this screen
            Me.Hide()

        End Try

    End Sub
#End Region


#Region "***** FORM RESIZE FUNCTION *****"
    ' RESIZE EVENT - sets the title, trial information and owner name
    Private Sub Screen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' fExpDate is read by position as mm/dd/yyyy, so "03/15/2009" gives month 3, day 15, year
        ' 2009. A shorter or non-numeric string throws and goes to ShowError.
        Dim dtmExpDate As DateTime

        ' This runs on every resize, so the expiry check and label text are redone each time.
        Try

            'SET FORM TITLE
            Me.Text = "AutoFile"

            '******************************************************************
            'Check registration
            '******************************************************************

            'check if trial period expired
            check_exp_date()

            'check if trial period expired
            If expired = True Then
                ' With Skip disabled, only Register can close the screen, and it exits the app
                ' when the trial has expired unless the code was accepted.
                MenuSkip.Enabled = False
            End If

            'set move from random string into the expire date
            dtmExpDate = New DateTime(CType(fExpDate.Substring(6, 4), Integer), _
                CType(fExpDate.Substring(0, 2), Integer), _
                CType(fExpDate.Substring(3, 2), Integer))

            'set the information display label
            lblInfo.Text = "UNREGISTERED: You may use this trial version for 14 days. " & _
                "This trial expires on " & _
                Format(dtmExpDate, "MMMM d") & ". "
            lblInfo.Text += "To purchase, go to www.quareno.com"

            'set owner name on registration screen
            lblUser.Text = get_owner_name()

        Catch ex As Exception

            'go to error handler
            ShowError(ex)

        End Try

    End Sub
#End Region


End Class
