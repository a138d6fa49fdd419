Namespace Project1
Partial Friend Class Form1
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.xkeys1 = New AxPIXkeys.Axxkeys()
		Me.CmdRestart = New System.Windows.Forms.Button
		Me.CmdSetUnitID = New System.Windows.Forms.Button
		Me.TxtUnitID = New System.Windows.Forms.TextBox
		Me.CmdReadUnitID = New System.Windows.Forms.Button
		Me.CmdNoLED = New System.Windows.Forms.Button
		Me.CmdRedLED = New System.Windows.Forms.Button
		Me.CmdGreenLED = New System.Windows.Forms.Button
		Me._Shape1_12 = New System.Windows.Forms.Label
		Me._Shape1_11 = New System.Windows.Forms.Label
		Me._Shape1_10 = New System.Windows.Forms.Label
		Me._Shape1_9 = New System.Windows.Forms.Label
		Me._Shape1_8 = New System.Windows.Forms.Label
		Me._Shape1_7 = New System.Windows.Forms.Label
		Me._Shape1_6 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me._Shape1_5 = New System.Windows.Forms.Label
		Me._Shape1_4 = New System.Windows.Forms.Label
		Me._Shape1_3 = New System.Windows.Forms.Label
		Me._Shape1_2 = New System.Windows.Forms.Label
		Me._Shape1_1 = New System.Windows.Forms.Label
		Me.LblProgSw = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.LblUnitID = New System.Windows.Forms.Label
		Me.LblConnected = New System.Windows.Forms.Label
		Me.Shape1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		CType(Me.xkeys1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'xkeys1
		'
		Me.xkeys1.Enabled = True
		Me.xkeys1.Location = New System.Drawing.Point(376, 64)
		Me.xkeys1.Name = "xkeys1"
		Me.xkeys1.OcxState = CType(resources.GetObject("xkeys1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.xkeys1.Size = New System.Drawing.Size(32, 32)
		Me.xkeys1.TabIndex = 0
		'
		'CmdRestart
		'
		Me.CmdRestart.BackColor = System.Drawing.SystemColors.Control
		Me.CmdRestart.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdRestart.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdRestart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdRestart.Location = New System.Drawing.Point(352, 0)
		Me.CmdRestart.Name = "CmdRestart"
		Me.CmdRestart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdRestart.Size = New System.Drawing.Size(81, 33)
		Me.CmdRestart.TabIndex = 11
		Me.CmdRestart.Text = "Re-Start"
		'
		'CmdSetUnitID
		'
		Me.CmdSetUnitID.BackColor = System.Drawing.SystemColors.Control
		Me.CmdSetUnitID.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSetUnitID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdSetUnitID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSetUnitID.Location = New System.Drawing.Point(16, 216)
		Me.CmdSetUnitID.Name = "CmdSetUnitID"
		Me.CmdSetUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSetUnitID.Size = New System.Drawing.Size(65, 25)
		Me.CmdSetUnitID.TabIndex = 6
		Me.CmdSetUnitID.Text = "Set Unit ID"
		'
		'TxtUnitID
		'
		Me.TxtUnitID.AcceptsReturn = True
		Me.TxtUnitID.AutoSize = False
		Me.TxtUnitID.BackColor = System.Drawing.SystemColors.Window
		Me.TxtUnitID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtUnitID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtUnitID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtUnitID.Location = New System.Drawing.Point(88, 216)
		Me.TxtUnitID.MaxLength = 0
		Me.TxtUnitID.Name = "TxtUnitID"
		Me.TxtUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtUnitID.Size = New System.Drawing.Size(49, 25)
		Me.TxtUnitID.TabIndex = 5
		Me.TxtUnitID.Text = "0"
		'
		'CmdReadUnitID
		'
		Me.CmdReadUnitID.BackColor = System.Drawing.SystemColors.Control
		Me.CmdReadUnitID.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdReadUnitID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdReadUnitID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdReadUnitID.Location = New System.Drawing.Point(160, 216)
		Me.CmdReadUnitID.Name = "CmdReadUnitID"
		Me.CmdReadUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdReadUnitID.Size = New System.Drawing.Size(81, 25)
		Me.CmdReadUnitID.TabIndex = 4
		Me.CmdReadUnitID.Text = "Read Unit ID"
		'
		'CmdNoLED
		'
		Me.CmdNoLED.BackColor = System.Drawing.SystemColors.Control
		Me.CmdNoLED.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdNoLED.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdNoLED.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdNoLED.Location = New System.Drawing.Point(208, 48)
		Me.CmdNoLED.Name = "CmdNoLED"
		Me.CmdNoLED.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdNoLED.Size = New System.Drawing.Size(81, 33)
		Me.CmdNoLED.TabIndex = 2
		Me.CmdNoLED.Text = "No LED"
		'
		'CmdRedLED
		'
		Me.CmdRedLED.BackColor = System.Drawing.SystemColors.Control
		Me.CmdRedLED.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdRedLED.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdRedLED.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdRedLED.Location = New System.Drawing.Point(112, 48)
		Me.CmdRedLED.Name = "CmdRedLED"
		Me.CmdRedLED.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdRedLED.Size = New System.Drawing.Size(81, 33)
		Me.CmdRedLED.TabIndex = 1
		Me.CmdRedLED.Text = "Red LED"
		'
		'CmdGreenLED
		'
		Me.CmdGreenLED.BackColor = System.Drawing.SystemColors.Control
		Me.CmdGreenLED.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdGreenLED.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdGreenLED.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdGreenLED.Location = New System.Drawing.Point(16, 48)
		Me.CmdGreenLED.Name = "CmdGreenLED"
		Me.CmdGreenLED.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdGreenLED.Size = New System.Drawing.Size(81, 33)
		Me.CmdGreenLED.TabIndex = 0
		Me.CmdGreenLED.Text = "Green LED"
		'
		'_Shape1_12
		'
		Me._Shape1_12.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_12.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_12, CType(12, Short))
		Me._Shape1_12.Location = New System.Drawing.Point(104, 112)
		Me._Shape1_12.Name = "_Shape1_12"
		Me._Shape1_12.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_12.TabIndex = 14
		'
		'_Shape1_11
		'
		Me._Shape1_11.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_11.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_11, CType(11, Short))
		Me._Shape1_11.Location = New System.Drawing.Point(136, 112)
		Me._Shape1_11.Name = "_Shape1_11"
		Me._Shape1_11.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_11.TabIndex = 15
		'
		'_Shape1_10
		'
		Me._Shape1_10.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_10.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_10, CType(10, Short))
		Me._Shape1_10.Location = New System.Drawing.Point(168, 112)
		Me._Shape1_10.Name = "_Shape1_10"
		Me._Shape1_10.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_10.TabIndex = 16
		'
		'_Shape1_9
		'
		Me._Shape1_9.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_9.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_9, CType(9, Short))
		Me._Shape1_9.Location = New System.Drawing.Point(200, 112)
		Me._Shape1_9.Name = "_Shape1_9"
		Me._Shape1_9.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_9.TabIndex = 17
		'
		'_Shape1_8
		'
		Me._Shape1_8.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_8.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_8, CType(8, Short))
		Me._Shape1_8.Location = New System.Drawing.Point(232, 112)
		Me._Shape1_8.Name = "_Shape1_8"
		Me._Shape1_8.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_8.TabIndex = 18
		'
		'_Shape1_7
		'
		Me._Shape1_7.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_7.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_7, CType(7, Short))
		Me._Shape1_7.Location = New System.Drawing.Point(264, 112)
		Me._Shape1_7.Name = "_Shape1_7"
		Me._Shape1_7.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_7.TabIndex = 19
		'
		'_Shape1_6
		'
		Me._Shape1_6.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_6.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_6, CType(6, Short))
		Me._Shape1_6.Location = New System.Drawing.Point(104, 152)
		Me._Shape1_6.Name = "_Shape1_6"
		Me._Shape1_6.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_6.TabIndex = 20
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 104)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(39, 13)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Button:"
		'
		'_Shape1_5
		'
		Me._Shape1_5.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_5.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_5, CType(5, Short))
		Me._Shape1_5.Location = New System.Drawing.Point(136, 152)
		Me._Shape1_5.Name = "_Shape1_5"
		Me._Shape1_5.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_5.TabIndex = 21
		'
		'_Shape1_4
		'
		Me._Shape1_4.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_4.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_4, CType(4, Short))
		Me._Shape1_4.Location = New System.Drawing.Point(168, 152)
		Me._Shape1_4.Name = "_Shape1_4"
		Me._Shape1_4.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_4.TabIndex = 22
		'
		'_Shape1_3
		'
		Me._Shape1_3.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_3.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_3, CType(3, Short))
		Me._Shape1_3.Location = New System.Drawing.Point(200, 152)
		Me._Shape1_3.Name = "_Shape1_3"
		Me._Shape1_3.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_3.TabIndex = 23
		'
		'_Shape1_2
		'
		Me._Shape1_2.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_2.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_2, CType(2, Short))
		Me._Shape1_2.Location = New System.Drawing.Point(232, 152)
		Me._Shape1_2.Name = "_Shape1_2"
		Me._Shape1_2.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_2.TabIndex = 24
		'
		'_Shape1_1
		'
		Me._Shape1_1.BackColor = System.Drawing.SystemColors.ActiveBorder
		Me._Shape1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._Shape1_1.ForeColor = System.Drawing.Color.Black
		Me.Shape1.SetIndex(Me._Shape1_1, CType(1, Short))
		Me._Shape1_1.Location = New System.Drawing.Point(264, 152)
		Me._Shape1_1.Name = "_Shape1_1"
		Me._Shape1_1.Size = New System.Drawing.Size(25, 25)
		Me._Shape1_1.TabIndex = 25
		'
		'LblProgSw
		'
		Me.LblProgSw.BackColor = System.Drawing.SystemColors.Control
		Me.LblProgSw.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblProgSw.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblProgSw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblProgSw.Location = New System.Drawing.Point(184, 264)
		Me.LblProgSw.Name = "LblProgSw"
		Me.LblProgSw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblProgSw.Size = New System.Drawing.Size(73, 25)
		Me.LblProgSw.TabIndex = 9
		Me.LblProgSw.Text = "Program Sw."
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 264)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(136, 25)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Program Switch Position:"
		'
		'LblUnitID
		'
		Me.LblUnitID.BackColor = System.Drawing.SystemColors.Control
		Me.LblUnitID.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitID.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblUnitID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitID.Location = New System.Drawing.Point(248, 216)
		Me.LblUnitID.Name = "LblUnitID"
		Me.LblUnitID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitID.Size = New System.Drawing.Size(73, 25)
		Me.LblUnitID.TabIndex = 7
		Me.LblUnitID.Text = "UnitID"
		'
		'LblConnected
		'
		Me.LblConnected.BackColor = System.Drawing.SystemColors.Control
		Me.LblConnected.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblConnected.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblConnected.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblConnected.Location = New System.Drawing.Point(16, 8)
		Me.LblConnected.Name = "LblConnected"
		Me.LblConnected.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblConnected.Size = New System.Drawing.Size(329, 17)
		Me.LblConnected.TabIndex = 3
		Me.LblConnected.Text = "Connected: "
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(304, 112)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(48, 16)
		Me.Label1.TabIndex = 26
		Me.Label1.Text = "Front"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(304, 152)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(40, 16)
		Me.Label4.TabIndex = 27
		Me.Label4.Text = "Back"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(451, 349)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.Label1, Me.xkeys1, Me.CmdRestart, Me.CmdSetUnitID, Me.TxtUnitID, Me.CmdReadUnitID, Me.CmdNoLED, Me.CmdRedLED, Me.CmdGreenLED, Me._Shape1_12, Me._Shape1_11, Me._Shape1_10, Me._Shape1_9, Me._Shape1_8, Me._Shape1_7, Me._Shape1_6, Me.Label2, Me._Shape1_5, Me._Shape1_4, Me._Shape1_3, Me._Shape1_2, Me._Shape1_1, Me.LblProgSw, Me.Label3, Me.LblUnitID, Me.LblConnected})
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "Form1"
		Me.Text = "X-keys Switch Interface Demo"
		CType(Me.xkeys1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents xkeys1 As AxPIXkeys.Axxkeys
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdRestart As System.Windows.Forms.Button
	Public WithEvents CmdSetUnitID As System.Windows.Forms.Button
	Public WithEvents TxtUnitID As System.Windows.Forms.TextBox
	Public WithEvents CmdReadUnitID As System.Windows.Forms.Button
	Public WithEvents CmdNoLED As System.Windows.Forms.Button
	Public WithEvents CmdRedLED As System.Windows.Forms.Button
	Public WithEvents CmdGreenLED As System.Windows.Forms.Button
	Public WithEvents _Shape1_12 As System.Windows.Forms.Label
	Public WithEvents _Shape1_11 As System.Windows.Forms.Label
	Public WithEvents _Shape1_10 As System.Windows.Forms.Label
	Public WithEvents _Shape1_9 As System.Windows.Forms.Label
	Public WithEvents _Shape1_8 As System.Windows.Forms.Label
	Public WithEvents _Shape1_7 As System.Windows.Forms.Label
	Public WithEvents _Shape1_6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Shape1_5 As System.Windows.Forms.Label
	Public WithEvents _Shape1_4 As System.Windows.Forms.Label
	Public WithEvents _Shape1_3 As System.Windows.Forms.Label
	Public WithEvents _Shape1_2 As System.Windows.Forms.Label
	Public WithEvents _Shape1_1 As System.Windows.Forms.Label
	Public WithEvents LblProgSw As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents LblUnitID As System.Windows.Forms.Label
	Public WithEvents LblConnected As System.Windows.Forms.Label
	Public WithEvents Shape1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region 
End Class
End Namespace
