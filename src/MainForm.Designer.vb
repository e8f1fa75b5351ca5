<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuFuel = New System.Windows.Forms.MenuItem()
        Me.mnuTrips = New System.Windows.Forms.MenuItem()
        Me.mnuService = New System.Windows.Forms.MenuItem()
        Me.mnuReminders = New System.Windows.Forms.MenuItem()
        Me.mnuMemo = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuMasterVehicle = New System.Windows.Forms.MenuItem()
        Me.mnuMasterOil = New System.Windows.Forms.MenuItem()
        Me.mnuMasterFuel = New System.Windows.Forms.MenuItem()
        Me.mnuMasterVendor = New System.Windows.Forms.MenuItem()
        Me.mnuMasterPayment = New System.Windows.Forms.MenuItem()
        Me.mnuMasterCategory = New System.Windows.Forms.MenuItem()
        Me.mnuMasterFor = New System.Windows.Forms.MenuItem()
        Me.mnuMasterDestination = New System.Windows.Forms.MenuItem()
        Me.mnuMasterWhy = New System.Windows.Forms.MenuItem()
        Me.mnuMasterService = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboVehicles = New System.Windows.Forms.ComboBox()
        Me.btnFuel = New System.Windows.Forms.Button()
        Me.btnTrips = New System.Windows.Forms.Button()
        Me.btnService = New System.Windows.Forms.Button()
        Me.btnReminders = New System.Windows.Forms.Button()
        Me.btnMemo = New System.Windows.Forms.Button()
        Me.lstKeys = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = " "
        '
        'MenuItem2
        '
        Me.MenuItem2.MenuItems.Add(Me.mnuFuel)
        Me.MenuItem2.MenuItems.Add(Me.mnuTrips)
        Me.MenuItem2.MenuItems.Add(Me.mnuService)
        Me.MenuItem2.MenuItems.Add(Me.mnuReminders)
        Me.MenuItem2.MenuItems.Add(Me.mnuMemo)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem11)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem2.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem2.MenuItems.Add(Me.mnuExit)
        Me.MenuItem2.Text = "Actions..."
        '
        'mnuFuel
        '
        Me.mnuFuel.Text = "&FUEL"
        '
        'mnuTrips
        '
        Me.mnuTrips.Text = "&TRIPS"
        '
        'mnuService
        '
        Me.mnuService.Text = "&SERVICE"
        '
        'mnuReminders
        '
        Me.mnuReminders.Text = "&REMINDERS"
        '
        'mnuMemo
        '
        Me.mnuMemo.Text = "&MEMO"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterVehicle)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterOil)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterFuel)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterVendor)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterPayment)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterCategory)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterFor)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterDestination)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterWhy)
        Me.MenuItem3.MenuItems.Add(Me.mnuMasterService)
        Me.MenuItem3.Text = "&Edit Master Lists..."
        '
        'mnuMasterVehicle
        '
        Me.mnuMasterVehicle.Text = "Vehicles"
        '
        'mnuMasterOil
        '
        Me.mnuMasterOil.Text = "Oil Grade"
        '
        'mnuMasterFuel
        '
        Me.mnuMasterFuel.Text = "Fuel Grade"
        '
        'mnuMasterVendor
        '
        Me.mnuMasterVendor.Text = "Vendor"
        '
        'mnuMasterPayment
        '
        Me.mnuMasterPayment.Text = "Payment Type"
        '
        'mnuMasterCategory
        '
        Me.mnuMasterCategory.Text = "Category"
        '
        'mnuMasterFor
        '
        Me.mnuMasterFor.Text = "For"
        '
        'mnuMasterDestination
        '
        Me.mnuMasterDestination.Text = "Destination"
        '
        'mnuMasterWhy
        '
        Me.mnuMasterWhy.Text = "Why"
        '
        'mnuMasterService
        '
        Me.mnuMasterService.Text = "Services"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "A&bout AutoFile"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "E&xit AutoFile"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 20)
        Me.Label1.Text = "Current Vehicle:"
        '
        'cboVehicles
        '
        Me.cboVehicles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboVehicles.Location = New System.Drawing.Point(3, 28)
        Me.cboVehicles.Name = "cboVehicles"
        Me.cboVehicles.Size = New System.Drawing.Size(234, 22)
        Me.cboVehicles.TabIndex = 1
        '
        'btnFuel
        '
        Me.btnFuel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFuel.Location = New System.Drawing.Point(48, 66)
        Me.btnFuel.Name = "btnFuel"
        Me.btnFuel.Size = New System.Drawing.Size(144, 25)
        Me.btnFuel.TabIndex = 2
        Me.btnFuel.Text = "FUEL"
        '
        'btnTrips
        '
        Me.btnTrips.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTrips.Location = New System.Drawing.Point(48, 97)
        Me.btnTrips.Name = "btnTrips"
        Me.btnTrips.Size = New System.Drawing.Size(144, 25)
        Me.btnTrips.TabIndex = 3
        Me.btnTrips.Text = "TRIPS"
        '
        'btnService
        '
        Me.btnService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnService.Location = New System.Drawing.Point(48, 128)
        Me.btnService.Name = "btnService"
        Me.btnService.Size = New System.Drawing.Size(144, 25)
        Me.btnService.TabIndex = 4
        Me.btnService.Text = "SERVICE"
        '
        'btnReminders
        '
        Me.btnReminders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReminders.Location = New System.Drawing.Point(48, 159)
        Me.btnReminders.Name = "btnReminders"
        Me.btnReminders.Size = New System.Drawing.Size(144, 25)
        Me.btnReminders.TabIndex = 5
        Me.btnReminders.Text = "REMINDERS"
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMemo.Location = New System.Drawing.Point(48, 190)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(144, 25)
        Me.btnMemo.TabIndex = 6
        Me.btnMemo.Text = "MEMO"
        '
        'lstKeys
        '
        Me.lstKeys.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lstKeys.Location = New System.Drawing.Point(137, 3)
        Me.lstKeys.Name = "lstKeys"
        Me.lstKeys.Size = New System.Drawing.Size(100, 58)
        Me.lstKeys.TabIndex = 7
        Me.lstKeys.TabStop = False
        Me.lstKeys.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMemo)
        Me.Controls.Add(Me.btnReminders)
        Me.Controls.Add(Me.btnService)
        Me.Controls.Add(Me.btnTrips)
        Me.Controls.Add(Me.btnFuel)
        Me.Controls.Add(Me.cboVehicles)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstKeys)
        Me.Menu = Me.MainMenu1
        Me.Name = "MainForm"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboVehicles As System.Windows.Forms.ComboBox
    Friend WithEvents btnFuel As System.Windows.Forms.Button
    Friend WithEvents btnTrips As System.Windows.Forms.Button
    Friend WithEvents btnService As System.Windows.Forms.Button
    Friend WithEvents btnReminders As System.Windows.Forms.Button
    Friend WithEvents btnMemo As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFuel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTrips As System.Windows.Forms.MenuItem
    Friend WithEvents mnuService As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReminders As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMemo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents lstKeys As System.Windows.Forms.ListBox
    Friend WithEvents mnuMasterWhy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterFor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterCategory As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterVehicle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterOil As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterFuel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterVendor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterPayment As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterDestination As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMasterService As System.Windows.Forms.MenuItem
End Class
