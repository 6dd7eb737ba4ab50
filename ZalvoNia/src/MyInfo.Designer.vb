<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyInfo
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edCompanyName = New System.Windows.Forms.TextBox()
        Me.edContactName = New System.Windows.Forms.TextBox()
        Me.edAddr1 = New System.Windows.Forms.TextBox()
        Me.edAddr2 = New System.Windows.Forms.TextBox()
        Me.edCity = New System.Windows.Forms.TextBox()
        Me.edState = New System.Windows.Forms.TextBox()
        Me.edZIP = New System.Windows.Forms.TextBox()
        Me.edCountry = New System.Windows.Forms.TextBox()
        Me.edProductNum = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Contact Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Addr 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(62, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Addr 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Customer Number"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(57, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Country"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "ZIP / Postal"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "State / Province"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(76, 185)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "City"
        '
        'edCompanyName
        '
        Me.edCompanyName.Location = New System.Drawing.Point(106, 74)
        Me.edCompanyName.Name = "edCompanyName"
        Me.edCompanyName.Size = New System.Drawing.Size(188, 20)
        Me.edCompanyName.TabIndex = 0
        '
        'edContactName
        '
        Me.edContactName.Location = New System.Drawing.Point(106, 100)
        Me.edContactName.Name = "edContactName"
        Me.edContactName.Size = New System.Drawing.Size(188, 20)
        Me.edContactName.TabIndex = 1
        '
        'edAddr1
        '
        Me.edAddr1.Location = New System.Drawing.Point(106, 127)
        Me.edAddr1.Name = "edAddr1"
        Me.edAddr1.Size = New System.Drawing.Size(188, 20)
        Me.edAddr1.TabIndex = 2
        '
        'edAddr2
        '
        Me.edAddr2.Location = New System.Drawing.Point(106, 154)
        Me.edAddr2.Name = "edAddr2"
        Me.edAddr2.Size = New System.Drawing.Size(188, 20)
        Me.edAddr2.TabIndex = 3
        '
        'edCity
        '
        Me.edCity.Location = New System.Drawing.Point(106, 182)
        Me.edCity.Name = "edCity"
        Me.edCity.Size = New System.Drawing.Size(188, 20)
        Me.edCity.TabIndex = 4
        '
        'edState
        '
        Me.edState.Location = New System.Drawing.Point(106, 210)
        Me.edState.Name = "edState"
        Me.edState.Size = New System.Drawing.Size(188, 20)
        Me.edState.TabIndex = 5
        '
        'edZIP
        '
        Me.edZIP.Location = New System.Drawing.Point(106, 239)
        Me.edZIP.Name = "edZIP"
        Me.edZIP.Size = New System.Drawing.Size(188, 20)
        Me.edZIP.TabIndex = 6
        '
        'edCountry
        '
        Me.edCountry.Location = New System.Drawing.Point(106, 265)
        Me.edCountry.Name = "edCountry"
        Me.edCountry.Size = New System.Drawing.Size(188, 20)
        Me.edCountry.TabIndex = 7
        '
        'edProductNum
        '
        Me.edProductNum.Location = New System.Drawing.Point(106, 293)
        Me.edProductNum.Name = "edProductNum"
        Me.edProductNum.Size = New System.Drawing.Size(188, 20)
        Me.edProductNum.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.edProductNum, "Enter the product number (MT...) from your ZalvoNia packaging")
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(138, 326)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(219, 326)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(2, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(311, 64)
        Me.Panel1.TabIndex = 11
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBox1.Location = New System.Drawing.Point(9, 7)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(295, 50)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "You can enter information here related to your company.  This information will be" & _
    " available for use by ZalvoNia."
        '
        'MyInfo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(319, 358)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.edProductNum)
        Me.Controls.Add(Me.edCountry)
        Me.Controls.Add(Me.edZIP)
        Me.Controls.Add(Me.edState)
        Me.Controls.Add(Me.edCity)
        Me.Controls.Add(Me.edAddr2)
        Me.Controls.Add(Me.edAddr1)
        Me.Controls.Add(Me.edContactName)
        Me.Controls.Add(Me.edCompanyName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Info"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents edContactName As System.Windows.Forms.TextBox
    Friend WithEvents edAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents edAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents edCity As System.Windows.Forms.TextBox
    Friend WithEvents edState As System.Windows.Forms.TextBox
    Friend WithEvents edZIP As System.Windows.Forms.TextBox
    Friend WithEvents edCountry As System.Windows.Forms.TextBox
    Friend WithEvents edProductNum As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
