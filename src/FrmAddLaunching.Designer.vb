<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddLaunching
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CtlWidthLine2 As ctlWidthLine
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents bFindProgram As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkStartEngine As System.Windows.Forms.CheckBox
    Friend WithEvents bBrowseArguments As System.Windows.Forms.Button
    Friend WithEvents txtArguments As System.Windows.Forms.TextBox
    Friend WithEvents lblCLA As System.Windows.Forms.Label
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents cbWindowState As System.Windows.Forms.ComboBox
    Friend WithEvents lblWindowState As System.Windows.Forms.Label
    Friend WithEvents bFind As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddLaunching))
        Me.chkClose = New System.Windows.Forms.CheckBox
        Me.bAdd = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.bFind = New System.Windows.Forms.Button
        Me.rbEnabled = New System.Windows.Forms.RadioButton
        Me.rbDisabled = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.bNew = New System.Windows.Forms.Button
        Me.CtlWidthLine2 = New ctlWidthLine
        Me.lblBottom = New System.Windows.Forms.Label
        Me.bFindProgram = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkStartEngine = New System.Windows.Forms.CheckBox
        Me.bBrowseArguments = New System.Windows.Forms.Button
        Me.txtArguments = New System.Windows.Forms.TextBox
        Me.lblCLA = New System.Windows.Forms.Label
        Me.cbWindowState = New System.Windows.Forms.ComboBox
        Me.lblWindowState = New System.Windows.Forms.Label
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
        Me.chkClose.TabIndex = 11
        Me.chkClose.Text = "Close window after adding..."
        '
        'bAdd
        '
        Me.bAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bAdd.Location = New System.Drawing.Point(296, 8)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(72, 24)
        Me.bAdd.TabIndex = 9
        Me.bAdd.Text = "&Add"
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bClose.Location = New System.Drawing.Point(376, 8)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 10
        Me.bClose.Text = "&Close"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Please specify the program you want to add:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(112, 120)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(280, 21)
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
        Me.Label1.Size = New System.Drawing.Size(352, 48)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "This window will allow you to add a program to the ""Instance Launching"" list on the main window.  Once this program has been closed, it will automatically be re-launched."
        '
        'bFind
        '
        Me.bFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFind.Location = New System.Drawing.Point(424, 120)
        Me.bFind.Name = "bFind"
        Me.bFind.Size = New System.Drawing.Size(24, 21)
        Me.bFind.TabIndex = 2
        Me.bFind.Text = "..."
        Me.bFind.UseVisualStyleBackColor = True
        '
        'rbEnabled
        '
        Me.rbEnabled.AutoSize = True
        Me.rbEnabled.Checked = True
        Me.rbEnabled.Location = New System.Drawing.Point(112, 288)
        Me.rbEnabled.Name = "rbEnabled"
        Me.rbEnabled.Size = New System.Drawing.Size(75, 17)
        Me.rbEnabled.TabIndex = 6
        Me.rbEnabled.TabStop = True
        Me.rbEnabled.Text = "Enabled..."
        Me.rbEnabled.UseVisualStyleBackColor = True
        '
        'rbDisabled
        '
        Me.rbDisabled.AutoSize = True
        Me.rbDisabled.Location = New System.Drawing.Point(112, 304)
        Me.rbDisabled.Name = "rbDisabled"
        Me.rbDisabled.Size = New System.Drawing.Size(77, 17)
        Me.rbDisabled.TabIndex = 7
        Me.rbDisabled.Text = "Disabled..."
        Me.rbDisabled.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 61
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 272)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Please specify if this entry will be enabled or not:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.bNew)
        Me.Panel1.Controls.Add(Me.CtlWidthLine2)
        Me.Panel1.Controls.Add(Me.bAdd)
        Me.Panel1.Controls.Add(Me.bClose)
        Me.Panel1.Controls.Add(Me.chkClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 441)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 40)
        Me.Panel1.TabIndex = 63
        '
        'bNew
        '
        Me.bNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bNew.Location = New System.Drawing.Point(8, 8)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(72, 24)
        Me.bNew.TabIndex = 11
        Me.bNew.Text = "&New"
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(0, -8)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(472, 16)
        Me.CtlWidthLine2.TabIndex = 44
        Me.CtlWidthLine2.TabStop = False
        '
        'lblBottom
        '
        Me.lblBottom.AutoSize = True
        Me.lblBottom.Location = New System.Drawing.Point(96, 408)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(104, 13)
        Me.lblBottom.TabIndex = 64
        Me.lblBottom.Text = "Press 'Add' to finish."
        '
        'bFindProgram
        '
        Me.bFindProgram.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bFindProgram.Location = New System.Drawing.Point(400, 120)
        Me.bFindProgram.Name = "bFindProgram"
        Me.bFindProgram.Size = New System.Drawing.Size(24, 21)
        Me.bFindProgram.TabIndex = 1
        Me.bFindProgram.Text = "«"
        Me.bFindProgram.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(261, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "Please specify if the engine should be started or not:"
        '
        'chkStartEngine
        '
        Me.chkStartEngine.AutoSize = True
        Me.chkStartEngine.Location = New System.Drawing.Point(112, 360)
        Me.chkStartEngine.Name = "chkStartEngine"
        Me.chkStartEngine.Size = New System.Drawing.Size(116, 17)
        Me.chkStartEngine.TabIndex = 8
        Me.chkStartEngine.Text = "Start the engine..."
        Me.chkStartEngine.UseVisualStyleBackColor = True
        '
        'bBrowseArguments
        '
        Me.bBrowseArguments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bBrowseArguments.Location = New System.Drawing.Point(424, 176)
        Me.bBrowseArguments.Name = "bBrowseArguments"
        Me.bBrowseArguments.Size = New System.Drawing.Size(24, 21)
        Me.bBrowseArguments.TabIndex = 4
        Me.bBrowseArguments.Text = "..."
        '
        'txtArguments
        '
        Me.txtArguments.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtArguments.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList
        Me.txtArguments.Location = New System.Drawing.Point(112, 176)
        Me.txtArguments.Name = "txtArguments"
        Me.txtArguments.Size = New System.Drawing.Size(304, 21)
        Me.txtArguments.TabIndex = 3
        '
        'lblCLA
        '
        Me.lblCLA.AutoSize = True
        Me.lblCLA.Location = New System.Drawing.Point(96, 160)
        Me.lblCLA.Name = "lblCLA"
        Me.lblCLA.Size = New System.Drawing.Size(262, 13)
        Me.lblCLA.TabIndex = 67
        Me.lblCLA.Text = "Please enter any command line arguments (optional):"
        '
        'cbWindowState
        '
        Me.cbWindowState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWindowState.Items.AddRange(New Object() {"Normal", "Minimized", "Maximized"})
        Me.cbWindowState.Location = New System.Drawing.Point(112, 232)
        Me.cbWindowState.Name = "cbWindowState"
        Me.cbWindowState.Size = New System.Drawing.Size(336, 21)
        Me.cbWindowState.TabIndex = 5
        '
        'lblWindowState
        '
        Me.lblWindowState.AutoSize = True
        Me.lblWindowState.Location = New System.Drawing.Point(96, 216)
        Me.lblWindowState.Name = "lblWindowState"
        Me.lblWindowState.Size = New System.Drawing.Size(231, 13)
        Me.lblWindowState.TabIndex = 69
        Me.lblWindowState.Text = "Please specify how the program will be loaded:"
        '
        'FrmAddLaunching
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(457, 481)
        Me.Controls.Add(Me.cbWindowState)
        Me.Controls.Add(Me.lblWindowState)
        Me.Controls.Add(Me.bBrowseArguments)
        Me.Controls.Add(Me.txtArguments)
        Me.Controls.Add(Me.lblCLA)
        Me.Controls.Add(Me.chkStartEngine)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bFindProgram)
        Me.Controls.Add(Me.lblBottom)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rbDisabled)
        Me.Controls.Add(Me.rbEnabled)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.bFind)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddLaunching"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Program"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
