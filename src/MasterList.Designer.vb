<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MasterList))
        Me.MenuMaster = New System.Windows.Forms.MainMenu
        Me.MenuBack = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuAdd = New System.Windows.Forms.MenuItem
        Me.MenuEdit = New System.Windows.Forms.MenuItem
        Me.MenuDelete = New System.Windows.Forms.MenuItem
        Me.c1GridMaster = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SuspendLayout()
        '
        'MenuMaster
        '
        Me.MenuMaster.MenuItems.Add(Me.MenuBack)
        Me.MenuMaster.MenuItems.Add(Me.MenuItem2)
        '
        'MenuBack
        '
        Me.MenuBack.Text = "Back"
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.MenuAdd)
        Me.MenuItem2.MenuItems.Add(Me.MenuEdit)
        Me.MenuItem2.MenuItems.Add(Me.MenuDelete)
        Me.MenuItem2.Text = "Actions..."
        '
        'MenuAdd
        '
        Me.MenuAdd.Text = "Add Item"
        '
        'MenuEdit
        '
        Me.MenuEdit.Text = "Edit Item"
        '
        'MenuDelete
        '
        Me.MenuDelete.Text = "Delete Item"
        '
        'c1GridMaster
        '
        Me.c1GridMaster.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.c1GridMaster.AllowEditing = False
        Me.c1GridMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.c1GridMaster.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.c1GridMaster.Cols.Count = 2
        Me.c1GridMaster.Cols.Fixed = 0
        Me.c1GridMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c1GridMaster.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.c1GridMaster.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.c1GridMaster.Location = New System.Drawing.Point(0, 0)
        Me.c1GridMaster.Name = "c1GridMaster"
        Me.c1GridMaster.Rows.Count = 1
        Me.c1GridMaster.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.c1GridMaster.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.c1GridMaster.Size = New System.Drawing.Size(176, 180)
        Me.c1GridMaster.StyleInfo = resources.GetString("c1GridMaster.StyleInfo")
        Me.c1GridMaster.SupportInfo = "owBKAfcAjgHIAJ4BdAAuAQ0BQgHYAMAASQH0AAsBbAEAAWwBxQCPAEUAqQBPAMwAkQBeAP8ALAEDAWAA"
        Me.c1GridMaster.TabIndex = 4
        '
        'MasterList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(176, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.c1GridMaster)
        Me.Menu = Me.MenuMaster
        Me.Name = "MasterList"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Private MenuMaster As System.Windows.Forms.MainMenu
    Friend WithEvents MenuBack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents c1GridMaster As C1.Win.C1FlexGrid.C1FlexGrid

End Class
