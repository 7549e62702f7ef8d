<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEnterPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEnterPassword))
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.bClose = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.bHint = New System.Windows.Forms.Button
        Me.bFinish = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblBottom = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CtlWidthLine2 = New ZALTAZO.ctlWidthLine
        Me.chkDisable = New System.Windows.Forms.CheckBox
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
        Me.Label3.Size = New System.Drawing.Size(164, 25)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Enter Password:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 40)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Please enter the correct password.  If you are not re-opening the main window, only the function you selected will be run, if you have entered the correct password."
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.No
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(360, 8)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 3
        Me.bClose.Text = "&Close"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(112, 128)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ShortcutsEnabled = False
        Me.txtPassword.Size = New System.Drawing.Size(288, 21)
        Me.txtPassword.TabIndex = 0
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Please enter your password:"
        '
        'bHint
        '
        Me.bHint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bHint.Location = New System.Drawing.Point(408, 128)
        Me.bHint.Name = "bHint"
        Me.bHint.Size = New System.Drawing.Size(24, 21)
        Me.bHint.TabIndex = 1
        Me.bHint.Text = "?"
        '
        'bFinish
        '
        Me.bFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFinish.Location = New System.Drawing.Point(280, 8)
        Me.bFinish.Name = "bFinish"
        Me.bFinish.Size = New System.Drawing.Size(72, 24)
        Me.bFinish.TabIndex = 2
        Me.bFinish.Text = "&Finish"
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
        'lblBottom
        '
        Me.lblBottom.AutoSize = True
        Me.lblBottom.Location = New System.Drawing.Point(96, 176)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(112, 13)
        Me.lblBottom.TabIndex = 79
        Me.lblBottom.Text = "Press 'Finish' to finish."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.chkDisable)
        Me.Panel1.Controls.Add(Me.CtlWidthLine2)
        Me.Panel1.Controls.Add(Me.bFinish)
        Me.Panel1.Controls.Add(Me.bClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 209)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 40)
        Me.Panel1.TabIndex = 80
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(0, -8)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(528, 16)
        Me.CtlWidthLine2.TabIndex = 64
        Me.CtlWidthLine2.TabStop = False
        '
        'chkDisable
        '
        Me.chkDisable.AutoSize = True
        Me.chkDisable.Location = New System.Drawing.Point(8, 12)
        Me.chkDisable.Name = "chkDisable"
        Me.chkDisable.Size = New System.Drawing.Size(243, 17)
        Me.chkDisable.TabIndex = 4
        Me.chkDisable.Text = "Disable protection after entering password..."
        Me.chkDisable.UseVisualStyleBackColor = True
        '
        'FrmEnterPassword
        '
        Me.AcceptButton = Me.bFinish
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(441, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.bHint)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmEnterPassword"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Password"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bHint As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtlWidthLine2 As ZALTAZO.ctlWidthLine
    Friend WithEvents chkDisable As System.Windows.Forms.CheckBox
    Friend WithEvents bFinish As System.Windows.Forms.Button
End Class
