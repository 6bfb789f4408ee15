' A PropertyGrid type converter that lists an object's properties by their PropertyOrderAttribute
' number, then by name. GetProperties pairs each property name with its order, sorts the pairs
' with PropertyOrderPair.CompareTo, and passes the sorted names to
' PropertyDescriptorCollection.Sort.
Option Explicit On

Imports System.ComponentModel

'This next bit of code is for sorting the properties in the PropertyGrid. You can change the order of the properties by simply changing the numbers in PropertyOrder.
Public Class CPropertySorter
	Inherits ExpandableObjectConverter

	''' <summary>
	''' Returning True makes the grid call GetProperties below to get the listed properties.
	''' </summary>
	Public Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
		Return True
	End Function

	Public Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
		Dim pdc As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
		Dim orderedProperties As New ArrayList()
		For Each pd As PropertyDescriptor In pdc
			Dim attribute As Attribute = pd.Attributes(GetType(PropertyOrderAttribute))
			If attribute IsNot Nothing Then
				Dim poa As PropertyOrderAttribute = DirectCast(attribute, PropertyOrderAttribute)
				orderedProperties.Add(New PropertyOrderPair(pd.Name, poa.Order))
			Else
				' Properties without the attribute get order 0. An unmarked property therefore
				' comes after one marked -1 and before one marked 1.
				orderedProperties.Add(New PropertyOrderPair(pd.Name, 0))
			End If
		Next

		orderedProperties.Sort()

		Dim propertyNames As New ArrayList()
		For Each pop As PropertyOrderPair In orderedProperties
			propertyNames.Add(pop.Name)
		Next

		' Sort returns a new collection laid out in the order of the given names.
		Return pdc.Sort(DirectCast(propertyNames.ToArray(GetType(String)), String()))
	End Function
End Class

<AttributeUsageAttribute(AttributeTargets.Property)> _
Public Class PropertyOrderAttribute
	Inherits Attribute
	Private _order As Integer


	Public Sub New(ByVal [order] As Integer)
		_order = [order]
	End Sub

	Public ReadOnly Property Order() As Integer
		Get
			Return _order
		End Get
	End Property

End Class

Public Class PropertyOrderPair
	Implements IComparable

	Private _order As Integer
	Private _name As String

	Public Sub New(ByVal name As String, ByVal order As Integer)
		_order = order
		_name = name
	End Sub

	Public ReadOnly Property Name() As String
		Get
			Return _name
		End Get
	End Property

	Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
		' Lower order comes first, and equal orders fall back to comparing names. For example,
		' comparing ("B", 1) with ("A", 2) finds 2 > 1, returns -1, and puts B first.
		Dim otherOrder As Integer = (DirectCast(obj, PropertyOrderPair))._order
		If otherOrder = _order Then
			Dim otherName As String = (DirectCast(obj, PropertyOrderPair))._name
			Return [String].Compare(_name, otherName)
		ElseIf otherOrder > _order Then
			Return -1
		End If
		Return 1
	End Function
End Class
