<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlLabelLine
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lLightLine As System.Windows.Forms.Label
    Friend WithEvents lDarkLine As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lLightLine = New System.Windows.Forms.Label
        Me.lDarkLine = New System.Windows.Forms.Label
        Me.lblText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lLightLine
        '
        Me.lLightLine.BackColor = System.Drawing.SystemColors.Window
        Me.lLightLine.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lLightLine.Location = New System.Drawing.Point(144, 9)
        Me.lLightLine.Name = "lLightLine"
        Me.lLightLine.Size = New System.Drawing.Size(100, 1)
        Me.lLightLine.TabIndex = 18
        '
        'lDarkLine
        '
        Me.lDarkLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lDarkLine.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lDarkLine.Location = New System.Drawing.Point(144, 8)
        Me.lDarkLine.Name = "lDarkLine"
        Me.lDarkLine.Size = New System.Drawing.Size(100, 1)
        Me.lDarkLine.TabIndex = 17
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Location = New System.Drawing.Point(0, 0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(38, 13)
        Me.lblText.TabIndex = 19
        Me.lblText.Text = "Label1"
        '
        'ctlLabelLine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lLightLine)
        Me.Controls.Add(Me.lDarkLine)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctlLabelLine"
        Me.Size = New System.Drawing.Size(332, 53)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
