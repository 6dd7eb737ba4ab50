<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageUsers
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
        Me.components = New System.ComponentModel.Container()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.staticAccessLevelText = New System.Windows.Forms.Label()
        Me.edUserPassword = New System.Windows.Forms.TextBox()
        Me.edUserName = New System.Windows.Forms.TextBox()
        Me.radioViewOnly = New System.Windows.Forms.RadioButton()
        Me.radioPilot = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.radioAdministrator = New System.Windows.Forms.RadioButton()
        Me.lbUsers = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(373, 87)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "User Name"
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.staticAccessLevelText)
        Me.GroupBox1.Controls.Add(Me.edUserPassword)
        Me.GroupBox1.Controls.Add(Me.edUserName)
        Me.GroupBox1.Controls.Add(Me.radioViewOnly)
        Me.GroupBox1.Controls.Add(Me.radioPilot)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.radioAdministrator)
        Me.GroupBox1.Location = New System.Drawing.Point(138, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 235)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selected User Settings"
        '
        'staticAccessLevelText
        '
        Me.staticAccessLevelText.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.staticAccessLevelText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.staticAccessLevelText.Location = New System.Drawing.Point(9, 154)
        Me.staticAccessLevelText.Name = "staticAccessLevelText"
        Me.staticAccessLevelText.Size = New System.Drawing.Size(207, 69)
        Me.staticAccessLevelText.TabIndex = 0
        '
        'edUserPassword
        '
        Me.edUserPassword.Location = New System.Drawing.Point(72, 46)
        Me.edUserPassword.MaxLength = 50
        Me.edUserPassword.Name = "edUserPassword"
        Me.edUserPassword.Size = New System.Drawing.Size(132, 20)
        Me.edUserPassword.TabIndex = 1
        '
        'edUserName
        '
        Me.edUserName.Location = New System.Drawing.Point(72, 22)
        Me.edUserName.MaxLength = 50
        Me.edUserName.Name = "edUserName"
        Me.edUserName.Size = New System.Drawing.Size(132, 20)
        Me.edUserName.TabIndex = 0
        '
        'radioViewOnly
        '
        Me.radioViewOnly.AutoSize = True
        Me.radioViewOnly.Location = New System.Drawing.Point(21, 124)
        Me.radioViewOnly.Name = "radioViewOnly"
        Me.radioViewOnly.Size = New System.Drawing.Size(72, 17)
        Me.radioViewOnly.TabIndex = 6
        Me.radioViewOnly.TabStop = True
        Me.radioViewOnly.Text = "View Only"
        Me.radioViewOnly.UseVisualStyleBackColor = True
        '
        'radioPilot
        '
        Me.radioPilot.AutoSize = True
        Me.radioPilot.Location = New System.Drawing.Point(21, 101)
        Me.radioPilot.Name = "radioPilot"
        Me.radioPilot.Size = New System.Drawing.Size(58, 17)
        Me.radioPilot.TabIndex = 7
        Me.radioPilot.TabStop = True
        Me.radioPilot.Text = "Limited"
        Me.radioPilot.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Password"
        '
        'radioAdministrator
        '
        Me.radioAdministrator.AutoSize = True
        Me.radioAdministrator.Location = New System.Drawing.Point(21, 78)
        Me.radioAdministrator.Name = "radioAdministrator"
        Me.radioAdministrator.Size = New System.Drawing.Size(85, 17)
        Me.radioAdministrator.TabIndex = 5
        Me.radioAdministrator.TabStop = True
        Me.radioAdministrator.Text = "Administrator"
        Me.radioAdministrator.UseVisualStyleBackColor = True
        '
        'lbUsers
        '
        Me.lbUsers.FormattingEnabled = True
        Me.lbUsers.Location = New System.Drawing.Point(8, 19)
        Me.lbUsers.Name = "lbUsers"
        Me.lbUsers.Size = New System.Drawing.Size(120, 225)
        Me.lbUsers.TabIndex = 4
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Location = New System.Drawing.Point(373, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(373, 28)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(373, 53)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'ManageUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 256)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lbUsers)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManageUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Users"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents radioPilot As System.Windows.Forms.RadioButton
    Friend WithEvents radioViewOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radioAdministrator As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbUsers As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents staticAccessLevelText As System.Windows.Forms.Label
    Friend WithEvents edUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents edUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
End Class
