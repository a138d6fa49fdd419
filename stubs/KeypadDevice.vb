' Stand-in for the X-keys keypad unit itself: a device, so it is not rebuilt. It is the control
' object behind Axxkeys: it implements DradaLio._btnpanel and the connection point that the
' DradaLio event provider advises its sinks on, and it holds the unit's state. The unit at start
' comes from the settings XKEYS_DEVICE (device code, default 5; 0 means no unit plugged in) and
' XKEYS_PID (product ID, default 1029). Lines on standard input drive it: "down N" / "up N" (key N
' pressed / released), "switch 0" / "switch 1" (program switch), "unplug" and "plug" / "plug N" (a
' unit, of device code N if given, plugged in). What the unit would show it prints as one line on
' standard output.
Namespace AxPIXkeys
Public Class KeypadDevice
	Implements DradaLio._btnpanel, UCOMIConnectionPointContainer, UCOMIConnectionPoint
	' The input report runs from byte 0 to ReadSize: the unit ID sits in byte ReadSize - 1 and the
	' program switch in bit &H10 of byte ReadSize.
	Public Const ReadSize As Short = 8
	Private Shared ReadOnly units As New List(Of KeypadDevice)
	Private Shared reader As Thread
	Private ReadOnly report(ReadSize) As Byte
	Private ReadOnly sinks As New Dictionary(Of Integer, DradaLio.__btnpanel)
	Private lastCookie As Integer
	Private plugged As Boolean
	Public DeviceName As Short
	Public ReadOnly ProductID As Integer
	Public Opened As Boolean
	Public Event ProgSwitchChange(ByVal state As Short)

	Public Sub New()
		DeviceName = Setting("XKEYS_DEVICE", 5)
		ProductID = Setting("XKEYS_PID", 1029)
		plugged = DeviceName <> 0
		Opened = plugged
		SyncLock units
			units.Add(Me)
			If reader Is Nothing Then
				reader = New Thread(AddressOf ReadInput)
				reader.IsBackground = True
				reader.Start()
			End If
		End SyncLock
	End Sub

	Private Shared Function Setting(ByVal name As String, ByVal fallback As Integer) As Integer
		Dim value As String = Environment.GetEnvironmentVariable(name)
		If String.IsNullOrEmpty(value) Then Return fallback
		Return CInt(value)
	End Function

	Private Shared Sub ReadInput()
		Dim line As String = Console.In.ReadLine()
		Do While line IsNot Nothing
			Input(line)
			line = Console.In.ReadLine()
		Loop
	End Sub

	''' <summary>
	''' Takes one line as typed on standard input and hands it to every unit in use.
	''' </summary>
	Public Shared Sub Input(ByVal line As String)
		Dim words() As String = Split(Trim(line))
		Dim number As Short = 0
		If words.Length > 1 Then number = CShort(Val(words(1)))
		Dim current() As KeypadDevice
		SyncLock units
			current = units.ToArray()
		End SyncLock
		For Each unit As KeypadDevice In current
			Select Case words(0)
				Case "down"
					unit.KeyChange(number, 1)
				Case "up"
					unit.KeyChange(number, 0)
				Case "switch"
					unit.MoveSwitch(number)
				Case "unplug"
					unit.Unplugged()
				Case "plug"
					unit.plugged = True
					If number <> 0 Then unit.DeviceName = number
			End Select
		Next
	End Sub

	Public Sub Close()
		SyncLock units
			units.Remove(Me)
		End SyncLock
	End Sub

	Private Sub KeyChange(ByVal index As Short, ByVal state As Short)
		If Not Opened Then Return
		For Each sink As DradaLio.__btnpanel In Advised()
			sink.ButtonChange(index, state)
		Next
	End Sub

	Private Sub MoveSwitch(ByVal state As Short)
		If Not Opened Then Return
		If state = 0 Then
			report(ReadSize) = report(ReadSize) And Not &H10
		Else
			report(ReadSize) = report(ReadSize) Or &H10
		End If
		RaiseEvent ProgSwitchChange(state)
	End Sub

	Private Sub Unplugged()
		If Not plugged Then Return
		plugged = False
		Opened = False
		For Each sink As DradaLio.__btnpanel In Advised()
			sink.Unplug()
		Next
	End Sub

	Private Function Advised() As DradaLio.__btnpanel()
		SyncLock sinks
			Return New List(Of DradaLio.__btnpanel)(sinks.Values).ToArray()
		End SyncLock
	End Function

	Public Function ByteVal(ByVal index As Short) As Byte
		Return report(index)
	End Function

	Public ReadOnly Property UnitID As Short
		Get
			Return report(ReadSize - 1)
		End Get
	End Property

	Public WriteOnly Property GreenLED As Boolean
		Set(ByVal value As Boolean)
			Show("green LED " & IIf(value, "on", "off"))
		End Set
	End Property

	Public WriteOnly Property RedLED As Boolean
		Set(ByVal value As Boolean)
			Show("red LED " & IIf(value, "on", "off"))
		End Set
	End Property

	Public Sub SetLED(ByVal key As Short, ByVal state As Short)
		Show("key " & key & " light " & IIf(state = 0, "off", "on"))
	End Sub

	Private Sub Show(ByVal text As String)
		If Opened Then Console.WriteLine(text)
	End Sub

	''' <summary>
	''' Writes the unit ID into the unit; it fails when the unit is not open or the ID does not fit
	''' in the report byte.
	''' </summary>
	Public Function WriteUnitID(ByRef newUID As Short) As Boolean Implements DradaLio._btnpanel.WriteUnitID
		If Not Opened OrElse newUID < 0 OrElse newUID > 255 Then Return False
		report(ReadSize - 1) = newUID
		Show("unit ID " & newUID & " written")
		Return True
	End Function

	''' <summary>
	''' Fills the _btnpanel slot that Visual Basic hides as a vtable gap; the runtime binds it by name.
	''' </summary>
	Public Overridable Sub _VtblGap7_482()
	End Sub

	Public Function Restart() As Object Implements DradaLio._btnpanel.Restart
		Opened = plugged
		Return Nothing
	End Function

	Public Sub FindConnectionPoint(ByRef riid As Guid, ByRef ppCP As UCOMIConnectionPoint) Implements UCOMIConnectionPointContainer.FindConnectionPoint
		If riid = GetType(DradaLio.__btnpanel).GUID Then ppCP = Me
	End Sub

	Public Sub EnumConnectionPoints(ByRef ppEnum As UCOMIEnumConnectionPoints) Implements UCOMIConnectionPointContainer.EnumConnectionPoints
		Throw New NotImplementedException()
	End Sub

	Public Sub GetConnectionInterface(ByRef pIID As Guid) Implements UCOMIConnectionPoint.GetConnectionInterface
		pIID = GetType(DradaLio.__btnpanel).GUID
	End Sub

	Public Sub GetConnectionPointContainer(ByRef ppCPC As UCOMIConnectionPointContainer) Implements UCOMIConnectionPoint.GetConnectionPointContainer
		ppCPC = Me
	End Sub

	Public Sub Advise(ByVal pUnkSink As Object, ByRef pdwCookie As Integer) Implements UCOMIConnectionPoint.Advise
		SyncLock sinks
			lastCookie += 1
			sinks.Add(lastCookie, pUnkSink)
			pdwCookie = lastCookie
		End SyncLock
	End Sub

	Public Sub Unadvise(ByVal dwCookie As Integer) Implements UCOMIConnectionPoint.Unadvise
		SyncLock sinks
			sinks.Remove(dwCookie)
		End SyncLock
	End Sub

	Public Sub EnumConnections(ByRef ppEnum As UCOMIEnumConnections) Implements UCOMIConnectionPoint.EnumConnections
		Throw New NotImplementedException()
	End Sub
End Class
End Namespace
