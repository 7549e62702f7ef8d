<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindProgram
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

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstvPrograms As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtlWidthLine1 As ZALTAZO.ctlWidthLine
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstvPrograms = New System.Windows.Forms.ListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chPath = New System.Windows.Forms.ColumnHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CtlWidthLine1 = New ZALTAZO.ctlWidthLine()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(16, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(143, 25)
        Me.lblTitle.TabIndex = 49
        Me.lblTitle.Text = "Find Program:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 16)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Please select one of the programs that are running:"
        '
        'lstvPrograms
        '
        Me.lstvPrograms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chPath})
        Me.lstvPrograms.FullRowSelect = True
        Me.lstvPrograms.HideSelection = False
        Me.lstvPrograms.Location = New System.Drawing.Point(24, 72)
        Me.lstvPrograms.MultiSelect = False
        Me.lstvPrograms.Name = "lstvPrograms"
        Me.lstvPrograms.Size = New System.Drawing.Size(408, 280)
        Me.lstvPrograms.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvPrograms.TabIndex = 0
        Me.lstvPrograms.UseCompatibleStateImageBehavior = False
        Me.lstvPrograms.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Program"
        Me.chName.Width = 140
        '
        'chPath
        '
        Me.chPath.Text = "Path"
        Me.chPath.Width = 260
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.bCancel)
        Me.Panel1.Controls.Add(Me.bOK)
        Me.Panel1.Controls.Add(Me.CtlWidthLine1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 368)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 40)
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
        'bOK
        '
        Me.bOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bOK.Location = New System.Drawing.Point(280, 8)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(72, 24)
        Me.bOK.TabIndex = 1
        Me.bOK.Text = "&OK"
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bCancel.Location = New System.Drawing.Point(360, 8)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(72, 24)
        Me.bCancel.TabIndex = 2
        Me.bCancel.Text = "&Cancel"
        '
        'FrmFindProgram
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(456, 408)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lstvPrograms)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFindProgram"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find Program"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
