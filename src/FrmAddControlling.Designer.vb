<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddControlling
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

    Friend WithEvents chkClose As System.Windows.Forms.CheckBox
    Friend WithEvents bAdd As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CtlWidthLine1 As ZALTAZO.ctlWidthLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents txtAllowed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents chkStartEngine As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents bFind As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddControlling))
        Me.chkClose = New System.Windows.Forms.CheckBox()
        Me.bAdd = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bFind = New System.Windows.Forms.Button()
        Me.rbEnabled = New System.Windows.Forms.RadioButton()
        Me.rbDisabled = New System.Windows.Forms.RadioButton()
        Me.txtAllowed = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CtlWidthLine1 = New ZALTAZO.ctlWidthLine()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.chkStartEngine = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bNew = New System.Windows.Forms.Button()
        CType(Me.txtAllowed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkClose
        '
        Me.chkClose.AutoSize = True
        Me.chkClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkClose.Location = New System.Drawing.Point(8, 12)
        Me.chkClose.Name = "chkClose"
        Me.chkClose.Size = New System.Drawing.Size(171, 18)
        Me.chkClose.TabIndex = 6
        Me.chkClose.Text = "Close window after adding..."
        '
        'bAdd
        '
        Me.bAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bAdd.Location = New System.Drawing.Point(280, 8)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(72, 24)
        Me.bAdd.TabIndex = 7
        Me.bAdd.Text = "&Add"
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(360, 8)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 8
        Me.bClose.Text = "&Close"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(262, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Please specify the name of the program to check for:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 136)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(288, 21)
        Me.txtName.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(88, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(143, 25)
        Me.lblTitle.TabIndex = 49
        Me.lblTitle.Text = "Add Program:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 64)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'bFind
        '
        Me.bFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFind.Location = New System.Drawing.Point(408, 136)
        Me.bFind.Name = "bFind"
        Me.bFind.Size = New System.Drawing.Size(24, 21)
        Me.bFind.TabIndex = 1
        Me.bFind.Text = "..."
        Me.bFind.UseVisualStyleBackColor = True
        '
        'rbEnabled
        '
        Me.rbEnabled.AutoSize = True
        Me.rbEnabled.Checked = True
        Me.rbEnabled.Location = New System.Drawing.Point(112, 280)
        Me.rbEnabled.Name = "rbEnabled"
        Me.rbEnabled.Size = New System.Drawing.Size(75, 17)
        Me.rbEnabled.TabIndex = 3
        Me.rbEnabled.TabStop = True
        Me.rbEnabled.Text = "Enabled..."
        Me.rbEnabled.UseVisualStyleBackColor = True
        '
        'rbDisabled
        '
        Me.rbDisabled.AutoSize = True
        Me.rbDisabled.Location = New System.Drawing.Point(112, 296)
        Me.rbDisabled.Name = "rbDisabled"
        Me.rbDisabled.Size = New System.Drawing.Size(77, 17)
        Me.rbDisabled.TabIndex = 4
        Me.rbDisabled.Text = "Disabled..."
        Me.rbDisabled.UseVisualStyleBackColor = True
        '
        'txtAllowed
        '
        Me.txtAllowed.Location = New System.Drawing.Point(112, 192)
        Me.txtAllowed.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtAllowed.Name = "txtAllowed"
        Me.txtAllowed.Size = New System.Drawing.Size(320, 21)
        Me.txtAllowed.TabIndex = 2
        Me.txtAllowed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(237, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Please specify the number of instances allowed:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 264)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 13)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Please specify if this entry will be enabled or not:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.bNew)
        Me.Panel1.Controls.Add(Me.bClose)
        Me.Panel1.Controls.Add(Me.bAdd)
        Me.Panel1.Controls.Add(Me.chkClose)
        Me.Panel1.Controls.Add(Me.CtlWidthLine1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 433)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 40)
        Me.Panel1.TabIndex = 62
        '
        'CtlWidthLine1
        '
        Me.CtlWidthLine1.Location = New System.Drawing.Point(0, -8)
        Me.CtlWidthLine1.Name = "CtlWidthLine1"
        Me.CtlWidthLine1.Size = New System.Drawing.Size(472, 16)
        Me.CtlWidthLine1.TabIndex = 44
        Me.CtlWidthLine1.TabStop = False
        '
        'lblBottom
        '
        Me.lblBottom.AutoSize = True
        Me.lblBottom.Location = New System.Drawing.Point(96, 400)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(104, 13)
        Me.lblBottom.TabIndex = 63
        Me.lblBottom.Text = "Press 'Add' to finish."
        '
        'chkStartEngine
        '
        Me.chkStartEngine.AutoSize = True
        Me.chkStartEngine.Location = New System.Drawing.Point(112, 352)
        Me.chkStartEngine.Name = "chkStartEngine"
        Me.chkStartEngine.Size = New System.Drawing.Size(116, 17)
        Me.chkStartEngine.TabIndex = 5
        Me.chkStartEngine.Text = "Start the engine..."
        Me.chkStartEngine.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(261, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Please specify if the engine should be started or not:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 216)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(320, 32)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "(Setting this value to 0 will prevent any instances of this program from loading)"
        '
        'bNew
        '
        Me.bNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bNew.Location = New System.Drawing.Point(8, 8)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(72, 24)
        Me.bNew.TabIndex = 6
        Me.bNew.Text = "&New"
        '
        'FrmAddControlling
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(441, 473)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkStartEngine)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtAllowed)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rbDisabled)
        Me.Controls.Add(Me.rbEnabled)
        Me.Controls.Add(Me.bFind)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddControlling"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Program"
        CType(Me.txtAllowed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
