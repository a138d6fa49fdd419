' Runs a Windows Forms test panel around an ActiveX keypad control. Button clicks set the green
' and red indicators, or write and read the unit number. Control events update the labels when a
' key changes, when the program switch moves or when the device is unplugged. At load and after a
' restart, the code checks Opened and then reads two values through ByteVal: the switch flag from
' bit 0x10 at index ReadSize, and the unit number from ReadSize - 1. A shared default instance
' gives other code access to one form without passing a reference.
Option Strict Off
Option Explicit On
Namespace Project1
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	<System.STAThread()> Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1())
	End Sub
	''' <summary>
	''' The form registers itself as the default instance in two cases: DefInstance is building it,
	''' or it is the entry point's class. If the reflection lookup fails, the instance is simply
	''' left unset.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
	End Sub
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As Form1
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As Form1
		Get
			' A new form is built when none exists or the stored one was disposed. The flag tells
			' the constructor to register itself.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form1
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form1)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	''' <summary>
	''' Maps DeviceName codes 1 to 8 to model text. A code of 0 or 9 to 14 concatenates as an empty
	''' name, and a code above 14 throws.
	''' </summary>
	Dim DevName(14) As String
	Private Sub CmdGreenLED_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdGreenLED.Click
		xkeys1.GreenLED = True
	End Sub
	
	Private Sub CmdNoLED_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNoLED.Click
		xkeys1.GreenLED = False
		xkeys1.RedLED = False
	End Sub

	Private Sub CmdReadUnitID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReadUnitID.Click
		LblUnitID.Text = xkeys1.UnitID
	End Sub
	
    Private Sub CmdRedLED_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRedLED.Click
		xkeys1.RedLED = True
	End Sub
	
    Private Sub CmdRestart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRestart.Click
		Dim length As Short
		' Only a successful reopen refreshes the labels and disables Restart. Otherwise the button
		' stays available for another try.
		xkeys1.Restart()
		If xkeys1.Opened Then
			LblConnected.Text = "Connected: " & DevName(xkeys1.DeviceName) & ", PID: " & Str(xkeys1.ProductID)
			CmdRestart.Enabled = False
			length = xkeys1.ReadSize
			' Example: a byte of 0x13 And 0x10 gives 0x10, which shows "Left"; a byte of 0x03 gives
			' 0, which shows "Right".
			If (xkeys1.ByteVal(length) And &H10s) = 0 Then
				LblProgSw.Text = "Right"
			Else
				LblProgSw.Text = "Left"
			End If
			LblUnitID.Text = xkeys1.ByteVal(length - 1)
		End If
	End Sub
	
    Private Sub CmdSetUnitID_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSetUnitID.Click
        ' CDbl then Int truncates, so "3.7" writes 3. Non-numeric text throws
        ' InvalidCastException.
        xkeys1.WriteUnitID(Int(CDbl(TxtUnitID.Text)))
	End Sub
	
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim length As Short
		DevName(1) = "X-keys Editor"
		DevName(2) = "X-keys Controller"
		DevName(3) = "X-keys Footpedal/Switch Interface/Matrix Board"
		DevName(4) = "X-keys Footpedal"
		DevName(5) = "X-keys Switch Interface"
		DevName(6) = "X-keys Matrix Board"
		DevName(7) = "X-keys Stick"
		DevName(8) = "X-keys Desktop"
		If xkeys1.Opened Then
			LblConnected.Text = "Connected: " & DevName(xkeys1.DeviceName) & ", PID: " & xkeys1.ProductID
			CmdRestart.Enabled = False
			length = xkeys1.ReadSize
			If (xkeys1.ByteVal(length) And &H10s) = 0 Then
				LblProgSw.Text = "Right"
			Else
				LblProgSw.Text = "Left"
			End If
			LblUnitID.Text = xkeys1.ByteVal(length - 1)
		Else
			LblConnected.Text = "Device Not Detected"
			CmdRestart.Enabled = True
		End If
	End Sub
	
    Private Sub xkeys1_ButtonChange(ByVal eventSender As System.Object, ByVal eventArgs As AxPIXkeys.__xkeys_ButtonChangeEvent) Handles xkeys1.ButtonChange
		Label2.Text = "Button: " & Str(eventArgs.index)
		' Shape1 holds labels 1 to 12, so only those indexes have a label to recolor. State 1
		' lights the key, and state 0 restores the default color.
		If eventArgs.index <= 12 Then
            If eventArgs.state = 1 Then
                Shape1(eventArgs.index).BackColor = System.Drawing.Color.Lime
            ElseIf eventArgs.state = 0 Then
                Shape1(eventArgs.index).BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
		End If
	End Sub
    Private Sub xkeys1_ProgSwitchChange(ByVal eventSender As System.Object, ByVal eventArgs As AxPIXkeys.__xkeys_ProgSwitchChangeEvent) Handles xkeys1.ProgSwitchChange
        If eventArgs.state = 0 Then
            LblProgSw.Text = "Right"
        ElseIf eventArgs.state = 1 Then
            LblProgSw.Text = "Left"
        End If
    End Sub 

    Private Sub xkeys1_Unplug(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles xkeys1.Unplug
        ' Re-enabling Restart lets the user reopen the device after plugging it back in.
        LblConnected.Text = "Device Disconnected"
        CmdRestart.Enabled = True
    End Sub
End Class
End Namespace
