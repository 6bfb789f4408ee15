' Presents one packed configuration value to a property grid as separate, editable data log
' settings. Each property reads or writes one bit range of the inherited value through bv, using a
' shared section that is built once for the class. Each ShouldSerialize function compares its
' property with a fresh instance built from DefaultValue, so only settings that differ from the
' default are flagged. CDataLogConfigTypeConverter turns the base converter's generic result back
' into this class and fixes the order in which the grid lists the properties.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

<System.ComponentModel.TypeConverter(GetType(CDataLogConfigTypeConverter))> _
Public Class CDataLogConfigParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Each section's two arguments match the bit range quoted in its property's Description, high
    ''' bit first. For example, 47 and 40 give an eight-bit field, so UploadSizeLimit holds 0 to
    ''' 255.
    ''' </summary>
    Shared bvUploadSizeLimit As CBits.Section = CBits.CreateSection(47, 40)
    Shared bvTCFrames As CBits.Section = CBits.CreateSection(39, 36)
    Shared bvSatelliteUpload As CBits.Section = CBits.CreateSection(32, 32)
    Shared bvUploadAgeLimit As CBits.Section = CBits.CreateSection(31, 8)
    ''' <summary>
    ''' Sections must stay disjoint, or setting one property would change another. Bits 3 to 7 and
    ''' 33 to 35 are not claimed by any section here.
    ''' </summary>
    Shared bvUploadDirection As CBits.Section = CBits.CreateSection(2, 2)
    Shared bvRecord As CBits.Section = CBits.CreateSection(0, 0)
    Shared bvUpload As CBits.Section = CBits.CreateSection(1, 1)


    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    <Description("[47...40] Maximum length of payload for auto uplaod over air.")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property UploadSizeLimit() As Integer
        Get
            Return bv(bvUploadSizeLimit)
        End Get

        Set(ByVal Value As Integer)
            bv(bvUploadSizeLimit) = Value
        End Set
    End Property
    ''' <summary>
    ''' Follows the component model's ShouldSerialize convention: returning False lets the designer
    ''' treat the property as default and skip persisting it. DefaultParameter is rebuilt on every
    ''' call, so the comparison always uses the current DefaultValue.
    ''' </summary>
    Function ShouldSerializeUploadSizeLimit() As Boolean
        Return UploadSizeLimit <> DefaultParameter.UploadSizeLimit
    End Function

    <Description("[39...36] Number of TC frames to wait before  enabling Data Log auto upload over air.")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property TCFrames() As Integer
        Get
            Return bv(bvTCFrames)
        End Get

        Set(ByVal Value As Integer)
            bv(bvTCFrames) = Value
        End Set
    End Property
    Function ShouldSerializeTCFrames() As Boolean
        Return TCFrames <> DefaultParameter.TCFrames
    End Function

    <Description("[32...32] Enable data log auto upload via Satellite if set.")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property SatelliteUpload() As Boolean
        Get
            Return bv(bvSatelliteUpload)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvSatelliteUpload) = Value
        End Set
    End Property
    Function ShouldSerializeSatelliteUpload() As Boolean
        Return SatelliteUpload <> DefaultParameter.SatelliteUpload
    End Function

    ''' <summary>
    ''' CSecondsTypeConverter lets the grid show and accept this Integer as duration text, while the
    ''' property itself stays an Integer.
    ''' </summary>
    <Description("[31...08] Maximum age of data log records that will be automatically uploaded, expressed as hh:mm:ss or d.hh:mm:ss. Set to 0.00:00:00 for no limit.")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <System.ComponentModel.TypeConverter(GetType(CSecondsTypeConverter))> _
    Property UploadAgeLimit() As Integer
        Get
            Return bv(bvUploadAgeLimit)
        End Get

        Set(ByVal Value As Integer)
            bv(bvUploadAgeLimit) = Value
        End Set
    End Property
    Function ShouldSerializeUploadAgeLimit() As Boolean
        Return UploadAgeLimit <> DefaultParameter.UploadAgeLimit
    End Function

    Function DefaultParameter() As CDataLogConfigParameter
        Return New CDataLogConfigParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Forward is 0 and Reverse is 1, which fits the single bit 2 that UploadDirection maps onto. A
    ''' third member would not fit that field.
    ''' </summary>
    Enum EUploadDirection
        Forward
        Reverse
    End Enum

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("[02...02] Direction to automatically upload data log records")> _
    Property UploadDirection() As EUploadDirection
        Get
            Return bv(bvUploadDirection)
        End Get

        Set(ByVal Value As EUploadDirection)
            bv(bvUploadDirection) = Value
        End Set
    End Property
    Function ShouldSerializeUploadDirection() As Boolean
        Return UploadDirection <> DefaultParameter.UploadDirection
    End Function

    <Description("[00...00] Enable events to be recorded by data log")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property Record() As Boolean
        Get
            Return bv(bvRecord)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvRecord) = Value
        End Set
    End Property
    Function ShouldSerializeRecord() As Boolean
        Return Record <> DefaultParameter.Record
    End Function

    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <Description("[01...01] Enable events to be automatically uploaded by data log")> _
    Property Upload() As Boolean
        Get
            Return bv(bvUpload)
        End Get

        Set(ByVal Value As Boolean)
            bv(bvUpload) = Value
        End Set
    End Property
    Function ShouldSerializeUpload() As Boolean
        Return Upload <> DefaultParameter.Upload
    End Function
End Class

Public Class CDataLogConfigTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Lets the base converter parse the input, then rewraps any CExpandableParameter result into
    ''' this class through its Data, so the grid keeps the data log properties. Any other result is
    ''' returned unchanged.
    ''' </summary>
    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ConvertFrom = MyBase.ConvertFrom(context, culture, value)
        If TypeOf ConvertFrom Is CExpandableParameter Then
            ConvertFrom = New CDataLogConfigParameter(DirectCast(ConvertFrom, CExpandableParameter).Data)
        End If
    End Function

    Public Overloads Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Takes the value's property descriptors, filtered by the given attributes, and sorts them by
    ''' Order; PropertyDescriptorCollection.Sort places the listed names first, in that order. The
    ''' list runs from high bit to low, except that Upload (bit 1) comes before Record (bit 0). A
    ''' renamed property must also be renamed here, or it leaves the fixed order.
    ''' </summary>
    Public Overloads Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        GetProperties = ComponentModel.TypeDescriptor.GetProperties(value, attributes)

        Dim Order() As String = { _
            "UploadSizeLimit", _
            "TCFrames", _
            "SatelliteUpload", _
            "UploadAgeLimit", _
            "UploadDirection", _
            "Upload", _
            "Record"}
        Return GetProperties.Sort(Order)
    End Function

End Class
