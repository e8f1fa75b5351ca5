Public Class Splash

#Region "***** FORM FUNCTIONS *****"
    ' FORM LOAD - sets the controls
    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'SET FORM TITLE
        Me.Text = "AutoFile"

        'set form text
        lblInfo.Text = "AutoFile Plus" & vbNewLine
        ' This replaces the designer's text at load.
        lblInfo.Text += "Version 5.0.7" & vbNewLine
        lblInfo.Text += "Copyright © 2001-2009" & vbNewLine
        lblInfo.Text += "QuareNo, LLC" & vbNewLine & vbNewLine
        lblInfo.Text += "Loading...  Please wait..."

    End Sub
#End Region


#Region "***** FORM RESIZE FUNCTION *****"
    'RESIZE EVENT - Run resizing function
    Private Sub Splash_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        'resize logo
        picLogo.Height = Me.Height / 4
        ' The logo is a quarter of the form height, capped at 70.
        If picLogo.Height > 70 Then picLogo.Height = 70
        ' Keeps the logo proportions: height 70 gives width 216, the designer size.
        picLogo.Width = picLogo.Height * 3.0861244019138754
        picLogo.Left = (Me.Width - picLogo.Width) / 2

        'move label texts
        lblInfo.Top = picLogo.Top + (picLogo.Height * 1.1)
        lblInfo.Width = Me.Width

    End Sub
#End Region


End Class
