<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMessageBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMessageBox))
        Me.pbImage = New System.Windows.Forms.PictureBox
        Me.chkSetting = New System.Windows.Forms.CheckBox
        Me.bYes = New System.Windows.Forms.Button
        Me.bNo = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.CtlWidthLine1 = New ZALTAZO.ctlWidthLine
        CType(Me.pbImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbImage
        '
        Me.pbImage.Image = CType(resources.GetObject("pbImage.Image"), System.Drawing.Image)
        Me.pbImage.Location = New System.Drawing.Point(16, 16)
        Me.pbImage.Name = "pbImage"
        Me.pbImage.Size = New System.Drawing.Size(32, 32)
        Me.pbImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbImage.TabIndex = 2
        Me.pbImage.TabStop = False
        '
        'chkSetting
        '
        Me.chkSetting.AutoSize = True
        Me.chkSetting.Checked = True
        Me.chkSetting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSetting.Location = New System.Drawing.Point(8, 108)
        Me.chkSetting.Name = "chkSetting"
        Me.chkSetting.Size = New System.Drawing.Size(165, 17)
        Me.chkSetting.TabIndex = 7
        Me.chkSetting.Text = "Always show this message..."
        Me.chkSetting.UseVisualStyleBackColor = True
        '
        'bYes
        '
        Me.bYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.bYes.Location = New System.Drawing.Point(304, 104)
        Me.bYes.Name = "bYes"
        Me.bYes.Size = New System.Drawing.Size(72, 24)
        Me.bYes.TabIndex = 4
        Me.bYes.Text = "&Yes"
        Me.bYes.UseVisualStyleBackColor = True
        '
        'bNo
        '
        Me.bNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.bNo.Location = New System.Drawing.Point(384, 104)
        Me.bNo.Name = "bNo"
        Me.bNo.Size = New System.Drawing.Size(72, 24)
        Me.bNo.TabIndex = 6
        Me.bNo.Text = "&No"
        Me.bNo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.pbImage)
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(464, 96)
        Me.Panel1.TabIndex = 3
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(64, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(384, 72)
        Me.lblMessage.TabIndex = 0
        '
        'CtlWidthLine1
        '
        Me.CtlWidthLine1.Location = New System.Drawing.Point(0, 88)
        Me.CtlWidthLine1.Name = "CtlWidthLine1"
        Me.CtlWidthLine1.Size = New System.Drawing.Size(464, 16)
        Me.CtlWidthLine1.TabIndex = 5
        '
        'FrmMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 137)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSetting)
        Me.Controls.Add(Me.bYes)
        Me.Controls.Add(Me.bNo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CtlWidthLine1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMessageBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Title"
        Me.TopMost = True
        CType(Me.pbImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkSetting As System.Windows.Forms.CheckBox
    Friend WithEvents bYes As System.Windows.Forms.Button
    Friend WithEvents bNo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents CtlWidthLine1 As ZALTAZO.ctlWidthLine
End Class
