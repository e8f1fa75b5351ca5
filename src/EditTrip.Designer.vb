<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTrip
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
    Private mnuMain As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.lblQty = New System.Windows.Forms.Label
        Me.lblTrip = New System.Windows.Forms.Label
        Me.lblOdometer = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtStartOdo = New System.Windows.Forms.TextBox
        Me.txtEndOdo = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtDistance = New System.Windows.Forms.TextBox
        Me.lblComputer = New System.Windows.Forms.Label
        Me.cboWhy = New System.Windows.Forms.ComboBox
        Me.lblVendor = New System.Windows.Forms.Label
        Me.cboDest = New System.Windows.Forms.ComboBox
        Me.lblPmtType = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.cboFor = New System.Windows.Forms.ComboBox
        Me.lblFor = New System.Windows.Forms.Label
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dtStartDate = New System.Windows.Forms.DateTimePicker
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.txtSTATUS = New System.Windows.Forms.TextBox
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker
        Me.dtEndTime = New System.Windows.Forms.DateTimePicker
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuSave)
        Me.mnuMain.MenuItems.Add(Me.mnuCancel)
        '
        'mnuSave
        '
        Me.mnuSave.Text = "Save"
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'lblQty
        '
        Me.lblQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblQty.Location = New System.Drawing.Point(3, 109)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(88, 15)
        Me.lblQty.Text = "End Date:"
        '
        'lblTrip
        '
        Me.lblTrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTrip.Location = New System.Drawing.Point(3, 82)
        Me.lblTrip.Name = "lblTrip"
        Me.lblTrip.Size = New System.Drawing.Size(149, 14)
        Me.lblTrip.Text = "Start Odo:"
        '
        'lblOdometer
        '
        Me.lblOdometer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOdometer.Location = New System.Drawing.Point(3, 55)
        Me.lblOdometer.Name = "lblOdometer"
        Me.lblOdometer.Size = New System.Drawing.Size(149, 15)
        Me.lblOdometer.Text = "Start Time:"
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.Location = New System.Drawing.Point(3, 28)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(88, 15)
        Me.lblDate.Text = "Start Date:"
        '
        'txtStartOdo
        '
        Me.txtStartOdo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartOdo.Location = New System.Drawing.Point(79, 76)
        Me.txtStartOdo.Name = "txtStartOdo"
        Me.txtStartOdo.Size = New System.Drawing.Size(106, 21)
        Me.txtStartOdo.TabIndex = 4
        '
        'txtEndOdo
        '
        Me.txtEndOdo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEndOdo.Location = New System.Drawing.Point(79, 158)
        Me.txtEndOdo.Name = "txtEndOdo"
        Me.txtEndOdo.Size = New System.Drawing.Size(106, 21)
        Me.txtEndOdo.TabIndex = 23
        '
        'lblCost
        '
        Me.lblCost.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCost.Location = New System.Drawing.Point(3, 164)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(88, 15)
        Me.lblCost.Text = "End Odo:"
        '
        'txtDistance
        '
        Me.txtDistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDistance.Location = New System.Drawing.Point(79, 213)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(106, 21)
        Me.txtDistance.TabIndex = 32
        '
        'lblComputer
        '
        Me.lblComputer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblComputer.Location = New System.Drawing.Point(3, 219)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(101, 15)
        Me.lblComputer.Text = "Distance:"
        '
        'cboWhy
        '
        Me.cboWhy.Location = New System.Drawing.Point(79, 324)
        Me.cboWhy.Name = "cboWhy"
        Me.cboWhy.Size = New System.Drawing.Size(145, 22)
        Me.cboWhy.TabIndex = 39
        '
        'lblVendor
        '
        Me.lblVendor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVendor.Location = New System.Drawing.Point(3, 330)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(88, 15)
        Me.lblVendor.Text = "Why:"
        '
        'cboDest
        '
        Me.cboDest.Location = New System.Drawing.Point(79, 240)
        Me.cboDest.Name = "cboDest"
        Me.cboDest.Size = New System.Drawing.Size(145, 22)
        Me.cboDest.TabIndex = 42
        '
        'lblPmtType
        '
        Me.lblPmtType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPmtType.Location = New System.Drawing.Point(3, 247)
        Me.lblPmtType.Name = "lblPmtType"
        Me.lblPmtType.Size = New System.Drawing.Size(88, 15)
        Me.lblPmtType.Text = "Dest:"
        '
        'cboCategory
        '
        Me.cboCategory.Location = New System.Drawing.Point(79, 268)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(145, 22)
        Me.cboCategory.TabIndex = 45
        '
        'lblCategory
        '
        Me.lblCategory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCategory.Location = New System.Drawing.Point(3, 274)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(88, 15)
        Me.lblCategory.Text = "Category:"
        '
        'cboFor
        '
        Me.cboFor.Location = New System.Drawing.Point(79, 296)
        Me.cboFor.Name = "cboFor"
        Me.cboFor.Size = New System.Drawing.Size(145, 22)
        Me.cboFor.TabIndex = 48
        '
        'lblFor
        '
        Me.lblFor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFor.Location = New System.Drawing.Point(3, 302)
        Me.lblFor.Name = "lblFor"
        Me.lblFor.Size = New System.Drawing.Size(88, 15)
        Me.lblFor.Text = "For:"
        '
        'lblNotes
        '
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotes.Location = New System.Drawing.Point(3, 358)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(88, 15)
        Me.lblNotes.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(3, 376)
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
        Me.lblTitle.Text = "<Vehicle> Trip Record"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dtStartDate
        '
        Me.dtStartDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtStartDate.Location = New System.Drawing.Point(79, 21)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.Size = New System.Drawing.Size(106, 22)
        Me.dtStartDate.TabIndex = 55
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(72, 351)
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
        Me.txtSTATUS.Location = New System.Drawing.Point(149, 351)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(65, 19)
        Me.txtSTATUS.TabIndex = 92
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'dtStartTime
        '
        Me.dtStartTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtStartTime.CustomFormat = "h:mm tt"
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(79, 49)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(106, 22)
        Me.dtStartTime.TabIndex = 110
        '
        'dtEndTime
        '
        Me.dtEndTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtEndTime.CustomFormat = "h:mm tt"
        Me.dtEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEndTime.Location = New System.Drawing.Point(79, 130)
        Me.dtEndTime.Name = "dtEndTime"
        Me.dtEndTime.ShowUpDown = True
        Me.dtEndTime.Size = New System.Drawing.Size(106, 22)
        Me.dtEndTime.TabIndex = 129
        '
        'dtEndDate
        '
        Me.dtEndDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEndDate.Location = New System.Drawing.Point(79, 102)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(106, 22)
        Me.dtEndDate.TabIndex = 128
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 15)
        Me.Label1.Text = "End Time:"
        '
        'txtDuration
        '
        Me.txtDuration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDuration.Location = New System.Drawing.Point(79, 186)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.Size = New System.Drawing.Size(106, 21)
        Me.txtDuration.TabIndex = 144
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.Text = "Duration:"
        '
        'EditTrip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDuration)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtEndTime)
        Me.Controls.Add(Me.dtEndDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtStartTime)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.dtStartDate)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.cboFor)
        Me.Controls.Add(Me.lblFor)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cboDest)
        Me.Controls.Add(Me.lblPmtType)
        Me.Controls.Add(Me.cboWhy)
        Me.Controls.Add(Me.lblVendor)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.lblComputer)
        Me.Controls.Add(Me.txtEndOdo)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.txtStartOdo)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblTrip)
        Me.Controls.Add(Me.lblOdometer)
        Me.Controls.Add(Me.lblDate)
        Me.Menu = Me.mnuMain
        Me.Name = "EditTrip"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTrip As System.Windows.Forms.Label
    Friend WithEvents lblOdometer As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtStartOdo As System.Windows.Forms.TextBox
    Friend WithEvents txtEndOdo As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblComputer As System.Windows.Forms.Label
    Friend WithEvents cboWhy As System.Windows.Forms.ComboBox
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cboDest As System.Windows.Forms.ComboBox
    Friend WithEvents lblPmtType As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cboFor As System.Windows.Forms.ComboBox
    Friend WithEvents lblFor As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dtStartDate As System.Windows.Forms.DateTimePicker
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDuration As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
