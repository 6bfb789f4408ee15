Imports System.ComponentModel

''' <summary>
''' Base class for objects shown in a PropertyGrid. A derived class decides per property name
''' whether the grid lists it, locks it and what caption it shows; a FriendlyPropertyName
''' attribute on the property gives the caption where PropertyFriendlyName gives none.
''' </summary>
Public Class CFriendlyTypeDescriptor
    Implements ICustomTypeDescriptor

    ''' <summary>
    ''' The grid asks these three Overridable hooks about each property by name. By default every
    ''' property is shown, none is locked and none gets a caption, so the caption then comes from
    ''' the attribute or the property's own DisplayName.
    ''' </summary>
    Protected Overridable Function PropertyVisible(ByVal PropertyName As String) As Boolean
        Return True
    End Function

    Protected Overridable Function PropertyReadOnly(ByVal PropertyName As String) As Boolean
        Return False
    End Function

    Protected Overridable Function PropertyFriendlyName(ByVal PropertyName As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' The True argument (noCustomTypeDesc) makes TypeDescriptor read the type by reflection
    ''' instead of calling back into this ICustomTypeDescriptor, which would recurse without end.
    ''' Properties that PropertyVisible rejects are dropped, and the rest keep TypeDescriptor's
    ''' order, each wrapped so the owner decides its caption and lock.
    ''' </summary>
    Public Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Dim lProperties As New List(Of PropertyDescriptor)
        For Each lProperty As PropertyDescriptor In TypeDescriptor.GetProperties(Me, attributes, True)
            If PropertyVisible(lProperty.Name) Then
                lProperties.Add(New CFriendlyPropertyDescriptor(Me, lProperty))
            End If
        Next
        Return New PropertyDescriptorCollection(lProperties.ToArray())
    End Function

    ''' <summary>
    ''' Nothing means no attribute filter, so this form lists the same properties as the filtered
    ''' one with no filter.
    ''' </summary>
    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        Return GetProperties(Nothing)
    End Function

    ''' <summary>
    ''' This member and the ones below hand on to TypeDescriptor with noCustomTypeDesc True, for the
    ''' same reason as GetProperties: they give the plain reflected answer without re-entering this
    ''' class.
    ''' </summary>
    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        Return TypeDescriptor.GetAttributes(Me, True)
    End Function

    Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return TypeDescriptor.GetClassName(Me, True)
    End Function

    Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return TypeDescriptor.GetComponentName(Me, True)
    End Function

    Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return TypeDescriptor.GetConverter(Me, True)
    End Function

    Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return TypeDescriptor.GetDefaultEvent(Me, True)
    End Function

    Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        Return TypeDescriptor.GetDefaultProperty(Me, True)
    End Function

    Public Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
    End Function

    Public Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, attributes, True)
    End Function

    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function

    ''' <summary>
    ''' The wrapped descriptors read and write the object passed to them, and the grid is told that
    ''' object is Me for every property.
    ''' </summary>
    Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        Return Me
    End Function

    ''' <summary>
    ''' Wraps a property of the owner, asking the owner for its caption and read-only state.
    ''' </summary>
    Private Class CFriendlyPropertyDescriptor
        Inherits PropertyDescriptor

        Private mOwner As CFriendlyTypeDescriptor
        Private mProperty As PropertyDescriptor

        Public Sub New(ByVal Owner As CFriendlyTypeDescriptor, ByVal PropertyDescriptor As PropertyDescriptor)
            ' MyBase.New(PropertyDescriptor) copies the wrapped property's name and attributes, so
            ' Name and Attributes below are those of the original property.
            MyBase.New(PropertyDescriptor)
            mOwner = Owner
            mProperty = PropertyDescriptor
        End Sub

        ''' <summary>
        ''' The caption is chosen in order: the owner's PropertyFriendlyName, then a
        ''' FriendlyPropertyName attribute, then the wrapped DisplayName. For example, if the owner
        ''' gives Nothing for "Baud" and the property carries FriendlyPropertyName("Baud rate"), the
        ''' grid shows "Baud rate".
        ''' </summary>
        Public Overrides ReadOnly Property DisplayName() As String
            Get
                Dim lName As String = mOwner.PropertyFriendlyName(Name)
                If lName Is Nothing Then
                    Dim lAttribute As FriendlyPropertyNameAttribute = CType(Attributes(GetType(FriendlyPropertyNameAttribute)), FriendlyPropertyNameAttribute)
                    If lAttribute Is Nothing Then
                        Return mProperty.DisplayName
                    End If
                    lName = lAttribute.FriendlyName
                End If
                Return lName
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                ' The owner can only add a lock: a property the wrapped descriptor reports
                ' read-only stays read-only whatever PropertyReadOnly returns.
                Return mProperty.IsReadOnly OrElse mOwner.PropertyReadOnly(Name)
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return mProperty.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return mProperty.PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property Converter() As TypeConverter
            Get
                Return mProperty.Converter
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            ' Reset is offered only while the property is editable here. A property the owner
            ' locks therefore shows no Reset, even when the wrapped descriptor could reset it.
            Return Not IsReadOnly AndAlso mProperty.CanResetValue(component)
        End Function

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return mProperty.GetValue(component)
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
            ' ResetValue and SetValue go straight to the wrapped descriptor without checking
            ' IsReadOnly. The owner's lock holds only where the caller consults IsReadOnly or
            ' CanResetValue first.
            mProperty.ResetValue(component)
        End Sub

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            mProperty.SetValue(component, value)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return mProperty.ShouldSerializeValue(component)
        End Function

    End Class

End Class

''' <summary>
''' The caption a PropertyGrid shows for a property of a CFriendlyTypeDescriptor.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class FriendlyPropertyNameAttribute
    Inherits Attribute

    Private mFriendlyName As String

    Public Sub New(ByVal FriendlyName As String)
        mFriendlyName = FriendlyName
    End Sub

    ''' <summary>
    ''' DisplayName reads this only when the owner's PropertyFriendlyName returns Nothing.
    ''' </summary>
    Public ReadOnly Property FriendlyName() As String
        Get
            Return mFriendlyName
        End Get
    End Property

End Class
