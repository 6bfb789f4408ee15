#Region "Imports"

Imports System.ComponentModel
Imports System.Drawing.Design
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities

#End Region

#Region "Type Converter"

''' <summary>
''' Rebuilds the base conversion result as a CSatelliteBBParameter so that its own properties
''' are listed.
''' </summary>
Public Class CSatelliteBBTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Base conversion runs first; only a result that is a CExpandableParameter gets replaced, and
    ''' any other result is returned exactly as the base produced it.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        Dim lValue As Object

        lValue = MyBase.ConvertFrom(context, culture, value)

        ' TypeOf is False for Nothing, so a null base result skips the rebuild and is returned as
        ' Nothing.
        If TypeOf lValue Is CExpandableParameter Then

            ' The replacement is built from the base result's Data alone.
            lValue = New CSatelliteBBParameter(CType(lValue, CExpandableParameter).Data)

        End If

        Return lValue

    End Function

    ''' <summary>
    ''' Returning True unconditionally makes property grids query GetProperties for every value,
    ''' including Nothing.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim lProps As ComponentModel.PropertyDescriptorCollection

        ' Properties are read from the value's own runtime type and filtered by the caller's
        ' attributes.
        lProps = TypeDescriptor.GetProperties(value, attributes)

        ' UniqueWord is shown before BulletinBoardChannel. Unlisted properties follow in
        ' alphabetical order.
        Return lProps.Sort(New String() _
        { _
            "UniqueWord", _
            "BulletinBoardChannel" _
        })
    End Function

End Class

#End Region
