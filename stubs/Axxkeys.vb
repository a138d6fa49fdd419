' Stand-in for AxPIXkeys.Axxkeys, the ActiveX wrapper generated for the keypad's control. There is
' no COM here and Mono's AxHost cannot create its window, so this is a plain Control with only the
' members the two forms call. Its control object is the keypad device stand-in (KeypadDevice),
' held as DradaLio._btnpanel; ButtonChange and Unplug reach it through DradaLio.__btnpanel_Event,
' whose provider it creates as the runtime does for a control object. Events are raised on the
' form's UI thread.
Namespace AxPIXkeys
Public Delegate Sub __xkeys_ButtonChangeEventHandler(ByVal sender As Object, ByVal e As __xkeys_ButtonChangeEvent)
Public Delegate Sub __xkeys_ProgSwitchChangeEventHandler(ByVal sender As Object, ByVal e As __xkeys_ProgSwitchChangeEvent)

Public Class __xkeys_ButtonChangeEvent
	Public index As Short
	Public state As Short
	Public Sub New(ByVal index As Short, ByVal state As Short)
		Me.index = index
		Me.state = state
	End Sub
End Class

Public Class __xkeys_ProgSwitchChangeEvent
	Public state As Short
	Public Sub New(ByVal state As Short)
		Me.state = state
	End Sub
End Class

Public Class Axxkeys
	Inherits Control
	Implements ISupportInitialize
	Private ocx As DradaLio._btnpanel
	Private unit As KeypadDevice
	Private eventMulticaster As DradaLio.__btnpanel_Event
	Public Event ButtonChange As __xkeys_ButtonChangeEventHandler
	Public Event ProgSwitchChange As __xkeys_ProgSwitchChangeEventHandler
	Public Event Unplug As EventHandler
	''' <summary>
	''' In this stub it is a plain property that never reaches the unit, whereas AxHost's OcxState
	''' carries the control's persisted state to and from the control.
	''' </summary>
	Public Property OcxState As AxHost.State

	Public Sub New()
		MyBase.New()
		unit = New KeypadDevice()
		ocx = unit
		Dim events As ComEventInterfaceAttribute = GetType(DradaLio.__btnpanel_Event).GetCustomAttributes(GetType(ComEventInterfaceAttribute), False)(0)
		eventMulticaster = Activator.CreateInstance(events.EventProvider, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic, Nothing, New Object() {ocx}, Nothing)
		AddHandler eventMulticaster.ButtonChange, AddressOf RaiseOnButtonChange
		AddHandler eventMulticaster.Unplug, AddressOf RaiseOnUnplug
		AddHandler unit.ProgSwitchChange, AddressOf RaiseOnProgSwitchChange
	End Sub

	Private Sub RaiseOnButtonChange(ByVal index As Short, ByVal state As Short)
		OnUIThread(Sub() RaiseEvent ButtonChange(Me, New __xkeys_ButtonChangeEvent(index, state)))
	End Sub

	Private Sub RaiseOnUnplug()
		OnUIThread(Sub() RaiseEvent Unplug(Me, EventArgs.Empty))
	End Sub

	Private Sub RaiseOnProgSwitchChange(ByVal state As Short)
		OnUIThread(Sub() RaiseEvent ProgSwitchChange(Me, New __xkeys_ProgSwitchChangeEvent(state)))
	End Sub

	Private Sub OnUIThread(ByVal handler As MethodInvoker)
		If InvokeRequired Then
			BeginInvoke(handler)
		Else
			handler()
		End If
	End Sub

	Public ReadOnly Property Opened As Boolean
		Get
			Return unit.Opened
		End Get
	End Property

	Public ReadOnly Property DeviceName As Short
		Get
			Return unit.DeviceName
		End Get
	End Property

	Public ReadOnly Property ProductID As Integer
		Get
			Return unit.ProductID
		End Get
	End Property

	Public ReadOnly Property ReadSize As Short
		Get
			Return KeypadDevice.ReadSize
		End Get
	End Property

	Public Function ByteVal(ByRef index As Short) As Byte
		Return unit.ByteVal(index)
	End Function

	Public Function get_ByteVal(ByRef index As Short) As Byte
		Return ByteVal(index)
	End Function

	Public ReadOnly Property UnitID As Short
		Get
			Return unit.UnitID
		End Get
	End Property

	Public WriteOnly Property GreenLED As Boolean
		Set(ByVal value As Boolean)
			unit.GreenLED = value
		End Set
	End Property

	Public WriteOnly Property RedLED As Boolean
		Set(ByVal value As Boolean)
			unit.RedLED = value
		End Set
	End Property

	Public Sub SetLED(ByVal key As Short, ByVal state As Short)
		unit.SetLED(key, state)
	End Sub

	Public Function WriteUnitID(ByRef uid As Short) As Boolean
		Return ocx.WriteUnitID(uid)
	End Function

	Public Function Restart() As Object
		Return ocx.Restart()
	End Function

	''' <summary>
	''' Empty in this stub, whereas AxHost's BeginInit and EndInit take part in creating the
	''' control. This stub creates its unit in the constructor instead.
	''' </summary>
	Public Sub BeginInit() Implements ISupportInitialize.BeginInit
	End Sub

	Public Sub EndInit() Implements ISupportInitialize.EndInit
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			CType(eventMulticaster, IDisposable).Dispose()
			unit.Close()
		End If
		MyBase.Dispose(disposing)
	End Sub
End Class
End Namespace
