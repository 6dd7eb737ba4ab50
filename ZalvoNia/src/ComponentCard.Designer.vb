<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComponentCard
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
        Me.lblRegistrationNum = New System.Windows.Forms.Label()
        Me.edRegistrationNum = New System.Windows.Forms.TextBox()
        Me.lblPartName = New System.Windows.Forms.Label()
        Me.edPartName = New System.Windows.Forms.TextBox()
        Me.lblMNPartNum = New System.Windows.Forms.Label()
        Me.edMNPartNum = New System.Windows.Forms.TextBox()
        Me.lblATA = New System.Windows.Forms.Label()
        Me.edATA = New System.Windows.Forms.TextBox()
        Me.lblSerialNum = New System.Windows.Forms.Label()
        Me.edSerialNum = New System.Windows.Forms.TextBox()
        Me.lblTotalHours = New System.Windows.Forms.Label()
        Me.edTotalHours = New System.Windows.Forms.TextBox()
        Me.lblTSOH = New System.Windows.Forms.Label()
        Me.edTSOH = New System.Windows.Forms.TextBox()
        Me.lblDateInstalled = New System.Windows.Forms.Label()
        Me.edDateInstalled = New System.Windows.Forms.TextBox()
        Me.lblLifeOfPart = New System.Windows.Forms.Label()
        Me.edLifeOfPart = New System.Windows.Forms.TextBox()
        Me.chkOverhauled = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblRegistrationNum
        '
        Me.lblRegistrationNum.Location = New System.Drawing.Point(12, 15)
        Me.lblRegistrationNum.Name = "lblRegistrationNum"
        Me.lblRegistrationNum.Size = New System.Drawing.Size(90, 13)
        Me.lblRegistrationNum.TabIndex = 10
        Me.lblRegistrationNum.Text = "Registration No."
        Me.lblRegistrationNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edRegistrationNum
        '
        Me.edRegistrationNum.BackColor = System.Drawing.Color.White
        Me.edRegistrationNum.Location = New System.Drawing.Point(108, 12)
        Me.edRegistrationNum.Name = "edRegistrationNum"
        Me.edRegistrationNum.ReadOnly = True
        Me.edRegistrationNum.Size = New System.Drawing.Size(240, 20)
        Me.edRegistrationNum.TabIndex = 11
        '
        'lblPartName
        '
        Me.lblPartName.Location = New System.Drawing.Point(12, 41)
        Me.lblPartName.Name = "lblPartName"
        Me.lblPartName.Size = New System.Drawing.Size(90, 13)
        Me.lblPartName.TabIndex = 12
        Me.lblPartName.Text = "Part Name"
        Me.lblPartName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edPartName
        '
        Me.edPartName.BackColor = System.Drawing.Color.White
        Me.edPartName.Location = New System.Drawing.Point(108, 38)
        Me.edPartName.Name = "edPartName"
        Me.edPartName.ReadOnly = True
        Me.edPartName.Size = New System.Drawing.Size(240, 20)
        Me.edPartName.TabIndex = 13
        '
        'lblMNPartNum
        '
        Me.lblMNPartNum.Location = New System.Drawing.Point(12, 67)
        Me.lblMNPartNum.Name = "lblMNPartNum"
        Me.lblMNPartNum.Size = New System.Drawing.Size(90, 13)
        Me.lblMNPartNum.TabIndex = 14
        Me.lblMNPartNum.Text = "Part Number"
        Me.lblMNPartNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edMNPartNum
        '
        Me.edMNPartNum.BackColor = System.Drawing.Color.White
        Me.edMNPartNum.Location = New System.Drawing.Point(108, 64)
        Me.edMNPartNum.Name = "edMNPartNum"
        Me.edMNPartNum.ReadOnly = True
        Me.edMNPartNum.Size = New System.Drawing.Size(240, 20)
        Me.edMNPartNum.TabIndex = 15
        '
        'lblATA
        '
        Me.lblATA.Location = New System.Drawing.Point(12, 93)
        Me.lblATA.Name = "lblATA"
        Me.lblATA.Size = New System.Drawing.Size(90, 13)
        Me.lblATA.TabIndex = 16
        Me.lblATA.Text = "ATA"
        Me.lblATA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edATA
        '
        Me.edATA.BackColor = System.Drawing.Color.White
        Me.edATA.Location = New System.Drawing.Point(108, 90)
        Me.edATA.Name = "edATA"
        Me.edATA.ReadOnly = True
        Me.edATA.Size = New System.Drawing.Size(240, 20)
        Me.edATA.TabIndex = 17
        '
        'lblSerialNum
        '
        Me.lblSerialNum.Location = New System.Drawing.Point(12, 119)
        Me.lblSerialNum.Name = "lblSerialNum"
        Me.lblSerialNum.Size = New System.Drawing.Size(90, 13)
        Me.lblSerialNum.TabIndex = 18
        Me.lblSerialNum.Text = "Serial No."
        Me.lblSerialNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edSerialNum
        '
        Me.edSerialNum.BackColor = System.Drawing.Color.White
        Me.edSerialNum.Location = New System.Drawing.Point(108, 116)
        Me.edSerialNum.Name = "edSerialNum"
        Me.edSerialNum.ReadOnly = True
        Me.edSerialNum.Size = New System.Drawing.Size(240, 20)
        Me.edSerialNum.TabIndex = 19
        '
        'lblTotalHours
        '
        Me.lblTotalHours.Location = New System.Drawing.Point(12, 145)
        Me.lblTotalHours.Name = "lblTotalHours"
        Me.lblTotalHours.Size = New System.Drawing.Size(90, 13)
        Me.lblTotalHours.TabIndex = 20
        Me.lblTotalHours.Text = "Total Hours"
        Me.lblTotalHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edTotalHours
        '
        Me.edTotalHours.BackColor = System.Drawing.Color.White
        Me.edTotalHours.Location = New System.Drawing.Point(108, 142)
        Me.edTotalHours.Name = "edTotalHours"
        Me.edTotalHours.ReadOnly = True
        Me.edTotalHours.Size = New System.Drawing.Size(240, 20)
        Me.edTotalHours.TabIndex = 21
        '
        'lblTSOH
        '
        Me.lblTSOH.Location = New System.Drawing.Point(12, 171)
        Me.lblTSOH.Name = "lblTSOH"
        Me.lblTSOH.Size = New System.Drawing.Size(90, 13)
        Me.lblTSOH.TabIndex = 22
        Me.lblTSOH.Text = "TSOH"
        Me.lblTSOH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edTSOH
        '
        Me.edTSOH.BackColor = System.Drawing.Color.White
        Me.edTSOH.Location = New System.Drawing.Point(108, 168)
        Me.edTSOH.Name = "edTSOH"
        Me.edTSOH.ReadOnly = True
        Me.edTSOH.Size = New System.Drawing.Size(240, 20)
        Me.edTSOH.TabIndex = 23
        '
        'lblDateInstalled
        '
        Me.lblDateInstalled.Location = New System.Drawing.Point(12, 197)
        Me.lblDateInstalled.Name = "lblDateInstalled"
        Me.lblDateInstalled.Size = New System.Drawing.Size(90, 13)
        Me.lblDateInstalled.TabIndex = 24
        Me.lblDateInstalled.Text = "Date Installed"
        Me.lblDateInstalled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edDateInstalled
        '
        Me.edDateInstalled.BackColor = System.Drawing.Color.White
        Me.edDateInstalled.Location = New System.Drawing.Point(108, 194)
        Me.edDateInstalled.Name = "edDateInstalled"
        Me.edDateInstalled.ReadOnly = True
        Me.edDateInstalled.Size = New System.Drawing.Size(240, 20)
        Me.edDateInstalled.TabIndex = 25
        '
        'lblLifeOfPart
        '
        Me.lblLifeOfPart.Location = New System.Drawing.Point(12, 223)
        Me.lblLifeOfPart.Name = "lblLifeOfPart"
        Me.lblLifeOfPart.Size = New System.Drawing.Size(90, 13)
        Me.lblLifeOfPart.TabIndex = 26
        Me.lblLifeOfPart.Text = "Life of Part"
        Me.lblLifeOfPart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edLifeOfPart
        '
        Me.edLifeOfPart.BackColor = System.Drawing.Color.White
        Me.edLifeOfPart.Location = New System.Drawing.Point(108, 220)
        Me.edLifeOfPart.Name = "edLifeOfPart"
        Me.edLifeOfPart.ReadOnly = True
        Me.edLifeOfPart.Size = New System.Drawing.Size(240, 20)
        Me.edLifeOfPart.TabIndex = 27
        '
        'chkOverhauled
        '
        Me.chkOverhauled.AutoCheck = False
        Me.chkOverhauled.AutoSize = True
        Me.chkOverhauled.Location = New System.Drawing.Point(108, 248)
        Me.chkOverhauled.Name = "chkOverhauled"
        Me.chkOverhauled.Size = New System.Drawing.Size(79, 17)
        Me.chkOverhauled.TabIndex = 2
        Me.chkOverhauled.TabStop = False
        Me.chkOverhauled.Text = "Overhauled"
        Me.chkOverhauled.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(192, 276)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "&Print..."
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(273, 276)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ComponentCard
        '
        Me.AcceptButton = Me.btnPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(360, 311)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.chkOverhauled)
        Me.Controls.Add(Me.edRegistrationNum)
        Me.Controls.Add(Me.lblRegistrationNum)
        Me.Controls.Add(Me.edPartName)
        Me.Controls.Add(Me.lblPartName)
        Me.Controls.Add(Me.edMNPartNum)
        Me.Controls.Add(Me.lblMNPartNum)
        Me.Controls.Add(Me.edATA)
        Me.Controls.Add(Me.lblATA)
        Me.Controls.Add(Me.edSerialNum)
        Me.Controls.Add(Me.lblSerialNum)
        Me.Controls.Add(Me.edTotalHours)
        Me.Controls.Add(Me.lblTotalHours)
        Me.Controls.Add(Me.edTSOH)
        Me.Controls.Add(Me.lblTSOH)
        Me.Controls.Add(Me.edDateInstalled)
        Me.Controls.Add(Me.lblDateInstalled)
        Me.Controls.Add(Me.edLifeOfPart)
        Me.Controls.Add(Me.lblLifeOfPart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComponentCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Component Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRegistrationNum As System.Windows.Forms.Label
    Friend WithEvents edRegistrationNum As System.Windows.Forms.TextBox
    Friend WithEvents lblPartName As System.Windows.Forms.Label
    Friend WithEvents edPartName As System.Windows.Forms.TextBox
    Friend WithEvents lblMNPartNum As System.Windows.Forms.Label
    Friend WithEvents edMNPartNum As System.Windows.Forms.TextBox
    Friend WithEvents lblATA As System.Windows.Forms.Label
    Friend WithEvents edATA As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNum As System.Windows.Forms.Label
    Friend WithEvents edSerialNum As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalHours As System.Windows.Forms.Label
    Friend WithEvents edTotalHours As System.Windows.Forms.TextBox
    Friend WithEvents lblTSOH As System.Windows.Forms.Label
    Friend WithEvents edTSOH As System.Windows.Forms.TextBox
    Friend WithEvents lblDateInstalled As System.Windows.Forms.Label
    Friend WithEvents edDateInstalled As System.Windows.Forms.TextBox
    Friend WithEvents lblLifeOfPart As System.Windows.Forms.Label
    Friend WithEvents edLifeOfPart As System.Windows.Forms.TextBox
    Friend WithEvents chkOverhauled As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
