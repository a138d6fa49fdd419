' Tests of the X-keys Switch Interface Demo, one for each thing it does, run through Form1 as the
' program joins it (Form1, Axxkeys, the DradaLio event provider and the keypad device
' stand-in), driven by the lines the device takes on standard input. What the unit shows is
' read from standard output.
Namespace Project1
Public Class Form1Tests
	Implements IDisposable
	''' <summary>
	''' Receives everything the unit prints, because the constructor points Console.Out here. The
	''' unit prints only while it is open, so nothing from an unplugged unit shows up in this text.
	''' </summary>
	Private ReadOnly shown As New StringWriter()
	''' <summary>
	''' Field initializers run before the constructor body, so this holds the console writer from
	''' before the redirect, which Dispose puts back.
	''' </summary>
	Private ReadOnly standardOutput As TextWriter = Console.Out
	''' <summary>
	''' Every form opened through Open, so that Dispose can dispose each one.
	''' </summary>
	Private ReadOnly forms As New List(Of Form1)

	Public Sub New()
		Console.SetOut(shown)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		For Each form As Form1 In forms
			form.Dispose()
		Next
		' Cleared so that a unit created later without Open takes the default device code of 5.
		Environment.SetEnvironmentVariable("XKEYS_DEVICE", Nothing)
		Console.SetOut(standardOutput)
	End Sub

	Private Function Open(ByVal deviceCode As String) As Form1
		' Must be set before the form is built, because the unit reads XKEYS_DEVICE when it is
		' created. A code of "0" creates the unit unplugged and closed.
		Environment.SetEnvironmentVariable("XKEYS_DEVICE", deviceCode)
		Dim form As New Form1()
		forms.Add(form)
		form.Show()
		Return form
	End Function

	Private Sub Type(ByVal line As String)
		' Takes the same path as a line typed on standard input. It reaches every unit still
		' registered, including those of forms opened earlier in the same test.
		AxPIXkeys.KeypadDevice.Input(line)
	End Sub

	<Fact>
	Public Sub LoadShowsTheUnitOrNone()
		Dim form As Form1 = Open("5")
		Assert.Equal("Connected: X-keys Switch Interface, PID: 1029", form.LblConnected.Text)
		Assert.False(form.CmdRestart.Enabled)
		Assert.Equal("Right", form.LblProgSw.Text)
		Assert.Equal("0", form.LblUnitID.Text)
		form = Open("0")
		Assert.Equal("Device Not Detected", form.LblConnected.Text)
		Assert.True(form.CmdRestart.Enabled)
	End Sub

	<Fact>
	Public Sub LedButtonsSetTheStatusLights()
		Dim form As Form1 = Open("5")
		form.CmdGreenLED.PerformClick()
		form.CmdRedLED.PerformClick()
		form.CmdNoLED.PerformClick()
		Assert.Equal("green LED on|red LED on|green LED off|red LED off|", shown.ToString().Replace(Environment.NewLine, "|"))
	End Sub

	<Fact>
	Public Sub SetUnitIdWritesTheWholeNumberAndRejectsText()
		Dim form As Form1 = Open("5")
		form.TxtUnitID.Text = "3.7"
		form.CmdSetUnitID.PerformClick()
		Assert.Contains("unit ID 3 written", shown.ToString())
		form.TxtUnitID.Text = "three"
		Assert.Throws(Of InvalidCastException)(Sub() form.CmdSetUnitID.PerformClick())
	End Sub

	<Fact>
	Public Sub ReadUnitIdShowsTheUnitsId()
		Dim form As Form1 = Open("5")
		form.TxtUnitID.Text = "9"
		form.CmdSetUnitID.PerformClick()
		form.CmdReadUnitID.PerformClick()
		Assert.Equal("9", form.LblUnitID.Text)
	End Sub

	<Fact>
	Public Sub RestartReopensOnlyAPluggedUnit()
		Dim form As Form1 = Open("5")
		' The switch bit stays in the unit's report through the unplug, so the form shows Left
		' once the unit is reopened further down.
		Type("switch 1")
		Type("unplug")
		' Restart sets Opened from plugged, which the unplug cleared, so the unit stays closed.
		form.CmdRestart.PerformClick()
		Assert.Equal("Device Disconnected", form.LblConnected.Text)
		Assert.True(form.CmdRestart.Enabled)
		Type("plug")
		form.CmdRestart.PerformClick()
		' The label after a reopen has two spaces after PID, unlike the one-space label shown at
		' load.
		Assert.Equal("Connected: X-keys Switch Interface, PID:  1029", form.LblConnected.Text)
		Assert.False(form.CmdRestart.Enabled)
		Assert.Equal("Left", form.LblProgSw.Text)
		form = Open("0")
		' This also reaches the first form's unit. The number replaces the new unit's device code,
		' which was 0.
		Type("plug 5")
		form.CmdRestart.PerformClick()
		Assert.Equal("Connected: X-keys Switch Interface, PID:  1029", form.LblConnected.Text)
	End Sub

	<Fact>
	Public Sub KeyPressLightsItsSquareAndReleaseRestoresIt()
		Dim form As Form1 = Open("5")
		Type("down 3")
		Assert.Equal("Button:  3", form.Label2.Text)
		Assert.Equal(System.Drawing.Color.Lime, form.Shape1(3).BackColor)
		Type("up 3")
		Assert.Equal(System.Windows.Forms.Control.DefaultBackColor, form.Shape1(3).BackColor)
		Type("down 20")
		Assert.Equal("Button:  20", form.Label2.Text)
	End Sub

	<Fact>
	Public Sub ProgramSwitchShowsLeftOrRight()
		Dim form As Form1 = Open("5")
		Type("switch 1")
		Assert.Equal("Left", form.LblProgSw.Text)
		Type("switch 0")
		Assert.Equal("Right", form.LblProgSw.Text)
	End Sub

	<Fact>
	Public Sub UnplugShowsDisconnectedAndEnablesRestart()
		Dim form As Form1 = Open("5")
		Type("unplug")
		Assert.Equal("Device Disconnected", form.LblConnected.Text)
		Assert.True(form.CmdRestart.Enabled)
	End Sub

	<Fact>
	Public Sub DefInstanceIsSharedUntilDisposed()
		Dim first As Form1 = Form1.DefInstance
		Assert.Same(first, Form1.DefInstance)
		first.Dispose()
		Dim second As Form1 = Form1.DefInstance
		Assert.NotSame(first, second)
		second.Dispose()
	End Sub
End Class
End Namespace
