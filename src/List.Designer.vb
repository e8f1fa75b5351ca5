<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class List
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(List))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuBack = New System.Windows.Forms.MenuItem
        Me.mnuActions = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuAdd = New System.Windows.Forms.MenuItem
        Me.c1GridMain = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblTitle = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuBack)
        Me.mainMenu1.MenuItems.Add(Me.mnuActions)
        '
        'mnuBack
        '
        Me.mnuBack.Text = "Back"
        '
        'mnuActions
        '
        Me.mnuActions.MenuItems.Add(Me.mnuView)
        Me.mnuActions.MenuItems.Add(Me.mnuAdd)
        Me.mnuActions.Text = "Actions..."
        '
        'mnuView
        '
        Me.mnuView.Text = "View Selected"
        '
        'mnuAdd
        '
        Me.mnuAdd.Text = "Add New"
        '
        'c1GridMain
        '
        Me.c1GridMain.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.c1GridMain.AllowEditing = False
        Me.c1GridMain.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.c1GridMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c1GridMain.AutoResize = False
        Me.c1GridMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.c1GridMain.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.c1GridMain.Cols.Count = 3
        Me.c1GridMain.Cols.Fixed = 0
        Me.c1GridMain.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.c1GridMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.c1GridMain.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.c1GridMain.Location = New System.Drawing.Point(0, 18)
        Me.c1GridMain.Name = "c1GridMain"
        Me.c1GridMain.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.c1GridMain.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1GridMain.ShowSort = False
        Me.c1GridMain.Size = New System.Drawing.Size(240, 250)
        Me.c1GridMain.StyleInfo = resources.GetString("c1GridMain.StyleInfo")
        Me.c1GridMain.SupportInfo = "5ADBAPsAAQHoAOYA+wDqAAABnwAbAQcB+wAjAScB5QDYAEoA3QDqANgApQBXAOAAVAC/AGwA2wC+AA=" & _
            "="
        Me.c1GridMain.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(240, 15)
        Me.lblTitle.Text = "<Vehicle> Fuel Record"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.c1GridMain)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "List"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuActions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBack As System.Windows.Forms.MenuItem
    Friend WithEvents c1GridMain As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
End Class
