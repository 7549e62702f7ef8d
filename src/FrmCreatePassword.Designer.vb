<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreatePassword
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreatePassword))
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPassword1 = New System.Windows.Forms.TextBox
        Me.txtPassword2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.bFinish = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.txtHint = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkShowPasswords = New System.Windows.Forms.CheckBox
        Me.chkSave = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CtlWidthLine2 = New ZALTAZO.ctlWidthLine
        Me.lblBottom = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(88, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 25)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Create Password:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 40)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "This window will allow you to create a password that will be used to protect ZALTAZO while it's minimized in the system tray.  Passwords should be longer than 4 characters."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Please type in a new password:"
        '
        'txtPassword1
        '
        Me.txtPassword1.Location = New System.Drawing.Point(112, 128)
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.ShortcutsEnabled = False
        Me.txtPassword1.Size = New System.Drawing.Size(320, 21)
        Me.txtPassword1.TabIndex = 0
        Me.txtPassword1.UseSystemPasswordChar = True
        '
        'txtPassword2
        '
        Me.txtPassword2.Location = New System.Drawing.Point(112, 176)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.ShortcutsEnabled = False
        Me.txtPassword2.Size = New System.Drawing.Size(320, 21)
        Me.txtPassword2.TabIndex = 1
        Me.txtPassword2.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(204, 13)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Please type in your new password again:"
        '
        'bFinish
        '
        Me.bFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFinish.Location = New System.Drawing.Point(280, 8)
        Me.bFinish.Name = "bFinish"
        Me.bFinish.Size = New System.Drawing.Size(72, 24)
        Me.bFinish.TabIndex = 5
        Me.bFinish.Text = "&Finish"
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(360, 8)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 6
        Me.bClose.Text = "&Close"
        '
        'txtHint
        '
        Me.txtHint.Location = New System.Drawing.Point(112, 224)
        Me.txtHint.Name = "txtHint"
        Me.txtHint.Size = New System.Drawing.Size(320, 21)
        Me.txtHint.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 208)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Please enter a password hint (optional):"
        '
        'chkShowPasswords
        '
        Me.chkShowPasswords.AutoSize = True
        Me.chkShowPasswords.Location = New System.Drawing.Point(112, 272)
        Me.chkShowPasswords.Name = "chkShowPasswords"
        Me.chkShowPasswords.Size = New System.Drawing.Size(126, 17)
        Me.chkShowPasswords.TabIndex = 3
        Me.chkShowPasswords.Text = "Show password(s)..."
        Me.chkShowPasswords.UseVisualStyleBackColor = True
        '
        'chkSave
        '
        Me.chkSave.AutoSize = True
        Me.chkSave.Location = New System.Drawing.Point(112, 288)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.Size = New System.Drawing.Size(190, 17)
        Me.chkSave.TabIndex = 4
        Me.chkSave.Text = "Save (within each program use)..."
        Me.chkSave.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 74
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.CtlWidthLine2)
        Me.Panel1.Controls.Add(Me.bFinish)
        Me.Panel1.Controls.Add(Me.bClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 369)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 40)
        Me.Panel1.TabIndex = 75
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(0, -8)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(528, 16)
        Me.CtlWidthLine2.TabIndex = 64
        Me.CtlWidthLine2.TabStop = False
        '
        'lblBottom
        '
        Me.lblBottom.AutoSize = True
        Me.lblBottom.Location = New System.Drawing.Point(96, 336)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(112, 13)
        Me.lblBottom.TabIndex = 79
        Me.lblBottom.Text = "Press 'Finish' to finish."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(182, 13)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "Please specify any optional settings:"
        '
        'FrmCreatePassword
        '
        Me.AcceptButton = Me.bFinish
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(441, 409)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkSave)
        Me.Controls.Add(Me.chkShowPasswords)
        Me.Controls.Add(Me.txtHint)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPassword2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPassword1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreatePassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Password"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents bFinish As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents txtHint As System.Windows.Forms.TextBox
    Friend WithEvents chkShowPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents chkSave As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtlWidthLine2 As ZALTAZO.ctlWidthLine
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
