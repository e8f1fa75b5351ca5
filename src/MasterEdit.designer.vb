<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterEdit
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
        Me.lblField1 = New System.Windows.Forms.Label()
        Me.lblMaster = New System.Windows.Forms.Label()
        Me.txtMaster = New System.Windows.Forms.TextBox()
        Me.lblField2 = New System.Windows.Forms.Label()
        Me.lblField3 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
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
        'lblField1
        '
        Me.lblField1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblField1.Location = New System.Drawing.Point(3, 52)
        Me.lblField1.Name = "lblField1"
        Me.lblField1.Size = New System.Drawing.Size(116, 15)
        Me.lblField1.Text = "Phone:"
        '
        'lblMaster
        '
        Me.lblMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMaster.Location = New System.Drawing.Point(3, 9)
        Me.lblMaster.Name = "lblMaster"
        Me.lblMaster.Size = New System.Drawing.Size(130, 15)
        Me.lblMaster.Text = "Category:"
        '
        'txtMaster
        '
        Me.txtMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaster.Location = New System.Drawing.Point(3, 28)
        Me.txtMaster.Name = "txtMaster"
        Me.txtMaster.Size = New System.Drawing.Size(130, 21)
        Me.txtMaster.TabIndex = 0
        '
        'lblField2
        '
        Me.lblField2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblField2.Location = New System.Drawing.Point(3, 95)
        Me.lblField2.Name = "lblField2"
        Me.lblField2.Size = New System.Drawing.Size(116, 15)
        Me.lblField2.Text = "Address:"
        '
        'lblField3
        '
        Me.lblField3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblField3.Location = New System.Drawing.Point(3, 153)
        Me.lblField3.Name = "lblField3"
        Me.lblField3.Size = New System.Drawing.Size(116, 15)
        Me.lblField3.Text = "Notes:"
        '
        'txtPhone
        '
        Me.txtPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhone.Location = New System.Drawing.Point(3, 71)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(130, 21)
        Me.txtPhone.TabIndex = 26
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress.Location = New System.Drawing.Point(3, 114)
        Me.txtAddress.MaxLength = 250
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(130, 36)
        Me.txtAddress.TabIndex = 27
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(3, 171)
        Me.txtNotes.MaxLength = 500
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(130, 36)
        Me.txtNotes.TabIndex = 28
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
        'MasterEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.ClientSize = New System.Drawing.Size(169, 180)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtSTATUS)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblField3)
        Me.Controls.Add(Me.lblField2)
        Me.Controls.Add(Me.txtMaster)
        Me.Controls.Add(Me.lblField1)
        Me.Controls.Add(Me.lblMaster)
        Me.Controls.Add(Me.txtAddress)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "MasterEdit"
        Me.Text = "AutoFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblField1 As System.Windows.Forms.Label
    Friend WithEvents lblMaster As System.Windows.Forms.Label
    Friend WithEvents txtMaster As System.Windows.Forms.TextBox
    Friend WithEvents MenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents lblField2 As System.Windows.Forms.Label
    Friend WithEvents lblField3 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Public WithEvents txtSTATUS As System.Windows.Forms.TextBox
    Public WithEvents txtKey As System.Windows.Forms.TextBox
End Class
