<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterService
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuSave = New System.Windows.Forms.MenuItem
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.chkRepeatDist = New System.Windows.Forms.CheckBox
        Me.lblService = New System.Windows.Forms.Label
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.txtSTATUS = New System.Windows.Forms.TextBox
        Me.chkRepeatTime = New System.Windows.Forms.CheckBox
        Me.txtMaster = New System.Windows.Forms.TextBox
        Me.txtDistance = New System.Windows.Forms.TextBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.lblField3 = New System.Windows.Forms.Label
        Me.cboTime = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboRepeatFrom = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuSave)
        Me.MainMenu1.MenuItems.Add(Me.mnuCancel)
        '
        'MenuSave
        '
        Me.MenuSave.Text = "Save"
        '
        'mnuCancel
        '
        Me.mnuCancel.Text = "Cancel"
        '
        'txtTime
        '
        Me.txtTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTime.Location = New System.Drawing.Point(4, 135)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(15, 21)
        Me.txtTime.TabIndex = 1
        '
        'chkRepeatDist
        '
        Me.chkRepeatDist.Checked = True
        Me.chkRepeatDist.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRepeatDist.Location = New System.Drawing.Point(3, 55)
        Me.chkRepeatDist.Name = "chkRepeatDist"
        Me.chkRepeatDist.Size = New System.Drawing.Size(169, 20)
        Me.chkRepeatDist.TabIndex = 21
        Me.chkRepeatDist.Text = "Repeat every (miles):"
        '
        'lblService
        '
        Me.lblService.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblService.Location = New System.Drawing.Point(3, 10)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(88, 15)
        Me.lblService.Text = "Service:"
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtKey.Location = New System.Drawing.Point(74, 6)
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
        Me.txtSTATUS.Location = New System.Drawing.Point(151, 6)
        Me.txtSTATUS.MaxLength = 20
        Me.txtSTATUS.Name = "txtSTATUS"
        Me.txtSTATUS.Size = New System.Drawing.Size(65, 19)
        Me.txtSTATUS.TabIndex = 92
        Me.txtSTATUS.Tag = "hidden"
        Me.txtSTATUS.Text = "STATUS"
        Me.txtSTATUS.Visible = False
        '
        'chkRepeatTime
        '
        Me.chkRepeatTime.Checked = True
        Me.chkRepeatTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRepeatTime.Location = New System.Drawing.Point(3, 109)
        Me.chkRepeatTime.Name = "chkRepeatTime"
        Me.chkRepeatTime.Size = New System.Drawing.Size(169, 20)
        Me.chkRepeatTime.TabIndex = 123
        Me.chkRepeatTime.Text = "Repeat every:"
        '
        'txtMaster
        '
        Me.txtMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaster.Location = New System.Drawing.Point(4, 28)
        Me.txtMaster.Name = "txtMaster"
        Me.txtMaster.Size = New System.Drawing.Size(220, 21)
        Me.txtMaster.TabIndex = 127
        '
        'txtDistance
        '
        Me.txtDistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDistance.Location = New System.Drawing.Point(4, 81)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Size = New System.Drawing.Size(48, 21)
        Me.txtDistance.TabIndex = 128
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(4, 223)
        Me.txtNotes.MaxLength = 500
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(225, 36)
        Me.txtNotes.TabIndex = 130
        '
        'lblField3
        '
        Me.lblField3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblField3.Location = New System.Drawing.Point(4, 205)
        Me.lblField3.Name = "lblField3"
        Me.lblField3.Size = New System.Drawing.Size(116, 15)
        Me.lblField3.Text = "Notes:"
        '
        'cboTime
        '
        Me.cboTime.Items.Add("days")
        Me.cboTime.Items.Add("weeks")
        Me.cboTime.Items.Add("months")
        Me.cboTime.Location = New System.Drawing.Point(64, 135)
        Me.cboTime.Name = "cboTime"
        Me.cboTime.Size = New System.Drawing.Size(160, 22)
        Me.cboTime.TabIndex = 132
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 15)
        Me.Label1.Text = "Repeat from last:"
        '
        'cboRepeatFrom
        '
        Me.cboRepeatFrom.Items.Add("scheduled")
        Me.cboRepeatFrom.Items.Add("actual")
        Me.cboRepeatFrom.Location = New System.Drawing.Point(3, 178)
        Me.cboRepeatFrom.Name = "cboRepeatFrom"
        Me.cboRepeatFrom.Size = New System.Drawing.Size(221, 22)
        Me.cboRepeatFrom.TabIndex = 135
        '
        'MasterService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.[Dpi]
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.cboRepeatFrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboTime)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblField3)
        Me.Controls.Add(Me.txtDistance)
        Me.Controls.Add(Me.txtMaster)
        Me.Controls.Add(Me.chkRepeatTime)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.lblService)
        Me.Controls.Add(Me.chkRepeatDist)
        Me.Controls.Add(Me.txtTime)
        Me.Menu = Me.MainMenu1
        Me.Name = "MasterService"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Private MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents chkRepeatDist As System.Windows.Forms.CheckBox
    Friend WithEvents lblService As System.Windows.Forms.Label
    Public WithEvents txtKey As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Friend WithEvents chkRepeatTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtMaster As System.Windows.Forms.TextBox
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblField3 As System.Windows.Forms.Label
    Friend WithEvents cboTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboRepeatFrom As System.Windows.Forms.ComboBox
End Class
