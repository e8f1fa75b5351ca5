<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterVehicle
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
    Private MainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuSave = New System.Windows.Forms.MenuItem()
        Me.MenuCancel = New System.Windows.Forms.MenuItem()
        Me.lblMaster = New System.Windows.Forms.Label()
        Me.txtMaster = New System.Windows.Forms.TextBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.lblMake = New System.Windows.Forms.Label()
        Me.txtMake = New System.Windows.Forms.TextBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblOdometer = New System.Windows.Forms.Label()
        Me.txtOdometer = New System.Windows.Forms.TextBox()
        Me.lblVIN = New System.Windows.Forms.Label()
        Me.txtVIN = New System.Windows.Forms.TextBox()
        Me.lblPlate = New System.Windows.Forms.Label()
        Me.txtPlate = New System.Windows.Forms.TextBox()
        Me.lblFuel = New System.Windows.Forms.Label()
        Me.cboFuel = New System.Windows.Forms.ComboBox()
        Me.lblOil = New System.Windows.Forms.Label()
        Me.cboOil = New System.Windows.Forms.ComboBox()
        Me.lblTires = New System.Windows.Forms.Label()
        Me.txtTires = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.lblInsurance = New System.Windows.Forms.Label()
        Me.txtInsurance = New System.Windows.Forms.TextBox()
        Me.txtSTATUS = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuSave)
        Me.MainMenu1.MenuItems.Add(Me.MenuCancel)
        '
        'MenuSave
        '
        Me.MenuSave.Text = "Save"
        '
        'MenuCancel
        '
        Me.MenuCancel.Text = "Cancel"
        '
        'lblMaster
        '
        Me.lblMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMaster.Location = New System.Drawing.Point(3, 9)
        Me.lblMaster.Name = "lblMaster"
        Me.lblMaster.Size = New System.Drawing.Size(116, 15)
        Me.lblMaster.Text = "Vehicle:"
        '
        'txtMaster
        '
        Me.txtMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaster.Location = New System.Drawing.Point(3, 28)
        Me.txtMaster.Name = "txtMaster"
        Me.txtMaster.Size = New System.Drawing.Size(230, 21)
        Me.txtMaster.TabIndex = 0
        '
        'lblYear
        '
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblYear.Location = New System.Drawing.Point(3, 54)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(116, 15)
        Me.lblYear.Text = "Year:"
        '
        'txtYear
        '
        Me.txtYear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtYear.Location = New System.Drawing.Point(3, 73)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(230, 21)
        Me.txtYear.TabIndex = 1
        '
        'lblMake
        '
        Me.lblMake.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMake.Location = New System.Drawing.Point(3, 99)
        Me.lblMake.Name = "lblMake"
        Me.lblMake.Size = New System.Drawing.Size(116, 15)
        Me.lblMake.Text = "Make:"
        '
        'txtMake
        '
        Me.txtMake.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMake.Location = New System.Drawing.Point(3, 118)
        Me.txtMake.Name = "txtMake"
        Me.txtMake.Size = New System.Drawing.Size(230, 21)
        Me.txtMake.TabIndex = 2
        '
        'lblModel
        '
        Me.lblModel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblModel.Location = New System.Drawing.Point(3, 144)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(116, 15)
        Me.lblModel.Text = "Model:"
        '
        'txtModel
        '
        Me.txtModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModel.Location = New System.Drawing.Point(3, 163)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(230, 21)
        Me.txtModel.TabIndex = 3
        '
        'lblOdometer
        '
        Me.lblOdometer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOdometer.Location = New System.Drawing.Point(3, 189)
        Me.lblOdometer.Name = "lblOdometer"
        Me.lblOdometer.Size = New System.Drawing.Size(116, 15)
        Me.lblOdometer.Text = "Odometer:"
        '
        'txtOdometer
        '
        Me.txtOdometer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOdometer.Location = New System.Drawing.Point(3, 208)
        Me.txtOdometer.Name = "txtOdometer"
        Me.txtOdometer.Size = New System.Drawing.Size(230, 21)
        Me.txtOdometer.TabIndex = 4
        '
        'lblVIN
        '
        Me.lblVIN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVIN.Location = New System.Drawing.Point(3, 234)
        Me.lblVIN.Name = "lblVIN"
        Me.lblVIN.Size = New System.Drawing.Size(116, 15)
        Me.lblVIN.Text = "VIN:"
        '
        'txtVIN
        '
        Me.txtVIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVIN.Location = New System.Drawing.Point(3, 253)
        Me.txtVIN.Name = "txtVIN"
        Me.txtVIN.Size = New System.Drawing.Size(230, 21)
        Me.txtVIN.TabIndex = 5
        '
        'lblPlate
        '
        Me.lblPlate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPlate.Location = New System.Drawing.Point(3, 279)
        Me.lblPlate.Name = "lblPlate"
        Me.lblPlate.Size = New System.Drawing.Size(116, 15)
        Me.lblPlate.Text = "Plate:"
        '
        'txtPlate
        '
        Me.txtPlate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlate.Location = New System.Drawing.Point(3, 298)
        Me.txtPlate.Name = "txtPlate"
        Me.txtPlate.Size = New System.Drawing.Size(230, 21)
        Me.txtPlate.TabIndex = 6
        '
        'lblFuel
        '
        Me.lblFuel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFuel.Location = New System.Drawing.Point(3, 324)
        Me.lblFuel.Name = "lblFuel"
        Me.lblFuel.Size = New System.Drawing.Size(116, 15)
        Me.lblFuel.Text = "Fuel:"
        '
        'cboFuel
        '
        Me.cboFuel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFuel.Location = New System.Drawing.Point(3, 343)
        Me.cboFuel.Name = "cboFuel"
        Me.cboFuel.Size = New System.Drawing.Size(230, 22)
        Me.cboFuel.TabIndex = 7
        '
        'lblOil
        '
        Me.lblOil.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOil.Location = New System.Drawing.Point(3, 370)
        Me.lblOil.Name = "lblOil"
        Me.lblOil.Size = New System.Drawing.Size(116, 15)
        Me.lblOil.Text = "Oil:"
        '
        'cboOil
        '
        Me.cboOil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOil.Location = New System.Drawing.Point(3, 389)
        Me.cboOil.Name = "cboOil"
        Me.cboOil.Size = New System.Drawing.Size(230, 22)
        Me.cboOil.TabIndex = 8
        '
        'lblTires
        '
        Me.lblTires.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTires.Location = New System.Drawing.Point(3, 416)
        Me.lblTires.Name = "lblTires"
        Me.lblTires.Size = New System.Drawing.Size(116, 15)
        Me.lblTires.Text = "Tires:"
        '
        'txtTires
        '
        Me.txtTires.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTires.Location = New System.Drawing.Point(3, 435)
        Me.txtTires.Name = "txtTires"
        Me.txtTires.Size = New System.Drawing.Size(230, 21)
        Me.txtTires.TabIndex = 9
        '
        'lblNotes
        '
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotes.Location = New System.Drawing.Point(3, 461)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(116, 15)
        Me.lblNotes.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.MaxLength = 500
        Me.txtNotes.Multiline = True
        Me.txtNotes.Location = New System.Drawing.Point(3, 480)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(230, 36)
        Me.txtNotes.TabIndex = 10
        '
        'lblInsurance
        '
        Me.lblInsurance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblInsurance.Location = New System.Drawing.Point(3, 521)
        Me.lblInsurance.Name = "lblInsurance"
        Me.lblInsurance.Size = New System.Drawing.Size(116, 15)
        Me.lblInsurance.Text = "Insurance:"
        '
        'txtInsurance
        '
        Me.txtInsurance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInsurance.Location = New System.Drawing.Point(3, 540)
        Me.txtInsurance.Name = "txtInsurance"
        Me.txtInsurance.Size = New System.Drawing.Size(230, 21)
        Me.txtInsurance.TabIndex = 11
        '
        'txtSTATUS
        '
        Me.txtSTATUS.AcceptsReturn = True
        Me.txtSTATUS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSTATUS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtSTATUS.Location = New System.Drawing.Point(88, 0)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(65, 19)
        Me.txtSTATUS.TabIndex = 93
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(88, 25)
        Me.txtKey.MaxLength = 100
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(65, 19)
        Me.txtKey.TabIndex = 95
        Me.txtKey.Tag = "hidden"
        Me.txtKey.Visible = False
        '
        'MasterVehicle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.txtMaster)
        Me.Controls.Add(Me.lblMaster)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.txtMake)
        Me.Controls.Add(Me.lblMake)
        Me.Controls.Add(Me.txtModel)
        Me.Controls.Add(Me.lblModel)
        Me.Controls.Add(Me.txtOdometer)
        Me.Controls.Add(Me.lblOdometer)
        Me.Controls.Add(Me.txtVIN)
        Me.Controls.Add(Me.lblVIN)
        Me.Controls.Add(Me.txtPlate)
        Me.Controls.Add(Me.lblPlate)
        Me.Controls.Add(Me.cboFuel)
        Me.Controls.Add(Me.lblFuel)
        Me.Controls.Add(Me.cboOil)
        Me.Controls.Add(Me.lblOil)
        Me.Controls.Add(Me.txtTires)
        Me.Controls.Add(Me.lblTires)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtInsurance)
        Me.Controls.Add(Me.lblInsurance)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "MasterVehicle"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents lblMaster As System.Windows.Forms.Label
    Friend WithEvents txtMaster As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblMake As System.Windows.Forms.Label
    Friend WithEvents txtMake As System.Windows.Forms.TextBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents txtOdometer As System.Windows.Forms.TextBox
    Friend WithEvents lblVIN As System.Windows.Forms.Label
    Friend WithEvents txtVIN As System.Windows.Forms.TextBox
    Friend WithEvents lblPlate As System.Windows.Forms.Label
    Friend WithEvents txtPlate As System.Windows.Forms.TextBox
    Friend WithEvents lblFuel As System.Windows.Forms.Label
    Friend WithEvents cboFuel As System.Windows.Forms.ComboBox
    Friend WithEvents lblOil As System.Windows.Forms.Label
    Friend WithEvents cboOil As System.Windows.Forms.ComboBox
    Friend WithEvents lblTires As System.Windows.Forms.Label
    Friend WithEvents txtTires As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblInsurance As System.Windows.Forms.Label
    Friend WithEvents txtInsurance As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
End Class
