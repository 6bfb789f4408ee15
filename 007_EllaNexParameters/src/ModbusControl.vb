Imports System.ComponentModel
Imports System.Drawing.Design
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration.CParameters
Imports EllaNex.UI.Dialogs
Imports EllaNex.Utilities

''' <summary>
''' Packs RS-485 Modbus settings into one value: an 8-bit lifetime in the lowest byte and single-bit
''' flags in bits 27 to 31.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CModbusControlTypeConverter))> _
Public Class CModbusControlParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Wraps an already packed value as it is, and the type converter uses it to turn a generic
    ''' parsed parameter back into this type.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Binds the value to one configuration element of a parameter set, and the base class does the
    ''' lookup.
    ''' </summary>
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds a new instance from the base class's default value on every call, so each
    ''' ShouldSerialize method compares one field with the same field of the default.
    ''' </summary>
    Public Function DefaultParameter() As CModbusControlParameter
        Return New CModbusControlParameter(Me.DefaultValue())
    End Function

    ''' <summary>
    ''' Eight bits allow 0 to 255 minutes. For example, 90 shows as 01:30, and the largest value,
    ''' 255, shows as 04:15.
    ''' </summary>
    Private Shared bvRxDataLifetime As Section = CreateSection(7, 0)
    <TypeConverter(GetType(CMinutesTypeConverter))> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    <Description("[07...00] Number of minutes that received modbus data remains valid, expressed as hh:mm")> _
    Public Property RxDataLifetime() As Integer
        Get
            ' Reads only bits 7 to 0 through the section indexer, so the flags in the upper bits
            ' never affect the minutes.
            Return bv(bvRxDataLifetime)
        End Get
        Set(ByVal Value As Integer)
            ' Writes through the section so that only the lifetime byte of the packed value is
            ' targeted and the flag bits stay as they are.
            bv(bvRxDataLifetime) = Value
        End Set
    End Property
    ''' <summary>
    ''' The property grid calls ShouldSerializeX by naming convention, and a True result shows the
    ''' field as changed from its default; for example, if both values are 90, the result is False.
    ''' </summary>
    Function ShouldSerializeRxDataLifetime() As Boolean
        Return RxDataLifetime <> DefaultParameter.RxDataLifetime
    End Function

    ''' <summary>
    ''' Spans bits 8 to 26, which is 26 - 8 + 1 = 19 bits, and no property in this class exposes
    ''' them.
    ''' </summary>
    Private Shared bvReserved As Section = CreateSection(26, 8)

    ''' <summary>
    ''' When the start and end bits are the same, the section is one bit wide, so the property can
    ''' read and write it as a Boolean.
    ''' </summary>
    Private Shared bvLine1HighOnTx As Section = CreateSection(27, 27)
    <Description("[27...27] Line 1 set to high to indicate RS-485 transmit")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Line1HighOnTx() As Boolean
        Get
            Return bv(bvLine1HighOnTx)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvLine1HighOnTx) = Value
        End Set
    End Property
    Function ShouldSerializeLine1HighOnTx() As Boolean
        Return Line1HighOnTx <> DefaultParameter.Line1HighOnTx
    End Function

    Private Shared bvMonitorTx As Section = CreateSection(28, 28)
    <Description("[28...28] RS-485 received data echoed to serial port")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property MonitorRx() As Boolean
        Get
            Return bv(bvMonitorRx)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvMonitorRx) = Value
        End Set
    End Property
    Function ShouldSerializeMonitorRx() As Boolean
        Return MonitorRx <> DefaultParameter.MonitorRx
    End Function

    Private Shared bvMonitorRx As Section = CreateSection(29, 29)
    <Description("[29...29] RS-485 transmitted data echoed to serial port")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property MonitorTx() As Boolean
        Get
            Return bv(bvMonitorTx)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvMonitorTx) = Value
        End Set
    End Property
    Function ShouldSerializeMonitorTx() As Boolean
        Return MonitorTx <> DefaultParameter.MonitorTx
    End Function

    ''' <summary>
    ''' Like the other single-bit sections, this one sits above the reserved range, so setting it
    ''' leaves the lifetime byte unchanged.
    ''' </summary>
    Private Shared bvMonitorErrors As Section = CreateSection(30, 30)
    <RefreshProperties(RefreshProperties.Repaint)> _
    <Description("[30...30] RS-485 errors reported to serial port")> _
    Public Property MonitorErrors() As Boolean
        Get
            Return bv(bvMonitorErrors)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvMonitorErrors) = Value
        End Set
    End Property
    Function ShouldSerializeMonitorErrors() As Boolean
        Return MonitorErrors <> DefaultParameter.MonitorErrors
    End Function

    ''' <summary>
    ''' Bit 31 is the top bit of the 32-bit value.
    ''' </summary>
    Private Shared bvEnable As Section = CreateSection(31, 31)
    ''' <summary>
    ''' RefreshProperties.Repaint makes the grid redraw after an edit, so the collapsed parent value
    ''' shows the new packed number.
    ''' </summary>
    <Description("[31...31] Enable RS-485 using Line 2/3 for Rx/Tx (parameter 0ea must also be set appropriately)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Enable() As Boolean
        Get
            Return bv(bvEnable)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvEnable) = Value
        End Set
    End Property
    Function ShouldSerializeEnable() As Boolean
        Return Enable <> DefaultParameter.Enable
    End Function

End Class

''' <summary>
''' Lets the property grid parse and expand a Modbus control value while keeping its concrete type.
''' </summary>
Public Class CModbusControlTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Rewraps the base result as a CModbusControlParameter so the grid keeps showing the Modbus
    ''' fields after text entry. Results of any other type are returned as they are.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ' The base converter parses the text, and its result has the generic parameter type
        ' whenever parsing succeeds.
        Dim RetVal As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf RetVal Is CExpandableParameter Then
            ' Only the packed Data is carried over, so the new object has exactly the parsed bits
            ' with no separate copy of the field values.
            RetVal = New CModbusControlParameter(CType(RetVal, CExpandableParameter).Data)
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Returning True lets the grid expand the value into its individual fields.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Lists the public properties of the value that match the grid's attribute filter, then orders
    ''' them so the flags appear before the lifetime.
    ''' </summary>
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim collection As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Enable comes first and RxDataLifetime, the lowest bits, comes last. Properties not
        ' listed follow alphabetically.
        Return collection.Sort(New String() {"Enable", "MonitorErrors", "MonitorRx", "MonitorTx", "Line1HighOnTx", "RxDataLifetime"})
    End Function

End Class
