' Maps packed configuration words onto property-grid rows. Each parameter class names inclusive
' bit sections of one raw value and exposes each section as a typed property through the base
' indexer bv, so all properties of an instance read and write the same underlying number. A paired
' converter, linked by the class's TypeConverter attribute, turns the base converter's generic
' result back into that specific class and fixes the order of the expanded rows. Each
' ShouldSerialize method compares its field with the same field of a fresh instance built from
' DefaultValue, so only fields that differ from the default count as changed.
Imports EllaNex.Configuration

#Region "CGPSCommModeTypeConverter"

''' <summary>
''' Follows the same three steps as the converters below for CGPSCommModeParameter: base conversion,
''' re-wrap as the specific class, fixed row order.
''' </summary>
Public Class CGPSCommModeTypeConverter
  Inherits CExpandableParameterTypeConverter

  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Dim ConvertedValue As Object = MyBase.ConvertFrom(context, culture, value)
    ' The base converter yields a generic CExpandableParameter, which has none of the specific
    ' properties. Re-wrapping its Data in the specific class lets the grid list those properties.
    ' Any other result, including Nothing, is passed back unchanged.
    If _
    TypeOf ConvertedValue Is CExpandableParameter Then ConvertedValue = _
    New CGPSCommModeParameter(DirectCast(ConvertedValue, CExpandableParameter).Data)
    Return ConvertedValue
  End Function

  Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
    ' Returning True tells the property grid to offer an expand button and to call GetProperties
    ' for the child rows.
    Return True
  End Function

  Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
    ' PropertyDescriptorCollection.Sort with a name array puts the listed properties first, in
    ' that order, and any others after them alphabetically. Without it the rows would appear in
    ' alphabetical order.
    With System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)
      Return _
      .Sort(New String() {"NMEABlock", "NMEAInput", "NMEAOutput"})
    End With
  End Function

End Class

#End Region

#Region "CGPSConfig"

''' <summary>
''' GPS settings packed into one value that reaches up to bit 56, so it needs more than 32 bits, as
''' the ULong constructor allows. The bracketed range at the start of each property Description
''' gives the property's section.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CGPSConfigTypeConverter))> Public Class CGPSConfigParameter
  Inherits CExpandableParameter

  ''' <summary>
  ''' The four values 0 to 3 fill the two bits 33..32 exactly, so every stored pattern has a named
  ''' member.
  ''' </summary>
  Public Enum ESatNavigation
    <System.ComponentModel.Description("GPS + GLONASS")> GPSANDGLONASS = 0
    <System.ComponentModel.Description("GPS")> GPS = 1
    <System.ComponentModel.Description("GLONASS")> GLONASS = 2
    <System.ComponentModel.Description("Reserved")> Reserved = 3
  End Enum

  ''' <summary>
  ''' Stored in the four bits 31..28. Only 0 to 3 are named, so a raw 4 to 15 would read back as an
  ''' unnamed enum value.
  ''' </summary>
  Public Enum EReceiverMode
    Normal = 0
    Fast = 1
    SuperSense = 2
    Auto = 3
  End Enum

  ''' <summary>
  ''' Stored in bits 21..20. The four members cover every two-bit pattern.
  ''' </summary>
  Public Enum ENmeaSource
    GPS = 0
    GLONASS = 1
    SerialPort = 2
    <System.ComponentModel.Description("GPS + GLONASS")> GPSANDGLONASS = 3
  End Enum

  Public Enum ETestMode
    Normal = 0
    Force2D = 1
    ForceDiagReport = 2
    Reserved = 3
  End Enum

#Region "Bit Vector Definitions"

  ''' <summary>
  ''' CreateSection takes (high bit, low bit), both inclusive; (56, 56) is a single bit. The width
  ''' limits each field: 55..48 and 7..0 are eight bits each, holding 0 to 255. The sections are
  ''' Shared because the layout is the same for every instance.
  ''' </summary>
  Private Shared bvTxPowerOff As Bits.CBits.Section = Bits.CBits.CreateSection(56, 56)
  Private Shared bvResetDelay As Bits.CBits.Section = Bits.CBits.CreateSection(55, 48)
  Private Shared bvReserved As Bits.CBits.Section = Bits.CBits.CreateSection(47, 35)
  Private Shared bvToggle As Bits.CBits.Section = Bits.CBits.CreateSection(34, 34)
  Private Shared bvSatNavigation As Bits.CBits.Section = Bits.CBits.CreateSection(33, 32)
  Private Shared bvReceiverMode As Bits.CBits.Section = Bits.CBits.CreateSection(31, 28)
  Private Shared bvForceDiagnostic As Bits.CBits.Section = Bits.CBits.CreateSection(27, 27)
  Private Shared bvEnableDiagnostic As Bits.CBits.Section = Bits.CBits.CreateSection(26, 26)
  Private Shared bvNmeaSource As Bits.CBits.Section = Bits.CBits.CreateSection(21, 20)
  Private Shared bvAutoPower As Bits.CBits.Section = Bits.CBits.CreateSection(7, 0)
#End Region

  ''' <summary>
  ''' Wraps an existing packed value. DefaultParameter and CGPSConfigTypeConverter.ConvertFrom both
  ''' build instances this way.
  ''' </summary>
  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  ''' <summary>
  ''' Ties the instance to one element of a CParameters set. Where the value comes from is left to
  ''' the base constructor.
  ''' </summary>
  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
    MyBase.New(Parameters, ConfigElement)
  End Sub

  ''' <summary>
  ''' Shadows the base member so callers get the GPS-specific type. A new object is built from
  ''' DefaultValue on every call, so each ShouldSerialize check builds one.
  ''' </summary>
  Public Shadows Function DefaultParameter() As CGPSConfigParameter
    Return New CGPSConfigParameter(DefaultValue)
  End Function

  ''' <summary>
  ''' Eight bits wide, so only 0 to 255 can be stored. The attached CSecondsTypeConverter handles
  ''' the text form the grid shows.
  ''' </summary>
  <System.ComponentModel.Description("[07...00] Time from fix obtained to GPS powered down, if enabled by active power mode (hh:mm:ss)"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.TypeConverter(GetType(CSecondsTypeConverter))>
  Public Property AutoPower() As Integer
    Get
      Return bv(bvAutoPower)
    End Get
    Set(ByVal Value As Integer)
      bv(bvAutoPower) = Value
    End Set
  End Property
  Public Function ShouldSerializeAutoPower() As Boolean
    ' By the designer convention, False leaves the row non-bold and the field out of serialized
    ' output. Only this field is compared, so other fields that differ from the default do not
    ' affect the result.
    Return AutoPower <> DefaultParameter.AutoPower
  End Function

  <System.ComponentModel.Description("[27...27] Return report immediately if no GPS fix available (don't wait for polled message timeout)"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property ForceDiagnostic() As Boolean
    Get
      Return bv(bvForceDiagnostic)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvForceDiagnostic) = Value
    End Set
  End Property
  Public Function ShouldSerializeForceDiagnostic() As Boolean
    Return ForceDiagnostic <> DefaultParameter.ForceDiagnostic
  End Function

  <System.ComponentModel.Description("[26...26] Report contains diagnostic information in place of latitude/longitude if no GPS fix available"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property EnableDiagnostic() As Boolean
    Get
      Return bv(bvEnableDiagnostic)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvEnableDiagnostic) = Value
    End Set
  End Property
  Public Function ShouldSerializeEnableDiagnostic() As Boolean
    Return EnableDiagnostic <> DefaultParameter.EnableDiagnostic
  End Function

  ''' <summary>
  ''' CEnumDescriptionTypeConverter is attached so that members with a Description, such as
  ''' GPSANDGLONASS (3), can be shown by that text.
  ''' </summary>
  <System.ComponentModel.Description("[21...20] Strategy for acquiring fix"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.TypeConverter(GetType(CEnumDescriptionTypeConverter))>
  Public Property NmeaSource() As ENmeaSource
    Get
      ' The value read from bv becomes ENmeaSource by implicit conversion. Raw 0, 1, 2 and 3 give
      ' GPS, GLONASS, SerialPort and GPSANDGLONASS.
      Return bv(bvNmeaSource)
    End Get
    Set(ByVal Value As ENmeaSource)
      bv(bvNmeaSource) = Value
    End Set
  End Property
  Public Function ShouldSerializeNmeaSource() As Boolean
    Return NmeaSource <> DefaultParameter.NmeaSource
  End Function

  <System.ComponentModel.Description("[31...28] Strategy for acquiring fix"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property ReceiverMode() As EReceiverMode
    Get
      ' There is no enum converter attribute here, so the grid's standard enum handling applies,
      ' using the member names Normal, Fast, SuperSense and Auto.
      Return bv(bvReceiverMode)
    End Get
    Set(ByVal Value As EReceiverMode)
      bv(bvReceiverMode) = Value
    End Set
  End Property
  Public Function ShouldSerializeReceiverMode() As Boolean
    Return ReceiverMode <> DefaultParameter.ReceiverMode
  End Function

  <System.ComponentModel.Description("[33...32] Satellite Navigation"), System.ComponentModel.TypeConverter(GetType(CEnumDescriptionTypeConverter)), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property SatNavigation() As ESatNavigation
    Get
      Return bv(bvSatNavigation)
    End Get
    Set(ByVal Value As ESatNavigation)
      ' Two bits, so Reserved (3) sets both bits 33 and 32, and GPSANDGLONASS (0) clears both.
      bv(bvSatNavigation) = Value
    End Set
  End Property
  Public Function ShouldSerializeSatNavigation() As Boolean
    Return SatNavigation <> DefaultParameter.SatNavigation
  End Function

  <System.ComponentModel.Description("[34...34] Toggle between GPS and GLONASS on fix timeout."), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property ToggleOnTimeout() As Boolean
    Get
      ' Stored inverted. A clear bit 34 reads as True, so a raw value of 0 gives ToggleOnTimeout =
      ' True.
      Return Not CBool(bv(bvToggle))
    End Get
    Set(ByVal Value As Boolean)
      ' Writing the negation keeps the round trip consistent: setting True clears bit 34, which
      ' the getter reads back as True.
      bv(bvToggle) = Not Value
    End Set
  End Property
  Public Function ShouldSerializeToggleOnTimeout() As Boolean
    ' Compares logical (already inverted) values, so the check uses the same meaning the grid
    ' shows.
    Return ToggleOnTimeout <> DefaultParameter.ToggleOnTimeout
  End Function

  <System.ComponentModel.Description("[55...48] Maximum wait time for GPS 3D fix before power cycling the GPS as hh:mm"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.TypeConverter(GetType(CMinutesTypeConverter))>
  Public Property ResetDelay() As Integer
    Get
      ' Bits 55..48 give at most 255. CMinutesTypeConverter is attached for the hh:mm form named
      ' in the description.
      Return bv(bvResetDelay)
    End Get
    Set(ByVal Value As Integer)
      bv(bvResetDelay) = Value
    End Set
  End Property
  Public Function ShouldSerializeResetDelay() As Boolean
    Return ResetDelay <> DefaultParameter.ResetDelay
  End Function

  <System.ComponentModel.Description("[56...56] Power off the GPS during transmit."), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property TxPowerOff() As Boolean
    Get
      ' Same inversion as ToggleOnTimeout, on bit 56, the highest bit in this layout. A set bit
      ' reads as False.
      Return Not CBool(bv(bvTxPowerOff))
    End Get
    Set(ByVal Value As Boolean)
      ' Setting True clears bit 56, so the default raw 0 in that bit means the GPS is powered off
      ' during transmit.
      bv(bvTxPowerOff) = Not Value
    End Set
  End Property
  Public Function ShouldSerializeTxPowerOff() As Boolean
    ' Like the other checks, this builds a new default instance and compares only this one field.
    Return TxPowerOff <> DefaultParameter.TxPowerOff
  End Function

End Class

Public Class CGPSConfigTypeConverter
  Inherits CExpandableParameterTypeConverter

  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    ' Re-wraps the base result as CGPSConfigParameter so its nine properties can be expanded.
    ' Other results are returned as they are.
    Dim ConvertedValue As Object = MyBase.ConvertFrom(context, culture, value)
    If _
    TypeOf ConvertedValue Is CExpandableParameter Then ConvertedValue = _
    New CGPSConfigParameter(DirectCast(ConvertedValue, CExpandableParameter).Data)
    Return ConvertedValue
  End Function

  Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
    ' Enables expansion of the packed value into its nine field rows.
    Return True
  End Function

  Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
    With System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)
      ' The names run from the highest section to the lowest: TxPowerOff (56), ResetDelay
      ' (55..48), and so on down to AutoPower (7..0). The grid rows therefore follow the bit order
      ' of the descriptions.
      Return _
      .Sort(New String() {"TxPowerOff", "ResetDelay", "ToggleOnTimeout", "SatNavigation", "ReceiverMode", "ForceDiagnostic", "EnableDiagnostic", "NmeaSource", "AutoPower"})
    End With
  End Function
End Class
#End Region

#Region "CToneAction"
''' <summary>
''' Four alert slots, one byte each: alert n takes bits 8n+7..8n. The top bit of the byte is the
''' enable flag and the low seven bits are the action code.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CToneActionsTypeConverter))> Public Class CToneActionsParameter
  Inherits CExpandableParameter

#Region "Bit Vector Definitions"

  ''' <summary>
  ''' For example, alert 1 is enable bit 15 and action bits 14..8. The seven action bits allow codes
  ''' 0 to 127.
  ''' </summary>
  Private Shared bvAlert3Enable As Bits.CBits.Section = Bits.CBits.CreateSection(31, 31)
  Private Shared bvAlert3Action As Bits.CBits.Section = Bits.CBits.CreateSection(30, 24)
  Private Shared bvAlert2Enable As Bits.CBits.Section = Bits.CBits.CreateSection(23, 23)
  Private Shared bvAlert2Action As Bits.CBits.Section = Bits.CBits.CreateSection(22, 16)
  Private Shared bvAlert1Enable As Bits.CBits.Section = Bits.CBits.CreateSection(15, 15)
  Private Shared bvAlert1Action As Bits.CBits.Section = Bits.CBits.CreateSection(14, 8)
  Private Shared bvAlert0Enable As Bits.CBits.Section = Bits.CBits.CreateSection(7, 7)
  Private Shared bvAlert0Action As Bits.CBits.Section = Bits.CBits.CreateSection(6, 0)

#End Region

  ''' <summary>
  ''' Wraps a raw packed value. DefaultParameter and the tone-actions converter use this
  ''' constructor.
  ''' </summary>
  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  ''' <summary>
  ''' Takes its value from one element of a CParameters set through the base constructor.
  ''' </summary>
  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
    MyBase.New(Parameters, ConfigElement)
  End Sub

  Public Shadows Function DefaultParameter() As CToneActionsParameter
    ' A fresh instance is built on each call, so every ShouldSerialize check below compares
    ' against an unchanged default.
    Return New CToneActionsParameter(DefaultValue)
  End Function

  ''' <summary>
  ''' Enable and action are separate sections. Clearing the enable bit leaves the stored action code
  ''' in bits 30..24 unchanged.
  ''' </summary>
  <System.ComponentModel.Description("[31...31] Enable execution of action when alert code 3 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert3Enable() As Boolean
    Get
      Return bv(bvAlert3Enable)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvAlert3Enable) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert3Enable() As Boolean
    Return Alert3Enable <> DefaultParameter.Alert3Enable
  End Function

  <System.ComponentModel.Description("[30...24] Action to execute when alert code 3 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert3Action() As Integer
    Get
      ' Seven bits (30..24), so the code is 0 to 127.
      Return bv(bvAlert3Action)
    End Get
    Set(ByVal Value As Integer)
      bv(bvAlert3Action) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert3Action() As Boolean
    Return Alert3Action <> DefaultParameter.Alert3Action
  End Function

  <System.ComponentModel.Description("[23...23] Enable execution of action when alert code 2 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert2Enable() As Boolean
    Get
      ' Bit 23 is the top bit of the second byte. Setting it touches only that byte's enable flag,
      ' not the alert 2 action.
      Return bv(bvAlert2Enable)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvAlert2Enable) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert2Enable() As Boolean
    Return Alert2Enable <> DefaultParameter.Alert2Enable
  End Function

  <System.ComponentModel.Description("[22...16] Action to execute when alert code 2 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert2Action() As Integer
    Get
      Return bv(bvAlert2Action)
    End Get
    Set(ByVal Value As Integer)
      ' Writes bits 22..16 and leaves the enable bit at 23 as it is, with 0 to 127 as the storable
      ' range.
      bv(bvAlert2Action) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert2Action() As Boolean
    Return Alert2Action <> DefaultParameter.Alert2Action
  End Function

  <System.ComponentModel.Description("[15...15] Enable execution of action when alert code 1 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert1Enable() As Boolean
    Get
      Return bv(bvAlert1Enable)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvAlert1Enable) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert1Enable() As Boolean
    ' Compares only the alert 1 enable flag, so a change to the alert 1 action is reported by its
    ' own check.
    Return Alert1Enable <> DefaultParameter.Alert1Enable
  End Function

  <System.ComponentModel.Description("[14...08] Action to execute when alert code 1 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert1Action() As Integer
    Get
      ' Bits 14..8, shifted down so the property shows the plain code 0 to 127, not the
      ' byte-position value.
      Return bv(bvAlert1Action)
    End Get
    Set(ByVal Value As Integer)
      bv(bvAlert1Action) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert1Action() As Boolean
    Return Alert1Action <> DefaultParameter.Alert1Action
  End Function

  <System.ComponentModel.Description("[07...07] Enable execution of action when alert code 0 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert0Enable() As Boolean
    Get
      ' Bit 7 is the top bit of the lowest byte, the enable flag for alert 0.
      Return bv(bvAlert0Enable)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvAlert0Enable) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert0Enable() As Boolean
    Return Alert0Enable <> DefaultParameter.Alert0Enable
  End Function

  <System.ComponentModel.Description("[06...00] Action to execute when alert code 0 received"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Alert0Action() As Integer
    Get
      ' Bits 6..0 are already at the bottom of the value, so the code is read directly, 0 to 127.
      Return bv(bvAlert0Action)
    End Get
    Set(ByVal Value As Integer)
      bv(bvAlert0Action) = Value
    End Set
  End Property
  Public Function ShouldSerializeAlert0Action() As Boolean
    ' The last of the eight field-by-field default checks for this class.
    Return Alert0Action <> DefaultParameter.Alert0Action
  End Function

End Class

Public Class CToneActionsTypeConverter
  Inherits CExpandableParameterTypeConverter

  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    ' Re-wraps the generic result as CToneActionsParameter so that all eight alert fields become
    ' rows.
    Dim ConvertedValue As Object = MyBase.ConvertFrom(context, culture, value)
    If _
    TypeOf ConvertedValue Is CExpandableParameter Then ConvertedValue = _
    New CToneActionsParameter(DirectCast(ConvertedValue, CExpandableParameter).Data)
    Return ConvertedValue
  End Function

  Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
    ' True makes the packed tone-action value expandable in the grid.
    Return True
  End Function

  Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
    With System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)
      ' Rows run from alert 3 down to alert 0, each enable flag just above its action, matching
      ' the byte order from high to low.
      Return _
      .Sort(New String() {"Alert3Enable", "Alert3Action", "Alert2Enable", "Alert2Action", "Alert1Enable", "Alert1Action", "Alert0Enable", "Alert0Action"})
    End With
  End Function

End Class

#End Region

#Region "CGeofenceConfig"

''' <summary>
''' Geofence settings in one value. The enable flag sits at bit 0 and a sixteen-bit interval sits at
''' bits 31..16.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CGeofenceConfigTypeConverter))> Public Class CGeofenceConfigParameter
  Inherits CExpandableParameter

#Region "Bit Vector Definitions"

  ''' <summary>
  ''' Sixteen bits (31..16) allow 0 to 65535. The single bit (0, 0) is the enable flag.
  ''' </summary>
  Private Shared bvHysteresis As Bits.CBits.Section = Bits.CBits.CreateSection(31, 16)
  Private Shared bvEnable As Bits.CBits.Section = Bits.CBits.CreateSection(0, 0)

#End Region

  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
    MyBase.New(Parameters, ConfigElement)
  End Sub

  Public Shadows Function DefaultParameter() As CGeofenceConfigParameter
    ' Default instance built from DefaultValue, used only for the per-field ShouldSerialize
    ' comparisons.
    Return New CGeofenceConfigParameter(DefaultValue)
  End Function

  <System.ComponentModel.Description("[00...00] Enable geofence features"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property Enable() As Boolean
    Get
      ' The value read from bv for bit 0 is returned as a Boolean, so a set bit reads as True.
      Return bv(bvEnable)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvEnable) = Value
    End Set
  End Property
  Public Function ShouldSerializeEnable() As Boolean
    Return Enable <> DefaultParameter.Enable
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint), System.ComponentModel.Description("[31...16] Time interval for which the geofence state must be stable, expressed as hh:mm:ss"), System.ComponentModel.TypeConverter(GetType(CSecondsTypeConverter))>
  Public Property Hysteresis() As Integer
    Get
      ' Read from bits 31..16 and shifted down, so the property holds the plain interval count.
      ' CSecondsTypeConverter handles the text form.
      Return bv(bvHysteresis)
    End Get
    Set(ByVal Value As Integer)
      bv(bvHysteresis) = Value
    End Set
  End Property
  Public Function ShouldSerializeHysteresis() As Boolean
    ' Differs from the default only when the sixteen-bit interval differs. The enable flag is
    ' checked separately.
    Return Hysteresis <> DefaultParameter.Hysteresis
  End Function

End Class

Public Class CGeofenceConfigTypeConverter
  Inherits CExpandableParameterTypeConverter

  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Dim ConvertedValue As Object = MyBase.ConvertFrom(context, culture, value)
    ' Same re-wrap step as the other converters, producing a CGeofenceConfigParameter.
    If TypeOf ConvertedValue Is CExpandableParameter Then ConvertedValue = New CGeofenceConfigParameter(DirectCast(ConvertedValue, CExpandableParameter).Data)
    Return ConvertedValue
  End Function

  Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
    Return True
  End Function

  Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
    With System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)
      ' Hysteresis (bits 31..16) is listed before Enable (bit 0), keeping the high-to-low order of
      ' the other converters.
      Return .Sort(New String() {"Hysteresis", "Enable"})
    End With
  End Function
End Class

#End Region

#Region "CIAMConfig"

''' <summary>
''' Serial-port device settings in the three lowest bits: the device type in bits 1..0 and the save
''' flag in bit 2.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CIAMRemoteDeviceTypeConverter))> Public Class CIAMRemoteDeviceParameter
  Inherits CExpandableParameter

  ''' <summary>
  ''' Three named values in a two-bit field. A raw 3 has no member.
  ''' </summary>
  Public Enum ERemoteDevice
    <System.ComponentModel.Description("None")> None = 0
    <System.ComponentModel.Description("Generic I/O")> Generic = 1
    <System.ComponentModel.Description("RS232 SPDA")> RS232 = 2
  End Enum

#Region "Bit Vector Definitions"

  ''' <summary>
  ''' Bit 2 sits directly above the two device-type bits. Writing one section leaves the other
  ''' unchanged.
  ''' </summary>
  Private Shared bvSaveScratchpad As Bits.CBits.Section = Bits.CBits.CreateSection(2, 2)
  Private Shared bvRemoteDevice As Bits.CBits.Section = Bits.CBits.CreateSection(1, 0)

#End Region

  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
    MyBase.New(Parameters, ConfigElement)
  End Sub

  Public Shadows Function DefaultParameter() As CIAMRemoteDeviceParameter
    ' Fresh default instance per call, compared field by field by the ShouldSerialize methods.
    Return New CIAMRemoteDeviceParameter(DefaultValue)
  End Function

  <System.ComponentModel.Description("[02...02] Scratchpad registers automatically saved to non-volatile memory (hardware version 22.1 or later)"), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property SaveScratchpad() As Boolean
    Get
      ' A set bit 2 reads as True.
      Return bv(bvSaveScratchpad)
    End Get
    Set(ByVal Value As Boolean)
      bv(bvSaveScratchpad) = Value
    End Set
  End Property
  Public Function ShouldSerializeSaveScratchpad() As Boolean
    Return SaveScratchpad <> DefaultParameter.SaveScratchpad
  End Function

  <System.ComponentModel.Description("[01...00] Type of device connected to serial port"), System.ComponentModel.TypeConverter(GetType(CEnumDescriptionTypeConverter)), System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint)>
  Public Property RemoteDevice() As ERemoteDevice
    Get
      ' Converted to ERemoteDevice implicitly. If bits 1..0 hold 3, the property returns an enum
      ' value with no name and no Description.
      Return bv(bvRemoteDevice)
    End Get
    Set(ByVal Value As ERemoteDevice)
      bv(bvRemoteDevice) = Value
    End Set
  End Property
  Public Function ShouldSerializeRemoteDevice() As Boolean
    ' Only the two device-type bits are compared. SaveScratchpad is checked on its own.
    Return RemoteDevice <> DefaultParameter.RemoteDevice
  End Function

End Class

Public Class CIAMRemoteDeviceTypeConverter
  Inherits CExpandableParameterTypeConverter

  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Dim ConvertedValue As Object = MyBase.ConvertFrom(context, culture, value)
    ' Re-wraps the base result as CIAMRemoteDeviceParameter so its two fields can be expanded.
    If TypeOf ConvertedValue Is CExpandableParameter Then ConvertedValue = New CIAMRemoteDeviceParameter(DirectCast(ConvertedValue, CExpandableParameter).Data)
    Return ConvertedValue
  End Function

  Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
    ' True enables the expand button for this packed value.
    Return True
  End Function

  Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
    With System.ComponentModel.TypeDescriptor.GetProperties(value, attributes)
      ' SaveScratchpad (bit 2) comes before RemoteDevice (bits 1..0), again highest section first.
      Return .Sort(New String() {"SaveScratchpad", "RemoteDevice"})
    End With
  End Function
End Class
#End Region
