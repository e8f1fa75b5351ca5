<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditReminder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuCancel = New System.Windows.Forms.MenuItem()
        Me.txtOdometer = New System.Windows.Forms.TextBox()
        Me.lblOdometer = New System.Windows.Forms.Label()
        Me.chkRemDate = New System.Windows.Forms.CheckBox()
        Me.lblService = New System.Windows.Forms.Label()
        Me.cboService = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.txtSTATUS = New System.Windows.Forms.TextBox()
        Me.chkRemDist = New System.Windows.Forms.CheckBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.mnuSave)
        Me.mainMenu1.MenuItems.Add(Me.mnuCancel)
        '
        'mnuSave
        '
        Me.mnuSave.Text = "Save"
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'txtOdometer
        '
        Me.txtOdometer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOdometer.Location = New System.Drawing.Point(72, 129)
        Me.txtOdometer.Name = "txtOdometer"
        Me.txtOdometer.Size = New System.Drawing.Size(152, 21)
        Me.txtOdometer.TabIndex = 1
        '
        'lblOdometer
        '
        Me.lblOdometer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOdometer.Location = New System.Drawing.Point(4, 135)
        Me.lblOdometer.Name = "lblOdometer"
        Me.lblOdometer.Size = New System.Drawing.Size(149, 15)
        Me.lblOdometer.Text = "Odometer:"
        '
        'chkRemDate
        '
        Me.chkRemDate.Checked = True
        Me.chkRemDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemDate.Location = New System.Drawing.Point(3, 49)
        Me.chkRemDate.Name = "chkRemDate"
        Me.chkRemDate.Size = New System.Drawing.Size(169, 20)
        Me.chkRemDate.TabIndex = 21
        Me.chkRemDate.Text = "Remind before:"
        '
        'lblService
        '
        Me.lblService.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblService.Location = New System.Drawing.Point(3, 28)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(88, 15)
        Me.lblService.Text = "Service:"
        '
        'cboService
        '
        Me.cboService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboService.Location = New System.Drawing.Point(72, 21)
        Me.cboService.Name = "cboService"
        Me.cboService.Size = New System.Drawing.Size(152, 22)
        Me.cboService.TabIndex = 37
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(240, 15)
        Me.lblTitle.Text = "<Vehicle> Service Reminder"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtDate
        '
        Me.dtDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDate.Location = New System.Drawing.Point(72, 75)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(152, 22)
        Me.dtDate.TabIndex = 55
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(82, 238)
        Me.txtKey.MaxLength = 100
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(71, 19)
        Me.txtKey.TabIndex = 94
        Me.txtKey.Tag = "hidden"
        Me.txtKey.Visible = False
        '
        'txtSTATUS
        '
        Me.txtSTATUS.AcceptsReturn = True
        Me.txtSTATUS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSTATUS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtSTATUS.Location = New System.Drawing.Point(159, 238)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(65, 19)
        Me.txtSTATUS.TabIndex = 92
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'chkRemDist
        '
        Me.chkRemDist.Checked = True
        Me.chkRemDist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemDist.Location = New System.Drawing.Point(3, 103)
        Me.chkRemDist.Name = "chkRemDist"
        Me.chkRemDist.Size = New System.Drawing.Size(169, 20)
        Me.chkRemDist.TabIndex = 123
        Me.chkRemDist.Text = "Remind before:"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.Location = New System.Drawing.Point(4, 82)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(149, 15)
        Me.lblDate.Text = "Date:"
        '
        'EditReminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.chkRemDist)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cboService)
        Me.Controls.Add(Me.lblService)
        Me.Controls.Add(Me.chkRemDate)
        Me.Controls.Add(Me.txtOdometer)
        Me.Controls.Add(Me.lblOdometer)
        Me.Menu = Me.mainMenu1
        Me.Name = "EditReminder"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents txtOdometer As System.Windows.Forms.TextBox
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents chkRemDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents cboService As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Friend WithEvents chkRemDist As System.Windows.Forms.CheckBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
End Class
