<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFuel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuCancel = New System.Windows.Forms.MenuItem()
        Me.txtOdometer = New System.Windows.Forms.TextBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblTrip = New System.Windows.Forms.Label()
        Me.lblOdometer = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtTrip = New System.Windows.Forms.TextBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.chkFillup = New System.Windows.Forms.CheckBox()
        Me.txtCost = New System.Windows.Forms.TextBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.txtCostQty = New System.Windows.Forms.TextBox()
        Me.lblCostQty = New System.Windows.Forms.Label()
        Me.lblEconomy = New System.Windows.Forms.Label()
        Me.txtComputer = New System.Windows.Forms.TextBox()
        Me.lblComputer = New System.Windows.Forms.Label()
        Me.lblGrade = New System.Windows.Forms.Label()
        Me.cboGrade = New System.Windows.Forms.ComboBox()
        Me.cboVendor = New System.Windows.Forms.ComboBox()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.cboPmtType = New System.Windows.Forms.ComboBox()
        Me.lblPmtType = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cboFor = New System.Windows.Forms.ComboBox()
        Me.lblFor = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.txtFillup = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.txtSTATUS = New System.Windows.Forms.TextBox()
        Me.txtEcon = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.mnuSave)
        Me.MainMenu1.MenuItems.Add(Me.mnuCancel)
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
        Me.txtOdometer.Location = New System.Drawing.Point(72, 49)
        Me.txtOdometer.Name = "txtOdometer"
        Me.txtOdometer.Size = New System.Drawing.Size(126, 21)
        Me.txtOdometer.TabIndex = 1
        '
        'lblQty
        '
        Me.lblQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblQty.Location = New System.Drawing.Point(3, 109)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(88, 15)
        Me.lblQty.Text = "Qty:"
        '
        'lblTrip
        '
        Me.lblTrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTrip.Location = New System.Drawing.Point(3, 82)
        Me.lblTrip.Name = "lblTrip"
        Me.lblTrip.Size = New System.Drawing.Size(149, 15)
        Me.lblTrip.Text = "Trip:"
        '
        'lblOdometer
        '
        Me.lblOdometer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOdometer.Location = New System.Drawing.Point(3, 55)
        Me.lblOdometer.Name = "lblOdometer"
        Me.lblOdometer.Size = New System.Drawing.Size(149, 15)
        Me.lblOdometer.Text = "Odometer:"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.Location = New System.Drawing.Point(3, 28)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(70, 15)
        Me.lblDate.Text = "Date:"
        '
        'txtTrip
        '
        Me.txtTrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTrip.Location = New System.Drawing.Point(72, 76)
        Me.txtTrip.Name = "txtTrip"
        Me.txtTrip.Size = New System.Drawing.Size(126, 21)
        Me.txtTrip.TabIndex = 4
        '
        'txtQty
        '
        Me.txtQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQty.Location = New System.Drawing.Point(72, 103)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(126, 21)
        Me.txtQty.TabIndex = 20
        '
        'chkFillup
        '
        Me.chkFillup.Checked = True
        Me.chkFillup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFillup.Location = New System.Drawing.Point(72, 127)
        Me.chkFillup.Name = "chkFillup"
        Me.chkFillup.Size = New System.Drawing.Size(143, 20)
        Me.chkFillup.TabIndex = 21
        Me.chkFillup.Text = "Fillup"
        '
        'txtCost
        '
        Me.txtCost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCost.Location = New System.Drawing.Point(72, 153)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(128, 21)
        Me.txtCost.TabIndex = 23
        '
        'lblCost
        '
        Me.lblCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCost.Location = New System.Drawing.Point(3, 159)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(88, 15)
        Me.lblCost.Text = "Cost:"
        '
        'txtCostQty
        '
        Me.txtCostQty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCostQty.Location = New System.Drawing.Point(72, 180)
        Me.txtCostQty.Name = "txtCostQty"
        Me.txtCostQty.Size = New System.Drawing.Size(128, 21)
        Me.txtCostQty.TabIndex = 26
        '
        'lblCostQty
        '
        Me.lblCostQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCostQty.Location = New System.Drawing.Point(3, 186)
        Me.lblCostQty.Name = "lblCostQty"
        Me.lblCostQty.Size = New System.Drawing.Size(88, 15)
        Me.lblCostQty.Text = "Cost/Qty:"
        '
        'lblEconomy
        '
        Me.lblEconomy.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblEconomy.Location = New System.Drawing.Point(3, 213)
        Me.lblEconomy.Name = "lblEconomy"
        Me.lblEconomy.Size = New System.Drawing.Size(88, 15)
        Me.lblEconomy.Text = "Economy:"
        '
        'txtComputer
        '
        Me.txtComputer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComputer.Location = New System.Drawing.Point(72, 234)
        Me.txtComputer.Name = "txtComputer"
        Me.txtComputer.Size = New System.Drawing.Size(128, 21)
        Me.txtComputer.TabIndex = 32
        '
        'lblComputer
        '
        Me.lblComputer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblComputer.Location = New System.Drawing.Point(3, 240)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(88, 15)
        Me.lblComputer.Text = "Computer:"
        '
        'lblGrade
        '
        Me.lblGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblGrade.Location = New System.Drawing.Point(3, 267)
        Me.lblGrade.Name = "lblGrade"
        Me.lblGrade.Size = New System.Drawing.Size(88, 15)
        Me.lblGrade.Text = "Grade:"
        '
        'cboGrade
        '
        Me.cboGrade.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGrade.Location = New System.Drawing.Point(72, 261)
        Me.cboGrade.Name = "cboGrade"
        Me.cboGrade.Size = New System.Drawing.Size(126, 22)
        Me.cboGrade.TabIndex = 37
        '
        'cboVendor
        '
        Me.cboVendor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboVendor.Location = New System.Drawing.Point(72, 289)
        Me.cboVendor.Name = "cboVendor"
        Me.cboVendor.Size = New System.Drawing.Size(126, 22)
        Me.cboVendor.TabIndex = 39
        '
        'lblVendor
        '
        Me.lblVendor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendor.Location = New System.Drawing.Point(3, 295)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(88, 15)
        Me.lblVendor.Text = "Vendor:"
        '
        'cboPmtType
        '
        Me.cboPmtType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPmtType.Location = New System.Drawing.Point(72, 317)
        Me.cboPmtType.Name = "cboPmtType"
        Me.cboPmtType.Size = New System.Drawing.Size(126, 22)
        Me.cboPmtType.TabIndex = 42
        '
        'lblPmtType
        '
        Me.lblPmtType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPmtType.Location = New System.Drawing.Point(3, 324)
        Me.lblPmtType.Name = "lblPmtType"
        Me.lblPmtType.Size = New System.Drawing.Size(88, 15)
        Me.lblPmtType.Text = "Pmt Type:"
        '
        'cboCategory
        '
        Me.cboCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCategory.Location = New System.Drawing.Point(72, 345)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(126, 22)
        Me.cboCategory.TabIndex = 45
        '
        'lblCategory
        '
        Me.lblCategory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCategory.Location = New System.Drawing.Point(3, 351)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(88, 15)
        Me.lblCategory.Text = "Category:"
        '
        'cboFor
        '
        Me.cboFor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFor.Location = New System.Drawing.Point(72, 373)
        Me.cboFor.Name = "cboFor"
        Me.cboFor.Size = New System.Drawing.Size(126, 22)
        Me.cboFor.TabIndex = 48
        '
        'lblFor
        '
        Me.lblFor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFor.Location = New System.Drawing.Point(3, 379)
        Me.lblFor.Name = "lblFor"
        Me.lblFor.Size = New System.Drawing.Size(88, 15)
        Me.lblFor.Text = "For:"
        '
        'lblNotes
        '
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotes.Location = New System.Drawing.Point(3, 398)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(88, 15)
        Me.lblNotes.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(3, 416)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(195, 41)
        Me.txtNotes.TabIndex = 52
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Maroon
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(227, 15)
        Me.lblTitle.Text = "<Vehicle> Fuel Record"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtDate
        '
        Me.dtDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDate.Location = New System.Drawing.Point(72, 21)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(126, 22)
        Me.dtDate.TabIndex = 55
        '
        'txtFillup
        '
        Me.txtFillup.AcceptsReturn = True
        Me.txtFillup.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFillup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFillup.Location = New System.Drawing.Point(3, 128)
        Me.txtFillup.MaxLength = 200
        Me.txtFillup.Name = "txtFillup"
        Me.txtFillup.Size = New System.Drawing.Size(33, 19)
        Me.txtFillup.TabIndex = 91
        Me.txtFillup.Tag = "hidden"
        Me.txtFillup.Text = "1"
        Me.txtFillup.Visible = False
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(72, 391)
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
        Me.txtSTATUS.Location = New System.Drawing.Point(149, 391)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(68, 19)
        Me.txtSTATUS.TabIndex = 92
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'txtEcon
        '
        Me.txtEcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEcon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtEcon.Location = New System.Drawing.Point(72, 213)
        Me.txtEcon.Name = "txtEcon"
        Me.txtEcon.Size = New System.Drawing.Size(0, 15)
        '
        'EditFuel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtEcon)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.txtFillup)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.cboFor)
        Me.Controls.Add(Me.lblFor)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cboPmtType)
        Me.Controls.Add(Me.lblPmtType)
        Me.Controls.Add(Me.cboVendor)
        Me.Controls.Add(Me.lblVendor)
        Me.Controls.Add(Me.cboGrade)
        Me.Controls.Add(Me.lblGrade)
        Me.Controls.Add(Me.txtComputer)
        Me.Controls.Add(Me.lblComputer)
        Me.Controls.Add(Me.lblEconomy)
        Me.Controls.Add(Me.txtCostQty)
        Me.Controls.Add(Me.lblCostQty)
        Me.Controls.Add(Me.txtCost)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.chkFillup)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.txtTrip)
        Me.Controls.Add(Me.txtOdometer)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblTrip)
        Me.Controls.Add(Me.lblOdometer)
        Me.Controls.Add(Me.lblDate)
        Me.Menu = Me.MainMenu1
        Me.Name = "EditFuel"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents txtOdometer As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTrip As System.Windows.Forms.Label
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtTrip As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents chkFillup As System.Windows.Forms.CheckBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtCostQty As System.Windows.Forms.TextBox
    Friend WithEvents lblCostQty As System.Windows.Forms.Label
    Friend WithEvents lblEconomy As System.Windows.Forms.Label
    Friend WithEvents txtComputer As System.Windows.Forms.TextBox
    Friend WithEvents lblComputer As System.Windows.Forms.Label
    Friend WithEvents lblGrade As System.Windows.Forms.Label
    Friend WithEvents cboGrade As System.Windows.Forms.ComboBox
    Friend WithEvents cboVendor As System.Windows.Forms.ComboBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cboPmtType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPmtType As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cboFor As System.Windows.Forms.ComboBox
    Friend WithEvents lblFor As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Public WithEvents txtFillup As System.Windows.Forms.TextBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Friend WithEvents txtEcon As System.Windows.Forms.Label
    Private Shared m_EditFuel As EditFuel

End Class
