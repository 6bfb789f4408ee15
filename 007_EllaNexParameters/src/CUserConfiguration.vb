' Turns a packed user configuration value into eight grid-editable properties: six Boolean flags,
' a 1-bit message-size enum at bit 10, and a 4-bit satellite restriction at bits 7..4. Two flags,
' StoreGpsRam at bit 0 and GprsPadding at bit 11, are stored inverted, so each reads True when its
' bit is clear. The paired converter rebuilds parsed input as this class and lists the properties
' from bit 11 down to bit 0. Each ShouldSerialize method compares against a new default instance.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities
Imports System.ComponentModel

''' <summary>
''' [00...00] Store GPS settings in GPS (improves reliability)
''' [01...01] Latch the count of GPS satelites in module 0x05, port 0x07 (3 Modems backward compatibility)
''' [02...02] Restores buggy edge triggered alarm (3 Modems backward compatibility)
''' [07...04] Restrict maximum number of satellites used by GPS (Mask off a given number of satellites) i.e. 0 = 0xF &amp;  1 = 0xE &amp; 2 = 0xC &amp; 3 = 0x8 bits turned off. 0/1/2/3 =  no restriction
''' [08...08] Adjust IsatM2M traffic channel SNR to match typical D+ SNR range
''' [09...09] Bit 0 of control word in return message indicates if sent with alarm option
''' [10...10] Size of external I/O messages (class 0x9) 0 = 32-bit and 1 = 16-bit
''' </summary>
<TypeConverter(GetType(CUserConfigurationTypeConverter))> _
Public Class CUserConfigurationParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Bit 3 is left out between AlarmBug and the satellite field, and bits above 11 are not used
    ''' by this class.
    ''' </summary>
    Private Shared bvStoreGpsRam As CBits.Section = CBits.CreateSection(0, 0)
    Private Shared bvLatchGpsSat As CBits.Section = CBits.CreateSection(1, 1)
    Private Shared bvAlarmBug As CBits.Section = CBits.CreateSection(2, 2)
    Private Shared bvRestrictGpsSat As CBits.Section = CBits.CreateSection(7, 4)
    Private Shared bvEquivalentSNR As CBits.Section = CBits.CreateSection(8, 8)
    Private Shared bvReportAlarm As CBits.Section = CBits.CreateSection(9, 9)
    Private Shared bvExternIOSize As CBits.Section = CBits.CreateSection(10, 10)
    Private Shared bvGprsPadding As CBits.Section = CBits.CreateSection(11, 11)

    ''' <summary>
    ''' The values match the single stored bit: 0 means 32-bit messages and 1 means 16-bit. The
    ''' Description texts are what CEnumDescriptionTypeConverter shows.
    ''' </summary>
    Enum EExternIOSize
        <Description("32 bit")> Bit32 = 0
        <Description("16 bit")> Bit16 = 1
    End Enum

    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Serves as the baseline for every ShouldSerialize method. Because StoreGpsRam and GprsPadding
    ''' invert their bits in the getter, their defaults are compared after inversion too.
    ''' </summary>
    Function DefaultParameter() As CUserConfigurationParameter
        Return New CUserConfigurationParameter(DefaultValue)
    End Function


    <Description("[00...00] Store GPS settings in GPS (improves reliability)"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property StoreGpsRam() As Boolean
        Get
            ' Reading is inverted: a stored 0 gives True and a stored 1 gives False, so a value
            ' with bit 0 clear reads as StoreGpsRam True.
            Return Not (Me.bv(CUserConfigurationParameter.bvStoreGpsRam) <> 0)
        End Get
        Set(ByVal value As Boolean)
            ' Not value flips the flag before conversion. True becomes 0, while False becomes
            ' CInt(True), which is -1 in Visual Basic.
            Me.bv(CUserConfigurationParameter.bvStoreGpsRam) = CInt(Not value)
        End Set
    End Property
    Public Function ShouldSerializeStoreGpsRam() As Boolean
        Return Me.StoreGpsRam <> Me.DefaultParameter.StoreGpsRam
    End Function

    <Description("[01...01] Latch the count of GPS satelites in module 0x05, port 0x07 (5.09 backward compatibility)"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property LatchGpsSat() As Boolean
        Get
            Return Me.bv(CUserConfigurationParameter.bvLatchGpsSat) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CUserConfigurationParameter.bvLatchGpsSat) = CInt(value)
        End Set
    End Property
    ''' <summary>
    ''' Each call builds a new default instance, so the comparison uses whatever DefaultValue the
    ''' base supplies at that moment.
    ''' </summary>
    Public Function ShouldSerializeLatchGpsSat() As Boolean
        Return Me.LatchGpsSat <> Me.DefaultParameter.LatchGpsSat
    End Function

    <Description("[02...02] Restores buggy edge triggered alarm (5.09 backward compatibility)"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property AlarmBug() As Boolean
        Get
            Return Me.bv(CUserConfigurationParameter.bvAlarmBug) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CUserConfigurationParameter.bvAlarmBug) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeAlarmBug() As Boolean
        Return Me.AlarmBug <> Me.DefaultParameter.AlarmBug
    End Function

    ''' <summary>
    ''' Four bits allow 0 to 15, and per the description, 0 to 3 mean no restriction.
    ''' </summary>
    <Description("[07...04] Restrict maximum number of satellites used by GPS (0-3 = no restriction)"), RefreshProperties(RefreshProperties.Repaint)> _
    Public Property RestrictGpsSat() As Integer
        Get
            Return Me.bv(CUserConfigurationParameter.bvRestrictGpsSat)
        End Get
        Set(ByVal value As Integer)
            Me.bv(CUserConfigurationParameter.bvRestrictGpsSat) = value
        End Set
    End Property
    Public Function ShouldSerializeRestrictGpsSat() As Boolean
        Return Me.RestrictGpsSat <> Me.DefaultParameter.RestrictGpsSat
    End Function

    <Description("[08...08] Adjust IsatM2M traffic channel SNR to match typical D+ SNR range"), RefreshProperties(RefreshProperties.Repaint)> _
       Public Property EquivalentSNR() As Boolean
        Get
            ' As with the other non-inverted flags, any nonzero reading counts as True.
            Return Me.bv(CUserConfigurationParameter.bvEquivalentSNR) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CUserConfigurationParameter.bvEquivalentSNR) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeEquivalentSNR() As Boolean
        Return Me.EquivalentSNR <> Me.DefaultParameter.EquivalentSNR
    End Function

    <Description("[09...09] Bit 0 of control word in return message indicates if sent with alarm option"), RefreshProperties(RefreshProperties.Repaint)> _
   Public Property ReportAlarm() As Boolean
        Get
            Return Me.bv(CUserConfigurationParameter.bvReportAlarm) <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CUserConfigurationParameter.bvReportAlarm) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeReportAlarm() As Boolean
        Return Me.ReportAlarm <> Me.DefaultParameter.ReportAlarm
    End Function

    ''' <summary>
    ''' CEnumDescriptionTypeConverter shows the enum's Description text, 32 bit or 16 bit, instead
    ''' of the member name.
    ''' </summary>
    <Description("[10...10] Size of external I/O messages (class 0x9)"), TypeConverter(GetType(CEnumDescriptionTypeConverter)), RefreshProperties(RefreshProperties.Repaint)> _
   Public Property ExternIOSize() As EExternIOSize
        Get
            Return CType(Me.bv(CUserConfigurationParameter.bvExternIOSize), EExternIOSize)
        End Get
        Set(ByVal value As EExternIOSize)
            ' CInt of the enum gives 0 or 1, which matches the single stored bit.
            Me.bv(CUserConfigurationParameter.bvExternIOSize) = CInt(value)
        End Set
    End Property
    Public Function ShouldSerializeExternIOSize() As Boolean
        Return Me.ExternIOSize <> Me.DefaultParameter.ExternIOSize
    End Function

    <Description("[11...11] Pad GPRS payload to match satellite payload"), RefreshProperties(RefreshProperties.Repaint)> _
  Public Property GprsPadding() As Boolean
        Get
            ' Inverted like StoreGpsRam: bit 11 clear reads as True, so padding is on when the bit
            ' is 0.
            Return Not (Me.bv(CUserConfigurationParameter.bvGprsPadding) <> 0)
        End Get
        Set(ByVal value As Boolean)
            Me.bv(CUserConfigurationParameter.bvGprsPadding) = CInt(Not value)
        End Set
    End Property
    Public Function ShouldSerializeGprsPadding() As Boolean
        Return Me.GprsPadding <> Me.DefaultParameter.GprsPadding
    End Function

End Class

Public Class CUserConfigurationTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' Rewraps parsed bits as this class so all eight typed properties appear under the parameter.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim o As Object
        o = MyBase.ConvertFrom(context, culture, value)
        If TypeOf o Is CExpandableParameter Then
            o = New CUserConfigurationParameter(CType(o, CExpandableParameter).Data)
        End If
        Return o
    End Function

    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection

        Dim pd As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Names run from bit 11 down to bit 0, so the grid lists GprsPadding first and StoreGpsRam
        ' last.
        Dim sProperty() As String = { _
            "GprsPadding", _
            "ExternIOSize", _
            "ReportAlarm", _
            "EquivalentSNR", _
            "RestrictGpsSat", _
            "AlarmBug", _
            "LatchGpsSat", _
            "StoreGpsRam" _
        }
        Return pd.Sort(sProperty)
    End Function
End Class
