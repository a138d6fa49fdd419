' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.LabelArray of the VB6 compatibility library,
' which is not to be had here. It keeps the labels that the designer code registers by index, so
' that Shape1(index) gives the label set for that index.
Namespace Microsoft.VisualBasic.Compatibility.VB6
Public Class LabelArray
	Inherits Component
	Implements ISupportInitialize
	Private ReadOnly labels As New Dictionary(Of Short, Label)
	Public Sub New(ByVal container As IContainer)
		MyBase.New()
		container.Add(Me)
	End Sub
	Public Sub SetIndex(ByVal label As Label, ByVal index As Short)
		labels(index) = label
	End Sub
	Default Public ReadOnly Property Item(ByVal index As Short) As Label
		Get
			Return labels(index)
		End Get
	End Property
	Public Sub BeginInit() Implements ISupportInitialize.BeginInit
	End Sub
	Public Sub EndInit() Implements ISupportInitialize.EndInit
	End Sub
End Class
End Namespace
