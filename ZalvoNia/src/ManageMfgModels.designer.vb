<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageMfgModels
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnMfgDelete = New System.Windows.Forms.Button()
        Me.btnMfgAddNew = New System.Windows.Forms.Button()
        Me.btnMfgClearSelection = New System.Windows.Forms.Button()
        Me.btnMfgSelectAll = New System.Windows.Forms.Button()
        Me.MfgTabCtl = New System.Windows.Forms.TabControl()
        Me.MfgAirframeTabPage = New System.Windows.Forms.TabPage()
        Me.MfgAirframeListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.MfgEngineTabPage = New System.Windows.Forms.TabPage()
        Me.MfgEngineListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.MfgPropTabPage = New System.Windows.Forms.TabPage()
        Me.MfgPropListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.MfgAPUTabPage = New System.Windows.Forms.TabPage()
        Me.MfgAPUListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnModelDelete = New System.Windows.Forms.Button()
        Me.btnModelAdd = New System.Windows.Forms.Button()
        Me.btnModelClear = New System.Windows.Forms.Button()
        Me.btnModelSelectAll = New System.Windows.Forms.Button()
        Me.ModelTabCtl = New System.Windows.Forms.TabControl()
        Me.ModelAirframeTabPage = New System.Windows.Forms.TabPage()
        Me.ModelAirframeListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ModelEngineTabPage = New System.Windows.Forms.TabPage()
        Me.ModelEngineListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ModelPropTabPage = New System.Windows.Forms.TabPage()
        Me.ModelPropListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ModelAPUTabPage = New System.Windows.Forms.TabPage()
        Me.ModelAPUListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.MfgTabCtl.SuspendLayout()
        Me.MfgAirframeTabPage.SuspendLayout()
        Me.MfgEngineTabPage.SuspendLayout()
        Me.MfgPropTabPage.SuspendLayout()
        Me.MfgAPUTabPage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ModelTabCtl.SuspendLayout()
        Me.ModelAirframeTabPage.SuspendLayout()
        Me.ModelEngineTabPage.SuspendLayout()
        Me.ModelPropTabPage.SuspendLayout()
        Me.ModelAPUTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnMfgDelete)
        Me.GroupBox1.Controls.Add(Me.btnMfgAddNew)
        Me.GroupBox1.Controls.Add(Me.btnMfgClearSelection)
        Me.GroupBox1.Controls.Add(Me.btnMfgSelectAll)
        Me.GroupBox1.Controls.Add(Me.MfgTabCtl)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(522, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Manufacturers List"
        '
        'btnMfgDelete
        '
        Me.btnMfgDelete.Location = New System.Drawing.Point(422, 98)
        Me.btnMfgDelete.Name = "btnMfgDelete"
        Me.btnMfgDelete.Size = New System.Drawing.Size(91, 23)
        Me.btnMfgDelete.TabIndex = 5
        Me.btnMfgDelete.Text = "&Delete"
        Me.btnMfgDelete.UseVisualStyleBackColor = True
        '
        'btnMfgAddNew
        '
        Me.btnMfgAddNew.Location = New System.Drawing.Point(422, 72)
        Me.btnMfgAddNew.Name = "btnMfgAddNew"
        Me.btnMfgAddNew.Size = New System.Drawing.Size(91, 23)
        Me.btnMfgAddNew.TabIndex = 4
        Me.btnMfgAddNew.Text = "Add &New"
        Me.btnMfgAddNew.UseVisualStyleBackColor = True
        '
        'btnMfgClearSelection
        '
        Me.btnMfgClearSelection.Location = New System.Drawing.Point(422, 46)
        Me.btnMfgClearSelection.Name = "btnMfgClearSelection"
        Me.btnMfgClearSelection.Size = New System.Drawing.Size(91, 23)
        Me.btnMfgClearSelection.TabIndex = 3
        Me.btnMfgClearSelection.Text = "C&lear Selection"
        Me.btnMfgClearSelection.UseVisualStyleBackColor = True
        '
        'btnMfgSelectAll
        '
        Me.btnMfgSelectAll.Location = New System.Drawing.Point(422, 20)
        Me.btnMfgSelectAll.Name = "btnMfgSelectAll"
        Me.btnMfgSelectAll.Size = New System.Drawing.Size(91, 23)
        Me.btnMfgSelectAll.TabIndex = 2
        Me.btnMfgSelectAll.Text = "Select &All"
        Me.btnMfgSelectAll.UseVisualStyleBackColor = True
        '
        'MfgTabCtl
        '
        Me.MfgTabCtl.Controls.Add(Me.MfgAirframeTabPage)
        Me.MfgTabCtl.Controls.Add(Me.MfgEngineTabPage)
        Me.MfgTabCtl.Controls.Add(Me.MfgPropTabPage)
        Me.MfgTabCtl.Controls.Add(Me.MfgAPUTabPage)
        Me.MfgTabCtl.Location = New System.Drawing.Point(7, 20)
        Me.MfgTabCtl.Name = "MfgTabCtl"
        Me.MfgTabCtl.SelectedIndex = 0
        Me.MfgTabCtl.Size = New System.Drawing.Size(398, 194)
        Me.MfgTabCtl.TabIndex = 0
        '
        'MfgAirframeTabPage
        '
        Me.MfgAirframeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.MfgAirframeTabPage.Controls.Add(Me.MfgAirframeListView)
        Me.MfgAirframeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MfgAirframeTabPage.Name = "MfgAirframeTabPage"
        Me.MfgAirframeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MfgAirframeTabPage.Size = New System.Drawing.Size(390, 168)
        Me.MfgAirframeTabPage.TabIndex = 0
        Me.MfgAirframeTabPage.Text = "Airframe"
        '
        'MfgAirframeListView
        '
        Me.MfgAirframeListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.MfgAirframeListView.FullRowSelect = True
        Me.MfgAirframeListView.GridLines = True
        Me.MfgAirframeListView.HideSelection = False
        Me.MfgAirframeListView.Location = New System.Drawing.Point(7, 7)
        Me.MfgAirframeListView.Name = "MfgAirframeListView"
        Me.MfgAirframeListView.Size = New System.Drawing.Size(377, 156)
        Me.MfgAirframeListView.TabIndex = 0
        Me.MfgAirframeListView.UseCompatibleStateImageBehavior = False
        Me.MfgAirframeListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Manufacturer's Name"
        Me.ColumnHeader1.Width = 360
        '
        'MfgEngineTabPage
        '
        Me.MfgEngineTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.MfgEngineTabPage.Controls.Add(Me.MfgEngineListView)
        Me.MfgEngineTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MfgEngineTabPage.Name = "MfgEngineTabPage"
        Me.MfgEngineTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MfgEngineTabPage.Size = New System.Drawing.Size(390, 168)
        Me.MfgEngineTabPage.TabIndex = 1
        Me.MfgEngineTabPage.Text = "Engine"
        '
        'MfgEngineListView
        '
        Me.MfgEngineListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.MfgEngineListView.FullRowSelect = True
        Me.MfgEngineListView.GridLines = True
        Me.MfgEngineListView.HideSelection = False
        Me.MfgEngineListView.Location = New System.Drawing.Point(7, 6)
        Me.MfgEngineListView.Name = "MfgEngineListView"
        Me.MfgEngineListView.Size = New System.Drawing.Size(377, 156)
        Me.MfgEngineListView.TabIndex = 1
        Me.MfgEngineListView.UseCompatibleStateImageBehavior = False
        Me.MfgEngineListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Manufacturer's Name"
        Me.ColumnHeader3.Width = 360
        '
        'MfgPropTabPage
        '
        Me.MfgPropTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.MfgPropTabPage.Controls.Add(Me.MfgPropListView)
        Me.MfgPropTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MfgPropTabPage.Name = "MfgPropTabPage"
        Me.MfgPropTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MfgPropTabPage.Size = New System.Drawing.Size(390, 168)
        Me.MfgPropTabPage.TabIndex = 2
        Me.MfgPropTabPage.Text = "Props"
        '
        'MfgPropListView
        '
        Me.MfgPropListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.MfgPropListView.FullRowSelect = True
        Me.MfgPropListView.GridLines = True
        Me.MfgPropListView.HideSelection = False
        Me.MfgPropListView.Location = New System.Drawing.Point(7, 6)
        Me.MfgPropListView.Name = "MfgPropListView"
        Me.MfgPropListView.Size = New System.Drawing.Size(377, 156)
        Me.MfgPropListView.TabIndex = 1
        Me.MfgPropListView.UseCompatibleStateImageBehavior = False
        Me.MfgPropListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Manufacturer's Name"
        Me.ColumnHeader4.Width = 360
        '
        'MfgAPUTabPage
        '
        Me.MfgAPUTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.MfgAPUTabPage.Controls.Add(Me.MfgAPUListView)
        Me.MfgAPUTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MfgAPUTabPage.Name = "MfgAPUTabPage"
        Me.MfgAPUTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MfgAPUTabPage.Size = New System.Drawing.Size(390, 168)
        Me.MfgAPUTabPage.TabIndex = 3
        Me.MfgAPUTabPage.Text = "APU"
        '
        'MfgAPUListView
        '
        Me.MfgAPUListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.MfgAPUListView.FullRowSelect = True
        Me.MfgAPUListView.GridLines = True
        Me.MfgAPUListView.HideSelection = False
        Me.MfgAPUListView.Location = New System.Drawing.Point(7, 6)
        Me.MfgAPUListView.Name = "MfgAPUListView"
        Me.MfgAPUListView.Size = New System.Drawing.Size(377, 156)
        Me.MfgAPUListView.TabIndex = 1
        Me.MfgAPUListView.UseCompatibleStateImageBehavior = False
        Me.MfgAPUListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Manufacturer's Name"
        Me.ColumnHeader5.Width = 360
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnModelDelete)
        Me.GroupBox2.Controls.Add(Me.btnModelAdd)
        Me.GroupBox2.Controls.Add(Me.btnModelClear)
        Me.GroupBox2.Controls.Add(Me.btnModelSelectAll)
        Me.GroupBox2.Controls.Add(Me.ModelTabCtl)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 246)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(523, 219)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Models List"
        '
        'btnModelDelete
        '
        Me.btnModelDelete.Location = New System.Drawing.Point(423, 97)
        Me.btnModelDelete.Name = "btnModelDelete"
        Me.btnModelDelete.Size = New System.Drawing.Size(91, 23)
        Me.btnModelDelete.TabIndex = 9
        Me.btnModelDelete.Text = "&Delete"
        Me.btnModelDelete.UseVisualStyleBackColor = True
        '
        'btnModelAdd
        '
        Me.btnModelAdd.Location = New System.Drawing.Point(423, 71)
        Me.btnModelAdd.Name = "btnModelAdd"
        Me.btnModelAdd.Size = New System.Drawing.Size(91, 23)
        Me.btnModelAdd.TabIndex = 8
        Me.btnModelAdd.Text = "Add &New"
        Me.btnModelAdd.UseVisualStyleBackColor = True
        '
        'btnModelClear
        '
        Me.btnModelClear.Location = New System.Drawing.Point(423, 45)
        Me.btnModelClear.Name = "btnModelClear"
        Me.btnModelClear.Size = New System.Drawing.Size(91, 23)
        Me.btnModelClear.TabIndex = 7
        Me.btnModelClear.Text = "C&lear Selection"
        Me.btnModelClear.UseVisualStyleBackColor = True
        '
        'btnModelSelectAll
        '
        Me.btnModelSelectAll.Location = New System.Drawing.Point(423, 19)
        Me.btnModelSelectAll.Name = "btnModelSelectAll"
        Me.btnModelSelectAll.Size = New System.Drawing.Size(91, 23)
        Me.btnModelSelectAll.TabIndex = 6
        Me.btnModelSelectAll.Text = "Select &All"
        Me.btnModelSelectAll.UseVisualStyleBackColor = True
        '
        'ModelTabCtl
        '
        Me.ModelTabCtl.Controls.Add(Me.ModelAirframeTabPage)
        Me.ModelTabCtl.Controls.Add(Me.ModelEngineTabPage)
        Me.ModelTabCtl.Controls.Add(Me.ModelPropTabPage)
        Me.ModelTabCtl.Controls.Add(Me.ModelAPUTabPage)
        Me.ModelTabCtl.Location = New System.Drawing.Point(8, 19)
        Me.ModelTabCtl.Name = "ModelTabCtl"
        Me.ModelTabCtl.SelectedIndex = 0
        Me.ModelTabCtl.Size = New System.Drawing.Size(398, 194)
        Me.ModelTabCtl.TabIndex = 1
        '
        'ModelAirframeTabPage
        '
        Me.ModelAirframeTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ModelAirframeTabPage.Controls.Add(Me.ModelAirframeListView)
        Me.ModelAirframeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ModelAirframeTabPage.Name = "ModelAirframeTabPage"
        Me.ModelAirframeTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ModelAirframeTabPage.Size = New System.Drawing.Size(390, 168)
        Me.ModelAirframeTabPage.TabIndex = 0
        Me.ModelAirframeTabPage.Text = "Airframe"
        '
        'ModelAirframeListView
        '
        Me.ModelAirframeListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ModelAirframeListView.FullRowSelect = True
        Me.ModelAirframeListView.GridLines = True
        Me.ModelAirframeListView.HideSelection = False
        Me.ModelAirframeListView.Location = New System.Drawing.Point(7, 6)
        Me.ModelAirframeListView.Name = "ModelAirframeListView"
        Me.ModelAirframeListView.Size = New System.Drawing.Size(377, 156)
        Me.ModelAirframeListView.TabIndex = 1
        Me.ModelAirframeListView.UseCompatibleStateImageBehavior = False
        Me.ModelAirframeListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Model Name / Number"
        Me.ColumnHeader2.Width = 360
        '
        'ModelEngineTabPage
        '
        Me.ModelEngineTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ModelEngineTabPage.Controls.Add(Me.ModelEngineListView)
        Me.ModelEngineTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ModelEngineTabPage.Name = "ModelEngineTabPage"
        Me.ModelEngineTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ModelEngineTabPage.Size = New System.Drawing.Size(390, 168)
        Me.ModelEngineTabPage.TabIndex = 1
        Me.ModelEngineTabPage.Text = "Engine"
        '
        'ModelEngineListView
        '
        Me.ModelEngineListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.ModelEngineListView.FullRowSelect = True
        Me.ModelEngineListView.GridLines = True
        Me.ModelEngineListView.HideSelection = False
        Me.ModelEngineListView.Location = New System.Drawing.Point(7, 6)
        Me.ModelEngineListView.Name = "ModelEngineListView"
        Me.ModelEngineListView.Size = New System.Drawing.Size(377, 156)
        Me.ModelEngineListView.TabIndex = 2
        Me.ModelEngineListView.UseCompatibleStateImageBehavior = False
        Me.ModelEngineListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Model Name / Number"
        Me.ColumnHeader6.Width = 360
        '
        'ModelPropTabPage
        '
        Me.ModelPropTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ModelPropTabPage.Controls.Add(Me.ModelPropListView)
        Me.ModelPropTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ModelPropTabPage.Name = "ModelPropTabPage"
        Me.ModelPropTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ModelPropTabPage.Size = New System.Drawing.Size(390, 168)
        Me.ModelPropTabPage.TabIndex = 2
        Me.ModelPropTabPage.Text = "Props"
        '
        'ModelPropListView
        '
        Me.ModelPropListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.ModelPropListView.FullRowSelect = True
        Me.ModelPropListView.GridLines = True
        Me.ModelPropListView.HideSelection = False
        Me.ModelPropListView.Location = New System.Drawing.Point(7, 6)
        Me.ModelPropListView.Name = "ModelPropListView"
        Me.ModelPropListView.Size = New System.Drawing.Size(377, 156)
        Me.ModelPropListView.TabIndex = 2
        Me.ModelPropListView.UseCompatibleStateImageBehavior = False
        Me.ModelPropListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Model Name / Number"
        Me.ColumnHeader7.Width = 360
        '
        'ModelAPUTabPage
        '
        Me.ModelAPUTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ModelAPUTabPage.Controls.Add(Me.ModelAPUListView)
        Me.ModelAPUTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ModelAPUTabPage.Name = "ModelAPUTabPage"
        Me.ModelAPUTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ModelAPUTabPage.Size = New System.Drawing.Size(390, 168)
        Me.ModelAPUTabPage.TabIndex = 3
        Me.ModelAPUTabPage.Text = "APU"
        '
        'ModelAPUListView
        '
        Me.ModelAPUListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8})
        Me.ModelAPUListView.FullRowSelect = True
        Me.ModelAPUListView.GridLines = True
        Me.ModelAPUListView.HideSelection = False
        Me.ModelAPUListView.Location = New System.Drawing.Point(7, 6)
        Me.ModelAPUListView.Name = "ModelAPUListView"
        Me.ModelAPUListView.Size = New System.Drawing.Size(377, 156)
        Me.ModelAPUListView.TabIndex = 2
        Me.ModelAPUListView.UseCompatibleStateImageBehavior = False
        Me.ModelAPUListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Model Name / Number"
        Me.ColumnHeader8.Width = 360
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(192, 74)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "TabPage1"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(192, 74)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "TabPage2"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(388, 74)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "TabPage3"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(390, 197)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "TabPage4"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(451, 471)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ManageMfgModels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(547, 496)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ManageMfgModels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Manufacturers and Model Dropdowns"
        Me.GroupBox1.ResumeLayout(False)
        Me.MfgTabCtl.ResumeLayout(False)
        Me.MfgAirframeTabPage.ResumeLayout(False)
        Me.MfgEngineTabPage.ResumeLayout(False)
        Me.MfgPropTabPage.ResumeLayout(False)
        Me.MfgAPUTabPage.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ModelTabCtl.ResumeLayout(False)
        Me.ModelAirframeTabPage.ResumeLayout(False)
        Me.ModelEngineTabPage.ResumeLayout(False)
        Me.ModelPropTabPage.ResumeLayout(False)
        Me.ModelAPUTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MfgTabCtl As System.Windows.Forms.TabControl
    Friend WithEvents MfgAirframeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MfgEngineTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MfgPropTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MfgAPUTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ModelTabCtl As System.Windows.Forms.TabControl
    Friend WithEvents ModelAirframeTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ModelEngineTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ModelPropTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ModelAPUTabPage As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents MfgAirframeListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MfgEngineListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MfgPropListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MfgAPUListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModelAirframeListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModelEngineListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModelPropListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModelAPUListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnMfgDelete As System.Windows.Forms.Button
    Friend WithEvents btnMfgAddNew As System.Windows.Forms.Button
    Friend WithEvents btnMfgClearSelection As System.Windows.Forms.Button
    Friend WithEvents btnMfgSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnModelDelete As System.Windows.Forms.Button
    Friend WithEvents btnModelAdd As System.Windows.Forms.Button
    Friend WithEvents btnModelClear As System.Windows.Forms.Button
    Friend WithEvents btnModelSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
