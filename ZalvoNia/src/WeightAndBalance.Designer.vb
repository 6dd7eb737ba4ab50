Imports System.Windows.Forms
Imports System.Drawing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeightAndBalance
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
    Me.btnOK = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.edEmptyWeight = New System.Windows.Forms.TextBox
    Me.edUsefulLoad = New System.Windows.Forms.TextBox
    Me.edEmptyWeightCG = New System.Windows.Forms.TextBox
    Me.SuspendLayout()
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(244, 5)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 3
    Me.btnOK.Text = "&OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Location = New System.Drawing.Point(244, 30)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 4
    Me.btnCancel.Text = "&Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 15)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(73, 13)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Empty Weight"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(6, 47)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(91, 13)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Empty Weight CG"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(33, 75)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(64, 13)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = "Useful Load"
    '
    'edEmptyWeight
    '
    Me.edEmptyWeight.Location = New System.Drawing.Point(103, 12)
    Me.edEmptyWeight.MaxLength = 20
    Me.edEmptyWeight.Name = "edEmptyWeight"
    Me.edEmptyWeight.Size = New System.Drawing.Size(100, 20)
    Me.edEmptyWeight.TabIndex = 0
    '
    'edUsefulLoad
    '
    Me.edUsefulLoad.Location = New System.Drawing.Point(103, 72)
    Me.edUsefulLoad.MaxLength = 20
    Me.edUsefulLoad.Name = "edUsefulLoad"
    Me.edUsefulLoad.Size = New System.Drawing.Size(100, 20)
    Me.edUsefulLoad.TabIndex = 2
    '
    'edEmptyWeightCG
    '
    Me.edEmptyWeightCG.Location = New System.Drawing.Point(103, 44)
    Me.edEmptyWeightCG.MaxLength = 20
    Me.edEmptyWeightCG.Name = "edEmptyWeightCG"
    Me.edEmptyWeightCG.Size = New System.Drawing.Size(100, 20)
    Me.edEmptyWeightCG.TabIndex = 1
    '
    'WeightAndBalance
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(321, 104)
    Me.Controls.Add(Me.edEmptyWeightCG)
    Me.Controls.Add(Me.edUsefulLoad)
    Me.Controls.Add(Me.edEmptyWeight)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnOK)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "WeightAndBalance"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Aircraft Weight and Balance"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents edEmptyWeight As System.Windows.Forms.TextBox
  Friend WithEvents edUsefulLoad As System.Windows.Forms.TextBox
  Friend WithEvents edEmptyWeightCG As System.Windows.Forms.TextBox
End Class
