<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents MSCommOut As AxMSCommLib.AxMSComm
	Public WithEvents MSCommIn As AxMSCommLib.AxMSComm
    Public WithEvents txtInMsg As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtOutMsg As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTest = New System.Windows.Forms.TextBox
        Me.chkAuto = New System.Windows.Forms.CheckBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cmdSerSettings = New System.Windows.Forms.Button
        Me.MSCommOut = New AxMSCommLib.AxMSComm
        Me.MSCommIn = New AxMSCommLib.AxMSComm
        Me.txtInMsg = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtOutMsg = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MSCommOut2 = New AxMSCommLib.AxMSComm
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label22 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.DG1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.MSCommOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSCommIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSCommOut2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTest
        '
        Me.txtTest.Location = New System.Drawing.Point(6, 157)
        Me.txtTest.Name = "txtTest"
        Me.txtTest.Size = New System.Drawing.Size(123, 20)
        Me.txtTest.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.txtTest, "Simulate data incoming on serial, TAB to send")
        Me.txtTest.Visible = False
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(6, 135)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(73, 17)
        Me.chkAuto.TabIndex = 87
        Me.chkAuto.Text = "Auto Start"
        Me.ToolTip1.SetToolTip(Me.chkAuto, "Auto starts reading serial when program starts")
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Enabled = False
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(3, 104)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(126, 25)
        Me.cmdSave.TabIndex = 85
        Me.cmdSave.Text = "Save Settings"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Saves your table of commands")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(3, 73)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(126, 25)
        Me.cmdStop.TabIndex = 84
        Me.cmdStop.Text = "Stop"
        Me.ToolTip1.SetToolTip(Me.cmdStop, "Stops serial monitoring")
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(3, 42)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(126, 25)
        Me.cmdStart.TabIndex = 83
        Me.cmdStart.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.cmdStart, "Starts serial monitoring")
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdSerSettings
        '
        Me.cmdSerSettings.Location = New System.Drawing.Point(3, 7)
        Me.cmdSerSettings.Name = "cmdSerSettings"
        Me.cmdSerSettings.Size = New System.Drawing.Size(126, 29)
        Me.cmdSerSettings.TabIndex = 89
        Me.cmdSerSettings.Text = "Serial Settings"
        Me.ToolTip1.SetToolTip(Me.cmdSerSettings, "Opens serial settings")
        Me.cmdSerSettings.UseVisualStyleBackColor = True
        '
        'MSCommOut
        '
        Me.MSCommOut.Enabled = True
        Me.MSCommOut.Location = New System.Drawing.Point(600, 8)
        Me.MSCommOut.Name = "MSCommOut"
        Me.MSCommOut.OcxState = CType(resources.GetObject("MSCommOut.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSCommOut.Size = New System.Drawing.Size(38, 38)
        Me.MSCommOut.TabIndex = 49
        '
        'MSCommIn
        '
        Me.MSCommIn.Enabled = True
        Me.MSCommIn.Location = New System.Drawing.Point(560, 8)
        Me.MSCommIn.Name = "MSCommIn"
        Me.MSCommIn.OcxState = CType(resources.GetObject("MSCommIn.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSCommIn.Size = New System.Drawing.Size(38, 38)
        Me.MSCommIn.TabIndex = 50
        '
        'MSCommOut2
        '
        Me.MSCommOut2.Enabled = True
        Me.MSCommOut2.Location = New System.Drawing.Point(644, 8)
        Me.MSCommOut2.Name = "MSCommOut2"
        Me.MSCommOut2.OcxState = CType(resources.GetObject("MSCommOut2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSCommOut2.Size = New System.Drawing.Size(38, 38)
        Me.MSCommOut2.TabIndex = 79
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSerSettings)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTest)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkAuto)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdSave)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdStop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdStart)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Text1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DG1)
        Me.SplitContainer1.Size = New System.Drawing.Size(970, 436)
        Me.SplitContainer1.SplitterDistance = 134
        Me.SplitContainer1.TabIndex = 81
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 82
        Me.Label22.Text = "Status"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(6, 197)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(123, 237)
        Me.Text1.TabIndex = 81
        '
        'DG1
        '
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG1.Location = New System.Drawing.Point(0, 0)
        Me.DG1.Name = "DG1"
        Me.DG1.Size = New System.Drawing.Size(830, 434)
        Me.DG1.TabIndex = 70
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "Listen for"
        Me.Column1.MinimumWidth = 100
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "send to out port A"
        Me.Column2.MinimumWidth = 100
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "send to out port B"
        Me.Column3.MinimumWidth = 100
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Description"
        Me.Column4.Name = "Column4"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(970, 436)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MSCommOut2)
        Me.Controls.Add(Me.MSCommOut)
        Me.Controls.Add(Me.MSCommIn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(8, 28)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "base Serial Relay"
        CType(Me.MSCommOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSCommIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSCommOut2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
    Public WithEvents MSCommOut2 As AxMSCommLib.AxMSComm
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtTest As System.Windows.Forms.TextBox
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSerSettings As System.Windows.Forms.Button
#End Region 
End Class
