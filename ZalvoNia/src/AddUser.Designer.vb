<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddUser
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edUserName = New System.Windows.Forms.TextBox()
        Me.edUserPassword = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radioViewOnly = New System.Windows.Forms.RadioButton()
        Me.radioPilot = New System.Windows.Forms.RadioButton()
        Me.radioAdministrator = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "User Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Password"
        '
        'edUserName
        '
        Me.edUserName.Location = New System.Drawing.Point(78, 12)
        Me.edUserName.MaxLength = 50
        Me.edUserName.Name = "edUserName"
        Me.edUserName.Size = New System.Drawing.Size(150, 20)
        Me.edUserName.TabIndex = 0
        '
        'edUserPassword
        '
        Me.edUserPassword.Location = New System.Drawing.Point(78, 38)
        Me.edUserPassword.MaxLength = 50
        Me.edUserPassword.Name = "edUserPassword"
        Me.edUserPassword.Size = New System.Drawing.Size(150, 20)
        Me.edUserPassword.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioViewOnly)
        Me.GroupBox1.Controls.Add(Me.radioPilot)
        Me.GroupBox1.Controls.Add(Me.radioAdministrator)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 93)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Access Level"
        '
        'radioViewOnly
        '
        Me.radioViewOnly.AutoSize = True
        Me.radioViewOnly.Checked = True
        Me.radioViewOnly.Location = New System.Drawing.Point(15, 65)
        Me.radioViewOnly.Name = "radioViewOnly"
        Me.radioViewOnly.Size = New System.Drawing.Size(72, 17)
        Me.radioViewOnly.TabIndex = 2
        Me.radioViewOnly.TabStop = True
        Me.radioViewOnly.Text = "View Only"
        Me.radioViewOnly.UseVisualStyleBackColor = True
        '
        'radioPilot
        '
        Me.radioPilot.AutoSize = True
        Me.radioPilot.Location = New System.Drawing.Point(15, 42)
        Me.radioPilot.Name = "radioPilot"
        Me.radioPilot.Size = New System.Drawing.Size(58, 17)
        Me.radioPilot.TabIndex = 1
        Me.radioPilot.Text = "Limited"
        Me.radioPilot.UseVisualStyleBackColor = True
        '
        'radioAdministrator
        '
        Me.radioAdministrator.AutoSize = True
        Me.radioAdministrator.Location = New System.Drawing.Point(15, 19)
        Me.radioAdministrator.Name = "radioAdministrator"
        Me.radioAdministrator.Size = New System.Drawing.Size(85, 17)
        Me.radioAdministrator.TabIndex = 0
        Me.radioAdministrator.Text = "Administrator"
        Me.radioAdministrator.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(248, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(248, 36)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'AddUser
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(335, 172)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.edUserPassword)
        Me.Controls.Add(Me.edUserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add User"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edUserName As System.Windows.Forms.TextBox
    Friend WithEvents edUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radioViewOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radioPilot As System.Windows.Forms.RadioButton
    Friend WithEvents radioAdministrator As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
End Class
