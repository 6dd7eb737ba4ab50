<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoreDatabase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RestoreDatabase))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBrowseRestoreFrom = New System.Windows.Forms.Button()
        Me.edRestoreDataBaseToName = New System.Windows.Forms.TextBox()
        Me.edRestoreDataBaseFromName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBrowseRestoreDatabaseTo = New System.Windows.Forms.Button()
        Me.RestoreToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(430, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(76, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(430, 28)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Restore ZalvoNia Database From"
        '
        'btnBrowseRestoreFrom
        '
        Me.btnBrowseRestoreFrom.Location = New System.Drawing.Point(430, 121)
        Me.btnBrowseRestoreFrom.Name = "btnBrowseRestoreFrom"
        Me.btnBrowseRestoreFrom.Size = New System.Drawing.Size(76, 45)
        Me.btnBrowseRestoreFrom.TabIndex = 6
        Me.btnBrowseRestoreFrom.Text = "Browse &From Name..."
        Me.RestoreToolTip.SetToolTip(Me.btnBrowseRestoreFrom, "Browse for backup database to restore from.")
        Me.btnBrowseRestoreFrom.UseVisualStyleBackColor = True
        '
        'edRestoreDataBaseToName
        '
        Me.edRestoreDataBaseToName.Location = New System.Drawing.Point(7, 200)
        Me.edRestoreDataBaseToName.Multiline = True
        Me.edRestoreDataBaseToName.Name = "edRestoreDataBaseToName"
        Me.edRestoreDataBaseToName.ReadOnly = True
        Me.edRestoreDataBaseToName.Size = New System.Drawing.Size(417, 49)
        Me.edRestoreDataBaseToName.TabIndex = 8
        Me.edRestoreDataBaseToName.TabStop = False
        '
        'edRestoreDataBaseFromName
        '
        Me.edRestoreDataBaseFromName.Location = New System.Drawing.Point(7, 121)
        Me.edRestoreDataBaseFromName.Multiline = True
        Me.edRestoreDataBaseFromName.Name = "edRestoreDataBaseFromName"
        Me.edRestoreDataBaseFromName.ReadOnly = True
        Me.edRestoreDataBaseFromName.Size = New System.Drawing.Size(417, 49)
        Me.edRestoreDataBaseFromName.TabIndex = 7
        Me.edRestoreDataBaseFromName.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Restore ZalvoNia Database To"
        '
        'btnBrowseRestoreDatabaseTo
        '
        Me.btnBrowseRestoreDatabaseTo.Location = New System.Drawing.Point(430, 200)
        Me.btnBrowseRestoreDatabaseTo.Name = "btnBrowseRestoreDatabaseTo"
        Me.btnBrowseRestoreDatabaseTo.Size = New System.Drawing.Size(76, 40)
        Me.btnBrowseRestoreDatabaseTo.TabIndex = 10
        Me.btnBrowseRestoreDatabaseTo.Text = "Browse &To Name..."
        Me.RestoreToolTip.SetToolTip(Me.btnBrowseRestoreDatabaseTo, "Browse for database name to restore to.")
        Me.btnBrowseRestoreDatabaseTo.UseVisualStyleBackColor = True
        '
        'RestoreToolTip
        '
        Me.RestoreToolTip.ShowAlways = True
        '
        'OpenFileDlg
        '
        Me.OpenFileDlg.CheckFileExists = False
        Me.OpenFileDlg.CheckPathExists = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 2)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(420, 82)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'RestoreDatabase
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(514, 257)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnBrowseRestoreDatabaseTo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowseRestoreFrom)
        Me.Controls.Add(Me.edRestoreDataBaseToName)
        Me.Controls.Add(Me.edRestoreDataBaseFromName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RestoreDatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restore ZalvoNia ™ Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseRestoreFrom As System.Windows.Forms.Button
    Friend WithEvents edRestoreDataBaseToName As System.Windows.Forms.TextBox
    Friend WithEvents edRestoreDataBaseFromName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseRestoreDatabaseTo As System.Windows.Forms.Button
    Friend WithEvents RestoreToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
