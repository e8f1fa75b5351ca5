Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditService
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Private components As System.ComponentModel.IContainer
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents txtOdometer As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents chkWarranty As System.Windows.Forms.CheckBox
    Friend WithEvents txtLabor As System.Windows.Forms.TextBox
    Friend WithEvents lblLabor As System.Windows.Forms.Label
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents txtParts As System.Windows.Forms.TextBox
    Friend WithEvents lblParts As System.Windows.Forms.Label
    Friend WithEvents lblGrade As System.Windows.Forms.Label
    Friend WithEvents cboService As System.Windows.Forms.ComboBox
    Friend WithEvents cboVendor As System.Windows.Forms.ComboBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cboPmtType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPmtType As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblFor As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Public WithEvents txtWarranty As System.Windows.Forms.TextBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.txtOdometer = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblOdometer = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.chkWarranty = New System.Windows.Forms.CheckBox
        Me.txtLabor = New System.Windows.Forms.TextBox
        Me.lblLabor = New System.Windows.Forms.Label
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.lblTax = New System.Windows.Forms.Label
        Me.txtParts = New System.Windows.Forms.TextBox
        Me.lblParts = New System.Windows.Forms.Label
        Me.lblGrade = New System.Windows.Forms.Label
        Me.cboService = New System.Windows.Forms.ComboBox
        Me.cboVendor = New System.Windows.Forms.ComboBox
        Me.lblVendor = New System.Windows.Forms.Label
        Me.cboPmtType = New System.Windows.Forms.ComboBox
        Me.lblPmtType = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lblFor = New System.Windows.Forms.Label
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dtDate = New System.Windows.Forms.DateTimePicker
        Me.txtWarranty = New System.Windows.Forms.TextBox
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.txtSTATUS = New System.Windows.Forms.TextBox
        Me.txtDesc = New System.Windows.Forms.TextBox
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
        Me.txtOdometer.Location = New System.Drawing.Point(72, 77)
        Me.txtOdometer.Name = "txtOdometer"
        Me.txtOdometer.Size = New System.Drawing.Size(113, 21)
        Me.txtOdometer.TabIndex = 1
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.Location = New System.Drawing.Point(3, 110)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(99, 15)
        Me.lblTotal.Text = "Total:"
        '
        'lblOdometer
        '
        Me.lblOdometer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOdometer.Location = New System.Drawing.Point(3, 83)
        Me.lblOdometer.Name = "lblOdometer"
        Me.lblOdometer.Size = New System.Drawing.Size(149, 15)
        Me.lblOdometer.Text = "Odometer:"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.Location = New System.Drawing.Point(3, 56)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(70, 15)
        Me.lblDate.Text = "Date:"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(72, 104)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(113, 21)
        Me.txtTotal.TabIndex = 20
        '
        'chkWarranty
        '
        Me.chkWarranty.Checked = True
        Me.chkWarranty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWarranty.Location = New System.Drawing.Point(72, 212)
        Me.chkWarranty.Name = "chkWarranty"
        Me.chkWarranty.Size = New System.Drawing.Size(136, 20)
        Me.chkWarranty.TabIndex = 21
        Me.chkWarranty.Text = "Warranty"
        '
        'txtLabor
        '
        Me.txtLabor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLabor.Location = New System.Drawing.Point(72, 158)
        Me.txtLabor.Name = "txtLabor"
        Me.txtLabor.Size = New System.Drawing.Size(113, 21)
        Me.txtLabor.TabIndex = 23
        '
        'lblLabor
        '
        Me.lblLabor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblLabor.Location = New System.Drawing.Point(3, 164)
        Me.lblLabor.Name = "lblLabor"
        Me.lblLabor.Size = New System.Drawing.Size(88, 15)
        Me.lblLabor.Text = "Labor:"
        '
        'txtTax
        '
        Me.txtTax.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTax.Location = New System.Drawing.Point(72, 185)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(113, 21)
        Me.txtTax.TabIndex = 26
        '
        'lblTax
        '
        Me.lblTax.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTax.Location = New System.Drawing.Point(3, 191)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(88, 15)
        Me.lblTax.Text = "Tax:"
        '
        'txtParts
        '
        Me.txtParts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtParts.Location = New System.Drawing.Point(72, 131)
        Me.txtParts.Name = "txtParts"
        Me.txtParts.Size = New System.Drawing.Size(113, 21)
        Me.txtParts.TabIndex = 32
        '
        'lblParts
        '
        Me.lblParts.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblParts.Location = New System.Drawing.Point(3, 137)
        Me.lblParts.Name = "lblParts"
        Me.lblParts.Size = New System.Drawing.Size(88, 15)
        Me.lblParts.Text = "Parts:"
        '
        'lblGrade
        '
        Me.lblGrade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblGrade.Location = New System.Drawing.Point(3, 28)
        Me.lblGrade.Name = "lblGrade"
        Me.lblGrade.Size = New System.Drawing.Size(88, 15)
        Me.lblGrade.Text = "Service:"
        '
        'cboService
        '
        Me.cboService.Location = New System.Drawing.Point(72, 21)
        Me.cboService.Name = "cboService"
        Me.cboService.Size = New System.Drawing.Size(152, 22)
        Me.cboService.TabIndex = 37
        '
        'cboVendor
        '
        Me.cboVendor.Location = New System.Drawing.Point(72, 238)
        Me.cboVendor.Name = "cboVendor"
        Me.cboVendor.Size = New System.Drawing.Size(152, 22)
        Me.cboVendor.TabIndex = 39
        '
        'lblVendor
        '
        Me.lblVendor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendor.Location = New System.Drawing.Point(3, 244)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(88, 15)
        Me.lblVendor.Text = "Vendor:"
        '
        'cboPmtType
        '
        Me.cboPmtType.Location = New System.Drawing.Point(72, 266)
        Me.cboPmtType.Name = "cboPmtType"
        Me.cboPmtType.Size = New System.Drawing.Size(152, 22)
        Me.cboPmtType.TabIndex = 42
        '
        'lblPmtType
        '
        Me.lblPmtType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPmtType.Location = New System.Drawing.Point(3, 273)
        Me.lblPmtType.Name = "lblPmtType"
        Me.lblPmtType.Size = New System.Drawing.Size(88, 15)
        Me.lblPmtType.Text = "Pmt Type:"
        '
        'cboCategory
        '
        Me.cboCategory.Location = New System.Drawing.Point(72, 294)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(152, 22)
        Me.cboCategory.TabIndex = 45
        '
        'lblCategory
        '
        Me.lblCategory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCategory.Location = New System.Drawing.Point(3, 300)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(88, 15)
        Me.lblCategory.Text = "Category:"
        '
        'lblFor
        '
        Me.lblFor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFor.Location = New System.Drawing.Point(3, 328)
        Me.lblFor.Name = "lblFor"
        Me.lblFor.Size = New System.Drawing.Size(88, 15)
        Me.lblFor.Text = "Desc:"
        '
        'lblNotes
        '
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotes.Location = New System.Drawing.Point(3, 347)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(88, 15)
        Me.lblNotes.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(3, 365)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(182, 41)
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
        Me.lblTitle.Text = "<Vehicle> Service Record"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtDate
        '
        Me.dtDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtDate.Location = New System.Drawing.Point(72, 49)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(113, 22)
        Me.dtDate.TabIndex = 55
        '
        'txtWarranty
        '
        Me.txtWarranty.AcceptsReturn = True
        Me.txtWarranty.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Me.txtWarranty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtWarranty.Location = New System.Drawing.Point(3, 213)
        Me.txtWarranty.MaxLength = 200
        Me.txtWarranty.Name = "txtWarranty"
        Me.txtWarranty.Size = New System.Drawing.Size(33, 19)
        Me.txtWarranty.TabIndex = 91
        Me.txtWarranty.Tag = "hidden"
        Me.txtWarranty.Text = "1"
        Me.txtWarranty.Visible = False
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(72, 340)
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
        Me.txtSTATUS.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.txtSTATUS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtSTATUS.Location = New System.Drawing.Point(149, 340)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(65, 19)
        Me.txtSTATUS.TabIndex = 92
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'txtDesc
        '
        Me.txtDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc.Location = New System.Drawing.Point(72, 322)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(113, 21)
        Me.txtDesc.TabIndex = 110
        '
        'EditService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.txtWarranty)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.lblFor)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cboPmtType)
        Me.Controls.Add(Me.lblPmtType)
        Me.Controls.Add(Me.cboVendor)
        Me.Controls.Add(Me.lblVendor)
        Me.Controls.Add(Me.cboService)
        Me.Controls.Add(Me.lblGrade)
        Me.Controls.Add(Me.txtParts)
        Me.Controls.Add(Me.lblParts)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.lblTax)
        Me.Controls.Add(Me.txtLabor)
        Me.Controls.Add(Me.lblLabor)
        Me.Controls.Add(Me.chkWarranty)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.txtOdometer)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblOdometer)
        Me.Controls.Add(Me.lblDate)
        Me.Menu = Me.MainMenu1
        Me.Name = "EditService"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
End Class
