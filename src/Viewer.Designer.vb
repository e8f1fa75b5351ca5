<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Viewer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuBack = New System.Windows.Forms.MenuItem()
        Me.MenuActions = New System.Windows.Forms.MenuItem()
        Me.MenuDelete = New System.Windows.Forms.MenuItem()
        Me.MenuEdit = New System.Windows.Forms.MenuItem()
        Me.txtViewer = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuBack)
        Me.MainMenu1.MenuItems.Add(Me.MenuActions)
        '
        'MenuBack
        '
        Me.MenuBack.Text = "Back"
        '
        'MenuActions
        '
        Me.MenuActions.MenuItems.Add(Me.MenuEdit)
        Me.MenuActions.MenuItems.Add(Me.MenuDelete)
        Me.MenuActions.Text = "Actions..."
        '
        'MenuDelete
        '
        Me.MenuDelete.Text = "Delete Record"
        '
        'MenuEdit
        '
        Me.MenuEdit.Text = "Edit Record"
        '
        'txtViewer
        '
        Me.txtViewer.AcceptsReturn = True
        Me.txtViewer.AcceptsTab = True
        Me.txtViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtViewer.Location = New System.Drawing.Point(0, 0)
        Me.txtViewer.Multiline = True
        Me.txtViewer.Name = "txtViewer"
        Me.txtViewer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtViewer.Size = New System.Drawing.Size(240, 268)
        Me.txtViewer.TabIndex = 0
        Me.txtViewer.Text = "txtViewer"
        '
        'Viewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtViewer)
        Me.Menu = Me.MainMenu1
        Me.Name = "Viewer"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuActions As System.Windows.Forms.MenuItem
    Friend WithEvents txtViewer As System.Windows.Forms.TextBox
    Friend WithEvents MenuBack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDelete As System.Windows.Forms.MenuItem

End Class
