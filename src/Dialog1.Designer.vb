<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtBaudIn = New System.Windows.Forms.TextBox
        Me.txtStopIn = New System.Windows.Forms.TextBox
        Me.txtParityIn = New System.Windows.Forms.TextBox
        Me.txtBitsIn = New System.Windows.Forms.TextBox
        Me.txtPortIn = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Incoming = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.txtBaudOut = New System.Windows.Forms.TextBox
        Me.txtStopOut = New System.Windows.Forms.TextBox
        Me.txtParityOut = New System.Windows.Forms.TextBox
        Me.txtBitsOut = New System.Windows.Forms.TextBox
        Me.txtPortOut = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkSerial = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtBaudOut2 = New System.Windows.Forms.TextBox
        Me.txtStopOut2 = New System.Windows.Forms.TextBox
        Me.txtParityOut2 = New System.Windows.Forms.TextBox
        Me.txtBitsOut2 = New System.Windows.Forms.TextBox
        Me.txtPortOut2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkIncoming = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(461, 161)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtBaudIn)
        Me.Frame1.Controls.Add(Me.txtStopIn)
        Me.Frame1.Controls.Add(Me.txtParityIn)
        Me.Frame1.Controls.Add(Me.txtBitsIn)
        Me.Frame1.Controls.Add(Me.txtPortIn)
        Me.Frame1.Controls.Add(Me.Label20)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Incoming)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(185, 154)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Incoming Serial Port Settings"
        '
        'txtBaudIn
        '
        Me.txtBaudIn.AcceptsReturn = True
        Me.txtBaudIn.BackColor = System.Drawing.SystemColors.Window
        Me.txtBaudIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBaudIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBaudIn.Location = New System.Drawing.Point(128, 128)
        Me.txtBaudIn.MaxLength = 0
        Me.txtBaudIn.Name = "txtBaudIn"
        Me.txtBaudIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBaudIn.Size = New System.Drawing.Size(49, 20)
        Me.txtBaudIn.TabIndex = 40
        Me.txtBaudIn.Text = "19200"
        '
        'txtStopIn
        '
        Me.txtStopIn.AcceptsReturn = True
        Me.txtStopIn.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopIn.Location = New System.Drawing.Point(128, 104)
        Me.txtStopIn.MaxLength = 0
        Me.txtStopIn.Name = "txtStopIn"
        Me.txtStopIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopIn.Size = New System.Drawing.Size(33, 20)
        Me.txtStopIn.TabIndex = 11
        Me.txtStopIn.Text = "1"
        '
        'txtParityIn
        '
        Me.txtParityIn.AcceptsReturn = True
        Me.txtParityIn.BackColor = System.Drawing.SystemColors.Window
        Me.txtParityIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParityIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParityIn.Location = New System.Drawing.Point(128, 80)
        Me.txtParityIn.MaxLength = 0
        Me.txtParityIn.Name = "txtParityIn"
        Me.txtParityIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParityIn.Size = New System.Drawing.Size(33, 20)
        Me.txtParityIn.TabIndex = 10
        Me.txtParityIn.Text = "N"
        '
        'txtBitsIn
        '
        Me.txtBitsIn.AcceptsReturn = True
        Me.txtBitsIn.BackColor = System.Drawing.SystemColors.Window
        Me.txtBitsIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBitsIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBitsIn.Location = New System.Drawing.Point(127, 56)
        Me.txtBitsIn.MaxLength = 0
        Me.txtBitsIn.Name = "txtBitsIn"
        Me.txtBitsIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBitsIn.Size = New System.Drawing.Size(34, 20)
        Me.txtBitsIn.TabIndex = 9
        Me.txtBitsIn.Text = "8"
        '
        'txtPortIn
        '
        Me.txtPortIn.AcceptsReturn = True
        Me.txtPortIn.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortIn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortIn.Location = New System.Drawing.Point(128, 32)
        Me.txtPortIn.MaxLength = 0
        Me.txtPortIn.Name = "txtPortIn"
        Me.txtPortIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortIn.Size = New System.Drawing.Size(33, 20)
        Me.txtPortIn.TabIndex = 1
        Me.txtPortIn.Text = "1"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(24, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(89, 17)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Baud Rate"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Stop Bits"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Parity"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Bits"
        '
        'Incoming
        '
        Me.Incoming.BackColor = System.Drawing.SystemColors.Control
        Me.Incoming.Cursor = System.Windows.Forms.Cursors.Default
        Me.Incoming.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Incoming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Incoming.Location = New System.Drawing.Point(24, 32)
        Me.Incoming.Name = "Incoming"
        Me.Incoming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Incoming.Size = New System.Drawing.Size(105, 17)
        Me.Incoming.TabIndex = 2
        Me.Incoming.Text = "Comm Port"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtBaudOut)
        Me.Frame2.Controls.Add(Me.txtStopOut)
        Me.Frame2.Controls.Add(Me.txtParityOut)
        Me.Frame2.Controls.Add(Me.txtBitsOut)
        Me.Frame2.Controls.Add(Me.txtPortOut)
        Me.Frame2.Controls.Add(Me.Label21)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(203, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(203, 155)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Outgoing Serial Port 1 Settings"
        '
        'txtBaudOut
        '
        Me.txtBaudOut.AcceptsReturn = True
        Me.txtBaudOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtBaudOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBaudOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBaudOut.Location = New System.Drawing.Point(128, 128)
        Me.txtBaudOut.MaxLength = 0
        Me.txtBaudOut.Name = "txtBaudOut"
        Me.txtBaudOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBaudOut.Size = New System.Drawing.Size(49, 20)
        Me.txtBaudOut.TabIndex = 42
        Me.txtBaudOut.Text = "9600"
        '
        'txtStopOut
        '
        Me.txtStopOut.AcceptsReturn = True
        Me.txtStopOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopOut.Location = New System.Drawing.Point(128, 104)
        Me.txtStopOut.MaxLength = 0
        Me.txtStopOut.Name = "txtStopOut"
        Me.txtStopOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopOut.Size = New System.Drawing.Size(33, 20)
        Me.txtStopOut.TabIndex = 17
        Me.txtStopOut.Text = "1"
        '
        'txtParityOut
        '
        Me.txtParityOut.AcceptsReturn = True
        Me.txtParityOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtParityOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParityOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParityOut.Location = New System.Drawing.Point(128, 80)
        Me.txtParityOut.MaxLength = 0
        Me.txtParityOut.Name = "txtParityOut"
        Me.txtParityOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParityOut.Size = New System.Drawing.Size(33, 20)
        Me.txtParityOut.TabIndex = 16
        Me.txtParityOut.Text = "N"
        '
        'txtBitsOut
        '
        Me.txtBitsOut.AcceptsReturn = True
        Me.txtBitsOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtBitsOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBitsOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBitsOut.Location = New System.Drawing.Point(128, 56)
        Me.txtBitsOut.MaxLength = 0
        Me.txtBitsOut.Name = "txtBitsOut"
        Me.txtBitsOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBitsOut.Size = New System.Drawing.Size(33, 20)
        Me.txtBitsOut.TabIndex = 15
        Me.txtBitsOut.Text = "8"
        '
        'txtPortOut
        '
        Me.txtPortOut.AcceptsReturn = True
        Me.txtPortOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortOut.Location = New System.Drawing.Point(128, 32)
        Me.txtPortOut.MaxLength = 0
        Me.txtPortOut.Name = "txtPortOut"
        Me.txtPortOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortOut.Size = New System.Drawing.Size(33, 20)
        Me.txtPortOut.TabIndex = 4
        Me.txtPortOut.Text = "2"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(24, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(89, 17)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "Baud Rate"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Stop Bits"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Parity"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(97, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Bits"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Comm Port"
        '
        'chkSerial
        '
        Me.chkSerial.AccessibleDescription = ""
        Me.chkSerial.AutoSize = True
        Me.chkSerial.Location = New System.Drawing.Point(12, 164)
        Me.chkSerial.Name = "chkSerial"
        Me.chkSerial.Size = New System.Drawing.Size(96, 17)
        Me.chkSerial.TabIndex = 74
        Me.chkSerial.Text = "No Serial Ports"
        Me.chkSerial.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.txtBaudOut2)
        Me.GroupBox1.Controls.Add(Me.txtStopOut2)
        Me.GroupBox1.Controls.Add(Me.txtParityOut2)
        Me.GroupBox1.Controls.Add(Me.txtBitsOut2)
        Me.GroupBox1.Controls.Add(Me.txtPortOut2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(412, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(201, 155)
        Me.GroupBox1.TabIndex = 75
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Outgoing Serial Port 2 Settings"
        '
        'txtBaudOut2
        '
        Me.txtBaudOut2.AcceptsReturn = True
        Me.txtBaudOut2.BackColor = System.Drawing.SystemColors.Window
        Me.txtBaudOut2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBaudOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBaudOut2.Location = New System.Drawing.Point(128, 128)
        Me.txtBaudOut2.MaxLength = 0
        Me.txtBaudOut2.Name = "txtBaudOut2"
        Me.txtBaudOut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBaudOut2.Size = New System.Drawing.Size(49, 20)
        Me.txtBaudOut2.TabIndex = 42
        Me.txtBaudOut2.Text = "9600"
        '
        'txtStopOut2
        '
        Me.txtStopOut2.AcceptsReturn = True
        Me.txtStopOut2.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopOut2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopOut2.Location = New System.Drawing.Point(128, 104)
        Me.txtStopOut2.MaxLength = 0
        Me.txtStopOut2.Name = "txtStopOut2"
        Me.txtStopOut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopOut2.Size = New System.Drawing.Size(33, 20)
        Me.txtStopOut2.TabIndex = 17
        Me.txtStopOut2.Text = "1"
        '
        'txtParityOut2
        '
        Me.txtParityOut2.AcceptsReturn = True
        Me.txtParityOut2.BackColor = System.Drawing.SystemColors.Window
        Me.txtParityOut2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParityOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParityOut2.Location = New System.Drawing.Point(128, 80)
        Me.txtParityOut2.MaxLength = 0
        Me.txtParityOut2.Name = "txtParityOut2"
        Me.txtParityOut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParityOut2.Size = New System.Drawing.Size(33, 20)
        Me.txtParityOut2.TabIndex = 16
        Me.txtParityOut2.Text = "N"
        '
        'txtBitsOut2
        '
        Me.txtBitsOut2.AcceptsReturn = True
        Me.txtBitsOut2.BackColor = System.Drawing.SystemColors.Window
        Me.txtBitsOut2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBitsOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBitsOut2.Location = New System.Drawing.Point(128, 56)
        Me.txtBitsOut2.MaxLength = 0
        Me.txtBitsOut2.Name = "txtBitsOut2"
        Me.txtBitsOut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBitsOut2.Size = New System.Drawing.Size(33, 20)
        Me.txtBitsOut2.TabIndex = 15
        Me.txtBitsOut2.Text = "8"
        '
        'txtPortOut2
        '
        Me.txtPortOut2.AcceptsReturn = True
        Me.txtPortOut2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortOut2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortOut2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortOut2.Location = New System.Drawing.Point(128, 32)
        Me.txtPortOut2.MaxLength = 0
        Me.txtPortOut2.Name = "txtPortOut2"
        Me.txtPortOut2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortOut2.Size = New System.Drawing.Size(31, 20)
        Me.txtPortOut2.TabIndex = 4
        Me.txtPortOut2.Text = "9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(89, 17)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Baud Rate"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 17)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Stop Bits"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(41, 17)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Parity"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(24, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(97, 17)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Bits"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(24, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(97, 17)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Comm Port"
        '
        'chkIncoming
        '
        Me.chkIncoming.AutoSize = True
        Me.chkIncoming.Location = New System.Drawing.Point(114, 164)
        Me.chkIncoming.Name = "chkIncoming"
        Me.chkIncoming.Size = New System.Drawing.Size(112, 17)
        Me.chkIncoming.TabIndex = 76
        Me.chkIncoming.Text = "Incoming port only"
        Me.chkIncoming.UseVisualStyleBackColor = True
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(618, 192)
        Me.Controls.Add(Me.chkIncoming)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkSerial)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Serial Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtBaudIn As System.Windows.Forms.TextBox
    Public WithEvents txtStopIn As System.Windows.Forms.TextBox
    Public WithEvents txtParityIn As System.Windows.Forms.TextBox
    Public WithEvents txtBitsIn As System.Windows.Forms.TextBox
    Public WithEvents txtPortIn As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Incoming As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtBaudOut As System.Windows.Forms.TextBox
    Public WithEvents txtStopOut As System.Windows.Forms.TextBox
    Public WithEvents txtParityOut As System.Windows.Forms.TextBox
    Public WithEvents txtBitsOut As System.Windows.Forms.TextBox
    Public WithEvents txtPortOut As System.Windows.Forms.TextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSerial As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtBaudOut2 As System.Windows.Forms.TextBox
    Public WithEvents txtStopOut2 As System.Windows.Forms.TextBox
    Public WithEvents txtParityOut2 As System.Windows.Forms.TextBox
    Public WithEvents txtBitsOut2 As System.Windows.Forms.TextBox
    Public WithEvents txtPortOut2 As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkIncoming As System.Windows.Forms.CheckBox

End Class
