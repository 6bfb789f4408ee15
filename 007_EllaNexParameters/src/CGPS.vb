' Provides property-grid views over packed 64-bit configuration words for GPS thresholds, GPS fix
' filtering, NMEA report rate, low-power guard time, application controller status and timers.
' Each parameter class inherits CExpandableParameter and exposes named properties. Each property
' passes a shared CBits.Section, whose bounds match the bracketed bit range in its Description, to
' the base indexers. Each class is bound by a TypeConverter attribute to a converter that lets the
' base converter parse the value and then rewraps its Data in the concrete class. ShouldSerialize
' methods compare every field against a fresh instance built from DefaultValue.
Imports System.ComponentModel
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.Reflection
Imports EllaNex.Utilities
''' <summary>
''' The attribute makes the designer use CGPSThresholdTypeConverter, so text parsed for this
''' property comes back as this class and not as a bare CExpandableParameter.
''' </summary>
<TypeConverter(GetType(CGPSThresholdTypeConverter))> _
Public Class CGPSThresholdParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Builds the object straight from a raw packed word; DefaultParameter and the type converter
    ''' both depend on this overload.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    ''' <summary>
    ''' Binds the object to one configuration element of a CParameters set, chosen by the EParm
    ''' value.
    ''' </summary>
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EllaNex.Configuration.CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Returns a new object on every call, wrapping the base DefaultValue, so each ShouldSerialize
    ''' check below builds its own default instance to compare against.
    ''' </summary>
    Public Function DefaultParameter() As CGPSThresholdParameter
        Return New CGPSThresholdParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Repaint makes the property grid redraw the whole parent entry after an edit, so the packed
    ''' value shown for the parent stays in step with this subfield. The field spans bits 7 down to
    ''' 0, eight bits, so it holds 0 to 255.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[07...00] 1st acceleration threshold in meters per second per second (m/s^2)")> _
    Public Property Accelerate1() As Integer
        Get
            Return bv(bvAccelerate1)
        End Get
        Set(ByVal value As Integer)
            bv(bvAccelerate1) = value
        End Set
    End Property
    ''' <summary>
    ''' Found by name under the standard ShouldSerialize&lt;Property&gt; convention, so only fields
    ''' that differ from the default are persisted and shown bold in the grid.
    ''' </summary>
    Public Function ShouldSerializeAccelerate1() As Boolean
        Return Accelerate1 <> DefaultParameter.Accelerate1
    End Function
    ''' <summary>
    ''' Shared fields are built once per class and used by every instance; CreateSection takes the
    ''' high bit first, matching the [07...00] bracket in the Description.
    ''' </summary>
    Private Shared bvAccelerate1 As CBits.Section = CBits.CreateSection(7, 0)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[15...08] 2nd acceleration threshold in meters per second per second (m/s^2)")> _
    Public Property Accelerate2() As Integer
        Get
            Return bv(bvAccelerate2)
        End Get
        Set(ByVal value As Integer)
            bv(bvAccelerate2) = value
        End Set
    End Property
    Public Function ShouldSerializeAccelerate2() As Boolean
        Return Accelerate2 <> DefaultParameter.Accelerate2
    End Function
    Private Shared bvAccelerate2 As CBits.Section = CBits.CreateSection(15, 8)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[23...16] 1st deceleration threshold in meters per second per second (m/s^2)")> _
    Public Property Decelerate1() As Integer
        Get
            Return bv(bvDecelerate1)
        End Get
        Set(ByVal value As Integer)
            bv(bvDecelerate1) = value
        End Set
    End Property
    Public Function ShouldSerializeDecelerate1() As Boolean
        Return Decelerate1 <> DefaultParameter.Decelerate1
    End Function
    Private Shared bvDecelerate1 As CBits.Section = CBits.CreateSection(23, 16)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[31...24] 2nd deceleration threshold in meters per second per second (m/s^2)")> _
    Public Property Decelerate2() As Integer
        Get
            Return bv(bvDecelerate2)
        End Get
        Set(ByVal value As Integer)
            bv(bvDecelerate2) = value
        End Set
    End Property
    Public Function ShouldSerializeDecelerate2() As Boolean
        Return Decelerate2 <> DefaultParameter.Decelerate2
    End Function
    ''' <summary>
    ''' Bits 31 down to 24, the last of the four eight-bit threshold fields, which together fill the
    ''' low 32 bits of the word.
    ''' </summary>
    Private Shared bvDecelerate2 As CBits.Section = CBits.CreateSection(31, 24)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[39...32] Maximum expected acceleration in meters per second per second (m/s^2)")> _
    Public Property MaxAccelerate() As Integer
        Get
            Return bv(bvMaxAccelerate)
        End Get
        Set(ByVal value As Integer)
            bv(bvMaxAccelerate) = value
        End Set
    End Property
    Public Function ShouldSerializeMaxAccelerate() As Boolean
        Return MaxAccelerate <> DefaultParameter.MaxAccelerate
    End Function
    Private Shared bvMaxAccelerate As CBits.Section = CBits.CreateSection(39, 32)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[47...40] Maximum expected unsigned deceleration (negative acceleration) in meters per second per second (m/s^2)")> _
    Public Property MaxDecelerate() As Integer
        Get
            Return bv(bvMaxDecelerate)
        End Get
        Set(ByVal value As Integer)
            bv(bvMaxDecelerate) = value
        End Set
    End Property
    Public Function ShouldSerializeMaxDecelerate() As Boolean
        Return MaxDecelerate <> DefaultParameter.MaxDecelerate
    End Function
    Private Shared bvMaxDecelerate As CBits.Section = CBits.CreateSection(47, 40)

    ''' <summary>
    ''' Unlike the eight-bit fields, bits 60 down to 48 give 13 bits, so speeds from 0 to 8191 fit;
    ''' bits 61 to 63 are not mapped by this class.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[60...48] Maximum expected speed (km/h)")> _
    Public Property MaxSpeed() As Integer
        Get
            Return bv(bvMaxSpeed)
        End Get
        Set(ByVal value As Integer)
            bv(bvMaxSpeed) = value
        End Set
    End Property
    Public Function ShouldSerializeMaxSpeed() As Boolean
        Return MaxSpeed <> DefaultParameter.MaxSpeed
    End Function
    Private Shared bvMaxSpeed As CBits.Section = CBits.CreateSection(60, 48)

End Class
Public Class CGPSThresholdTypeConverter
    Inherits CExpandableParameterTypeConverter
    ''' <summary>
    ''' The base converter does the parsing; this override only changes the type of a successful
    ''' result, so the grid gets an object that exposes the GPS threshold subproperties.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        ' Results that are not CExpandableParameter, such as the input passed through unchanged,
        ' are returned as they are.
        If TypeOf result Is CExpandableParameter Then
            result = New CGPSThresholdParameter(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
    ''' <summary>
    ''' Returning True tells the property grid that this value can be expanded into subproperties.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
       Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim col As PropertyDescriptorCollection
        ' Reads the properties of the actual instance, filtered by the attributes the grid asks
        ' for, so the ShouldSerialize and Description metadata above apply.
        col = TypeDescriptor.GetProperties(value, attributes)
        ' Lists fields from the highest bit section to the lowest.
        ' PropertyDescriptorCollection.Sort places the named entries first in this array order and
        ' any others after them alphabetically; a misspelled name here drops that field to the
        ' alphabetical tail.
        Dim order() As String = New String() {"MaxSpeed", _
                                              "MaxDecelerate", _
                                              "MaxAccelerate", _
                                              "Decelerate2", _
                                              "Decelerate1", _
                                              "Accelerate2", _
                                              "Accelerate1"}
        Return col.Sort(order)
    End Function
End Class

''' <summary>
''' Holds fix-quality filter settings in the same packed layout style, with five eight-bit fields
''' followed by one flag bit.
''' </summary>
<TypeConverter(GetType(CGPSFilterTypeConverter))> _
Public Class CGPSFilterParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EllaNex.Configuration.CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CGPSFilterParameter
        Return New CGPSFilterParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Bits 7 down to 0, a count from 0 to 255 of 3D fixes.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[07...00] Number of 3D fixes to discard after cold start")> _
    Public Property DiscardOnCold() As Integer
        Get
            Return bv(bvDiscardOnCold)
        End Get
        Set(ByVal value As Integer)
            bv(bvDiscardOnCold) = value
        End Set
    End Property
    Public Function ShouldSerializeDiscardOnCold() As Boolean
        Return DiscardOnCold <> DefaultParameter.DiscardOnCold
    End Function
    Private Shared bvDiscardOnCold As CBits.Section = CBits.CreateSection(7, 0)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[15...08] Number of 3D fixes to discard after invalid GPS report")> _
    Public Property DiscardOnInvalid() As Integer
        Get
            Return bv(bvDiscardOnInvalid)
        End Get
        Set(ByVal value As Integer)
            bv(bvDiscardOnInvalid) = value
        End Set
    End Property
    Public Function ShouldSerializeDiscardOnInvalid() As Boolean
        Return DiscardOnInvalid <> DefaultParameter.DiscardOnInvalid
    End Function
    Private Shared bvDiscardOnInvalid As CBits.Section = CBits.CreateSection(15, 8)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[23...16] Minimum Positional Dilution of Precision (PDOP) required for valid fix")> _
    Public Property MinPDOP() As Integer
        Get
            Return bv(bvMinPDOP)
        End Get
        Set(ByVal value As Integer)
            bv(bvMinPDOP) = value
        End Set
    End Property
    Public Function ShouldSerializeMinPDOP() As Boolean
        Return MinPDOP <> DefaultParameter.MinPDOP
    End Function
    Private Shared bvMinPDOP As CBits.Section = CBits.CreateSection(23, 16)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[31...24] Minimum GPS Signal-to-Noise Ratio (SNR) required for valid fix")> _
    Public Property MinSNR() As Integer
        Get
            Return bv(bvMinSNR)
        End Get
        Set(ByVal value As Integer)
            bv(bvMinSNR) = value
        End Set
    End Property
    Public Function ShouldSerializeMinSNR() As Boolean
        Return MinSNR <> DefaultParameter.MinSNR
    End Function
    Private Shared bvMinSNR As CBits.Section = CBits.CreateSection(31, 24)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[39...32] Minimum number of GPS satellites required for valid fix")> _
    Public Property MinSatellites() As Integer
        Get
            Return bv(bvMinSatellites)
        End Get
        Set(ByVal value As Integer)
            bv(bvMinSatellites) = value
        End Set
    End Property
    Public Function ShouldSerializeMinSatellites() As Boolean
        Return MinSatellites <> DefaultParameter.MinSatellites
    End Function
    Private Shared bvMinSatellites As CBits.Section = CBits.CreateSection(39, 32)

    ''' <summary>
    ''' A single-bit flag at bit 40 that is exposed as Boolean; bits 41 to 63 are not mapped by this
    ''' class.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[40...40] Enable Satellite-Based Augmentation System (SBAS), including WAAS and EGNOS")> _
    Public Property EnableSBAS() As Boolean
        Get
            Return bv(bvEnableSBAS)
        End Get
        Set(ByVal value As Boolean)
            bv(bvEnableSBAS) = value
        End Set
    End Property
    Public Function ShouldSerializeEnableSBAS() As Boolean
        Return EnableSBAS <> DefaultParameter.EnableSBAS
    End Function
    Private Shared bvEnableSBAS As CBits.Section = CBits.CreateSection(40, 40)
    
End Class
Public Class CGPSFilterTypeConverter
    Inherits CExpandableParameterTypeConverter
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ' Same rewrap pattern as the threshold converter, producing a CGPSFilterParameter around
        ' the parsed Data.
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CGPSFilterParameter(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
       Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim col As PropertyDescriptorCollection
        col = TypeDescriptor.GetProperties(value, attributes)
        ' Descending bit order again, so EnableSBAS at bit 40 is listed first and DiscardOnCold at
        ' bits 7 to 0 is listed last.
        Dim order() As String = New String() {"EnableSBAS", _
                                              "MinSatellites", _
                                              "MinSNR", _
                                              "MinPDOP", _
                                              "DiscardOnInvalid", _
                                              "DiscardOnCold"}
        Return col.Sort(order)
    End Function
End Class
''' <summary>
''' Maps only the RMC interval into the low byte of the word. Its converter has no GetProperties
''' override, so the order of subproperties is not fixed here.
''' </summary>
<TypeConverter(GetType(CNMEARateTypeConverter))> _
Public Class CNMEARateParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EllaNex.Configuration.CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CNMEARateParameter
        Return New CNMEARateParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' CSecondsTypeConverter edits the value as hh:mm:ss, while the bits store plain seconds. Eight
    ''' bits cap the interval at 255 seconds, which is 00:04:15.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    TypeConverter(GetType(CSecondsTypeConverter)), _
    Description("[07..00] Interval between RMC reports, expressed as hh:mm:ss. RMC interval is forced to 1 second if accelerometer enabled.")> _
    Public Property RMC() As Integer
        Get
            Return bv(bvRMC)
        End Get
        Set(ByVal value As Integer)
            bv(bvRMC) = value
        End Set
    End Property
    Public Function ShouldSerializeRMC() As Boolean
        Return RMC <> DefaultParameter.RMC
    End Function
    Private Shared bvRMC As CBits.Section = CBits.CreateSection(7, 0)


End Class
Public Class CNMEARateTypeConverter
    Inherits CExpandableParameterTypeConverter
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CNMEARateParameter(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
End Class

''' <summary>
''' Maps one field, ExtraGuardTime, at bits 15 to 8; bits 7 to 0 and everything above bit 15 are not
''' exposed by this class.
''' </summary>
<TypeConverter(GetType(CLowPowerMiscTypeConverter))> _
Public Class CLowPowerMiscParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EllaNex.Configuration.CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CLowPowerMiscParameter
        Return New CLowPowerMiscParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Eight bits of seconds, so the guard time runs from 0 to 255 seconds, shown as 00:00:00 up to
    ''' 00:04:15.
    ''' </summary>
    <Description("[15...08] Extra guard time for synchronized schedule wakeup when exiting from hibernate mode, expressed as hh:mm:ss"), _
    TypeConverter(GetType(CSecondsTypeConverter)), _
    RefreshProperties(RefreshProperties.Repaint)> _
    Public Property ExtraGuardTime() As Integer
        Get
            Return bv(bvExtraGuardTime)
        End Get
        Set(ByVal value As Integer)
            bv(bvExtraGuardTime) = value
        End Set
    End Property
    Public Function ShouldSerializeExtraGuardTime() As Boolean
        Return ExtraGuardTime <> DefaultParameter.ExtraGuardTime
    End Function
    Private Shared bvExtraGuardTime As CBits.Section = CBits.CreateSection(15, 8)

End Class
Public Class CLowPowerMiscTypeConverter
    Inherits CExpandableParameterTypeConverter
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CLowPowerMiscParameter(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
End Class

''' <summary>
''' Packs a 16-bit status timer threshold in bits 15 to 0 and a poll-forwarding flag in the bit
''' directly above it.
''' </summary>
<TypeConverter(GetType(CApplicationControllerTypeConverter))> _
Public Class CApplicationController
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As EllaNex.Configuration.CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CApplicationController
        Return New CApplicationController(DefaultValue)
    End Function

    ''' <summary>
    ''' One bit at position 16, directly above the timer field, exposed as Boolean.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("[16...16] Poll request from BAC Generate Poll Response Sent to Air Interface ")> _
    Public Property PollForwarding() As Boolean
        Get
            Return bv(bvPollForwarding)
        End Get
        Set(ByVal value As Boolean)
            bv(bvPollForwarding) = value
        End Set
    End Property
    Public Function ShouldSerializePollForwarding() As Boolean
        Return PollForwarding <> DefaultParameter.PollForwarding
    End Function
    Private Shared bvPollForwarding As CBits.Section = CBits.CreateSection(16, 16)

    ''' <summary>
    ''' Sixteen bits of seconds, from 0 to 65535, so the largest threshold shows as 18:12:15.
    ''' </summary>
    <TypeConverter(GetType(CSecondsTypeConverter)), _
    RefreshProperties(RefreshProperties.Repaint), _
    Description("[15...00] Status timer threshold value")> _
    Public Property TimerThreshold() As Integer
        Get
            Return bv(bvTimerthreshold)
        End Get
        Set(ByVal value As Integer)
            bv(bvTimerthreshold) = value
        End Set
    End Property
    Public Function ShouldSerializeTimerThreshold() As Boolean
        Return TimerThreshold <> DefaultParameter.TimerThreshold
    End Function
    Private Shared bvTimerthreshold As CBits.Section = CBits.CreateSection(15, 0)
    
End Class
Public Class CApplicationControllerTypeConverter
    Inherits CExpandableParameterTypeConverter
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CApplicationController(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                               ByVal value As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection
        Dim col As PropertyDescriptorCollection
        col = TypeDescriptor.GetProperties(value, attributes)
        ' Places PollForwarding first because it sits at the higher bit position, following the
        ' descending order used by the other converters.
        Dim order() As String = New String() {"PollForwarding", _
                                              "TimerThreshold"}
        Return col.Sort(order)
    End Function
End Class


''' <summary>
''' Describes one timer: start mode, one-shot and action flags, an action number split across two
''' bit sections, a time-type bit and a 23-bit time value.
''' </summary>
<TypeConverter(GetType(CTimerTypeConverter))> _
Public Class CTimerParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    ''' <summary>
    ''' Takes the configuration element as a plain Integer, unlike the EParm used by the other
    ''' classes.
    ''' </summary>
    Public Sub New(ByVal Parameters As EllaNex.Configuration.CParameters, ByVal ConfigElement As Integer)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CTimerParameter
        Return New CTimerParameter(DefaultValue)
    End Function

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Start timer automatically")> _
    Public Property StartType() As eStartType
        Get
            ' Reads through the instance default indexer Me(section), not the indexer used by the
            ' other classes; the number is converted to eStartType on return.
            Return Me(bvStartType)
        End Get
        Set(ByVal value As eStartType)
            Me(bvStartType) = value
        End Set
    End Property
    Public Function ShouldSerializeStartType() As Boolean
        Return StartType <> DefaultParameter.StartType
    End Function
    ''' <summary>
    ''' Two bits, 31 and 30, hold exactly four values, which covers eStartType 0 to 3 with none to
    ''' spare.
    ''' </summary>
    Private Shared bvStartType As CBits.Section = CBits.CreateSection(31, 30)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Disable automatic restart on expiry")> _
    Public Property OneShot() As Boolean
        Get
            ' Reads a one-bit section through the Bool indexer, which gives a Boolean directly.
            Return Bool(bvOneShot)
        End Get
        Set(ByVal value As Boolean)
            Bool(bvOneShot) = value
        End Set
    End Property
    Public Function ShouldSerializeOneShot() As Boolean
        Return OneShot <> DefaultParameter.OneShot
    End Function
    Private Shared bvOneShot As CBits.Section = CBits.CreateSection(29, 29)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Run action on expiry")> _
    Public Property ActionEnable() As Boolean
        Get
            Return Bool(bvActionEnable)
        End Get
        Set(ByVal value As Boolean)
            Bool(bvActionEnable) = value
        End Set
    End Property
    Public Function ShouldSerializeActionEnable() As Boolean
        Return ActionEnable <> DefaultParameter.ActionEnable
    End Function
    Private Shared bvActionEnable As CBits.Section = CBits.CreateSection(28, 28)

    ''' <summary>
    ''' The action number is stored in one of two places: a four-bit field at bits 27 to 24 for
    ''' values below 16, or an eight-bit field at bits 39 to 32 for larger values. The setter keeps
    ''' the unused place at zero.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Action to run on expiry")> _
    Public Property Action() As Integer
        Get
            ' A nonzero short field takes priority; otherwise the extended field is returned. When
            ' both are zero, Action reads as 0.
            If Me(bvAction) <> 0 Then Return Me(bvAction)
            Return Me(bvActionExtended)
        End Get
        Set(ByVal value As Integer)
            ' For example, setting 5 stores 5 in bits 27 to 24 and clears bits 39 to 32, while
            ' setting 20 clears the short field and stores 20 in the extended field. Either way
            ' the getter returns the value that was set.
            If value < 16 Then
                Me(bvAction) = value
                Me(bvActionExtended) = 0
            Else
                Me(bvAction) = 0
                Me(bvActionExtended) = value
            End If
        End Set
    End Property
    Public Function ShouldSerializeAction() As Boolean
        Return Action <> DefaultParameter.Action
    End Function
    Private Shared bvAction As CBits.Section = CBits.CreateSection(27, 24)
    ''' <summary>
    ''' Bits 39 down to 32, eight bits, which limit extended action numbers to 255.
    ''' </summary>
    Private Shared bvActionExtended As CBits.Section = CBits.CreateSection(39, 32)
    

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Controls interpretation of Time parameter")> _
    Public Property TimeType() As eTimerType
        Get
            Return Me(bvTimerType)
        End Get
        Set(ByVal value As eTimerType)
            Me(bvTimerType) = value
        End Set
    End Property
    Public Function ShouldSerializeTimeType() As Boolean
        Return TimeType <> DefaultParameter.TimeType
    End Function
    ''' <summary>
    ''' A single bit, 23, chooses how Time is read: 0 means Interval and 1 means TimeOfDay, per
    ''' eTimerType.
    ''' </summary>
    Private Shared bvTimerType As CBits.Section = CBits.CreateSection(23, 23)

    <RefreshProperties(RefreshProperties.Repaint), _
    Description("Interval (if TimeType=Interval) or time-of-day (if TimeType=TimeOfDay), expressed as hh:mm:ss"), _
    TypeConverter(GetType(CSecondsTypeConverter))> _
    Public Property Time() As Integer
        Get
            Return Me(bvSeconds)
        End Get
        Set(ByVal value As Integer)
            Me(bvSeconds) = value
        End Set
    End Property
    Public Function ShouldSerializeTime() As Boolean
        Return Time <> DefaultParameter.Time
    End Function
    ''' <summary>
    ''' Bits 22 down to 0 give 23 bits, up to 8388607 seconds, which easily covers the 86399 seconds
    ''' of a time of day.
    ''' </summary>
    Private Shared bvSeconds As CBits.Section = CBits.CreateSection(22, 0)
   
   
    ''' <summary>
    ''' The numeric values are written straight into the two-bit StartType section, so they must
    ''' stay within 0 to 3.
    ''' </summary>
    Public Enum eStartType
        Disabled = 0
        OnSystemTime = 1
        OnPowerUp = 2
        OnAction = 3
    End Enum

    ''' <summary>
    ''' Must stay within 0 and 1, because the value is stored in the single bit 23.
    ''' </summary>
    Public Enum eTimerType
        Interval = 0
        TimeOfDay = 1
    End Enum
   
End Class
Public Class CTimerTypeConverter
    Inherits CExpandableParameterTypeConverter
    ''' <summary>
    ''' Rewraps the base converter result in CTimerParameter. With no GetProperties override here,
    ''' the order of the subproperties is left to the base converter.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
       ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf result Is CExpandableParameter Then
            result = New CTimerParameter(DirectCast(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
End Class
