''' <summary>
''' Fills an info label on load with product text, the owner name and registration status; arrow
''' keys jump the scroll, and resizing rescales the centered logo above the label.
''' </summary>
Public Class About

    Private Sub MenuBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBack.Click
        ' Hides instead of closing, so the form instance stays in place.
        Me.Hide()
    End Sub

    Private Sub About_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Down Then
            Me.AutoScrollPosition = New Point(0, Me.Height)
        ElseIf e.KeyCode = Keys.Up Then
            Me.AutoScrollPosition = New Point(0, 0)
        End If
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "AutoFile"
        lblInfo.Text = "AutoFile Plus" & vbCrLf
        lblInfo.Text &= "Version 5.0.7" & vbCrLf
        lblInfo.Text &= "Copyright © 2001-2009" & vbCrLf
        lblInfo.Text &= "QuareNo, LLC" & vbCrLf & vbCrLf
        lblInfo.Text &= "User: " & get_owner_name() & vbCrLf
        If registered = True Then
            lblInfo.Text &= "Code: " & regCode
        Else
            lblInfo.Text &= "UNREGISTERED"
        End If
    End Sub

    Private Sub About_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error while resizing is skipped and the next line runs.
        On Error Resume Next
        picLogo.Height = Me.Height / 4
        ' Logo height is a quarter of the form height, capped at 70; e.g. a form height of 400
        ' gives 70 and a width of about 216.
        If picLogo.Height > 70 Then picLogo.Height = 70
        picLogo.Width = picLogo.Height * 3.0861244019138754
        picLogo.Left = (Me.Width - picLogo.Width) / 2
        ' The label starts one tenth of the logo height below the logo's bottom edge.
        lblInfo.Top = picLogo.Top + (picLogo.Height * 1.1)
        lblInfo.Width = Me.Width
    End Sub
End Class
