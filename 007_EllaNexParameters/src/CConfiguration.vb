' Exposes packed numeric configuration parameters to a property grid, with type converters that
' turn them into editable text and expandable sub-properties. CConfigAll properties read and write
' slots of a shared parameter store. Each is paired with ShouldSerialize and Reset methods that
' compare against, or restore, the store's defaults. CExpandableParameter either carries its own
' bit word or is bound to one store element, and its subclasses expose bit sections of that word
' as a flag, an interval, a signed integer, degrees, ASCII text or a serial number. Edited hex
' text is parsed into a standalone parameter, which each subclass converter rewraps as its own
' type; a setter such as x0329_Advanced then copies the bits in with CopyValue.
#Region "Imports"
Imports EllaNex.Utilities
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection

#End Region

Partial Public Class CConfigAll

    Inherits CFriendlyTypeDescriptor


    ''' <summary>
    ''' Reads and writes go straight to mParameters at this enum slot, with no local copy, and
    ''' CHexTypeConverter supplies the text shown for the value.
    ''' </summary>
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Reserved")> _
    <Category("15 - Advanced")> _
    Public Property x0320_Reserved() As ULong
        Get
            Return mParameters(CParameters.EParm.x0320_Reserved)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.x0320_Reserved) = Value
        End Set
    End Property
    ''' <summary>
    ''' Found by name under the designer convention: the value is persisted and shown as changed
    ''' only while it differs from the store's default, and the Reset method below writes that
    ''' default back.
    ''' </summary>
    Public Function ShouldSerializex0320_Reserved() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.x0320_Reserved)
    End Function
    Public Sub Resetx0320_Reserved()
        mParameters.Reset(CParameters.EParm.x0320_Reserved)
    End Sub


    ''' <summary>
    ''' The setter calls CopyValue on the existing x0329 instance instead of replacing the
    ''' reference, so the object the grid expanded keeps showing the current value.
    ''' </summary>
    <Description("Miscellaneous settings")> _
    <Category("15 - Advanced")> _
    <TypeConverter(GetType(UnitControlMiscTypeConverter))> _
    Public Property x0329_Advanced() As CUserMiscParameter
        Get
            Return x0329
        End Get
        Set(ByVal Value As CUserMiscParameter)
            x0329.CopyValue(Value)
        End Set
    End Property
    ''' <summary>
    ''' Defers to x0329's own default comparison rather than to an mParameters slot.
    ''' </summary>
    Public Function ShouldSerializex0329_Advanced() As Boolean
        Return x0329.ShouldSerialize()
    End Function
    Public Sub Resetx0329_Advanced()
        x0329.Reset()
    End Sub

    ''' <summary>
    ''' Same store-backed pattern as x0320_Reserved, for a different slot.
    ''' </summary>
    <TypeConverter(GetType(CHexTypeConverter))> _
    <Description("Reserved")> _
    <Category("15 - Advanced")> _
    Public Property x03f7_Reserved() As ULong
        Get
            Return mParameters(CParameters.EParm.x03f7_Reserved)
        End Get
        Set(ByVal Value As ULong)
            mParameters(CParameters.EParm.x03f7_Reserved) = Value
        End Set
    End Property
    Public Function ShouldSerializex03f7_Reserved() As Boolean
        Return Not mParameters.IsDefault(CParameters.EParm.x03f7_Reserved)
    End Function
    Public Sub Resetx03f7_Reserved()
        mParameters.Reset(CParameters.EParm.x03f7_Reserved)
    End Sub
End Class

''' <summary>
''' Shows an integer count of minutes as d.hh:mm. For example, 1500 minutes becomes TimeSpan
''' 1.01:00:00, which is shown as "1.01:00", while 90 minutes gives "01:30:00", which is shown as
''' "0.01:30".
''' </summary>
Public Class CDaysTypeConverter : Inherits TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return destinationType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
            Dim r As String = TimeSpan.FromMinutes(CInt(value)).ToString
            ' Drops the seconds field, which is always zero for a whole number of minutes.
            r = r.Substring(0, r.LastIndexOf(":"))
            ' TimeSpan omits the day part when it is zero, so one is added to keep the d.hh:mm
            ' form constant.
            If r.IndexOf("."c) < 0 Then r = "0." & r
            Return r
        Else
            Return Nothing
        End If
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return sourceType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If value.GetType.Equals(GetType(String)) Then
            ' Appending ":00" makes the last field seconds, so "0.01:30" parses as 0 days, 1 hour
            ' and 30 minutes, giving 90, and a bare "5" becomes "5:00", which is 5 hours or 300
            ' minutes, rather than 5 days.
            Return CInt(TimeSpan.Parse(CStr(value) & ":00").TotalMinutes)
        Else
            Return Nothing
        End If
    End Function

End Class

''' <summary>
''' The stored integer counts quarter hours from GMT. For example, 22 becomes 330 minutes, which is
''' shown as "GMT+05:30", and -20 becomes -300 minutes, which is shown as "GMT-05:00".
''' </summary>
Public Class CTimeOffsetTypeConverter : Inherits TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return destinationType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType.Equals(GetType(String)) Then
            Dim r As String = TimeSpan.FromMinutes(CInt(value) * 15).ToString
            ' A negative TimeSpan string already begins with "-", so only "GMT" is prefixed; a
            ' positive one needs the "+" added explicitly.
            If CInt(value) < 0 Then
                Return "GMT" & r.Substring(0, r.LastIndexOf(":"))
            Else
                Return "GMT+" & r.Substring(0, r.LastIndexOf(":"))
            End If
        Else
            Return Nothing
        End If
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return sourceType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If value.GetType.Equals(GetType(String)) Then
            Dim r As String = CStr(value)
            ' The longer prefix is tested first so that a plus sign is removed with it; after a
            ' bare "gmt" any minus sign stays and TimeSpan.Parse reads the offset as negative.
            If r.StartsWith("gmt+", StringComparison.OrdinalIgnoreCase) Then
                r = r.Substring(4)
            ElseIf r.StartsWith("gmt", StringComparison.OrdinalIgnoreCase) Then
                r = r.Substring(3)
            End If
            ' Appending ":00" reads the text as hh:mm. Integer division then truncates toward zero
            ' to whole quarter hours: "05:30" gives 330 \ 15 = 22, and "05:40" gives 340 \ 15 = 22
            ' as well.
            Return CInt(TimeSpan.Parse(r & ":00").TotalMinutes) \ 15
        Else
            Return Nothing
        End If
    End Function

End Class

''' <summary>
''' Has two modes chosen by the constructor. A standalone instance keeps its bits in mBv, while a
''' bound instance reads and writes element mConfigElement of mParameters on every access.
''' DefaultValue, ShouldSerialize and Reset use mParameters directly, so they need the bound form.
''' </summary>
Public Class CExpandableParameter

    ''' <summary>
    ''' Nothing for a standalone instance; every accessor below tests it to choose between mBv and
    ''' the store.
    ''' </summary>
    Protected mParameters As CParameters
    ''' <summary>
    ''' Index of this parameter's word in mParameters; it is used only when mParameters is set.
    ''' </summary>
    Protected mConfigElement As Integer
    ''' <summary>
    ''' Holds the bits only in standalone mode; it stays Nothing for bound instances.
    ''' </summary>
    Protected mBv As CBits

    ''' <summary>
    ''' Standalone form, which the type converters use to carry a freshly parsed hex value.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        bv = New CBits(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As Integer)
        mParameters = Parameters
        mConfigElement = ConfigElement
    End Sub

    Public Function DefaultValue() As ULong
        Return mParameters.DefaultParameter(mConfigElement)
    End Function

    ''' <summary>
    ''' Reads Value's bits through its bv, which gives either its own mBv or a snapshot of its store
    ''' element, then assigns them through this instance's bv setter, so a bound target writes them
    ''' into its own store element.
    ''' </summary>
    Public Sub CopyValue(ByVal Value As CExpandableParameter)
        bv = Value.bv
    End Sub

    ''' <summary>
    ''' Hidden from the grid; the converters use it to show and rewrap the raw word.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Data() As ULong
        Get
            Return bv.Data
        End Get
    End Property

    ''' <summary>
    ''' Single access point over both modes. Subclasses read bv, change a section of the returned
    ''' CBits and assign it back.
    ''' </summary>
    <Browsable(False)> _
    Protected Property bv() As CBits
        Get
            If mParameters Is Nothing Then
                Return mBv
            Else
                ' Each bound read builds a new CBits from the store; a field written through it
                ' is stored back, so setters may write bv(Section) directly.
                Dim r As New CBits(mParameters.Parameter(mConfigElement))
                r.Written = Sub(Data As ULong) mParameters.Parameter(mConfigElement) = Data
                Return r
            End If
        End Get
        Set(ByVal Value As CBits)
            If mParameters Is Nothing Then
                mBv = Value
            Else
                ' Only the word is stored; the CBits passed in is not kept by a bound instance.
                mParameters.Parameter(mConfigElement) = Value.Data
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each access rebuilds a CBits from the current store word, so a section read always reflects
    ''' the latest value.
    ''' </summary>
    <Browsable(False)> _
    Default Protected Property Unsigned(ByVal Section As CBits.Section) As Integer
        Get
            If mParameters Is Nothing Then
                Return mBv.Unsigned(Section)
            Else
                Dim r As New CBits(mParameters.Parameter(mConfigElement))
                Return r.Unsigned(Section)
            End If
        End Get
        Set(ByVal Value As Integer)
            If mParameters Is Nothing Then
                mBv.Unsigned(Section) = Value
            Else
                Dim r As New CBits(mParameters.Parameter(mConfigElement))
                ' The whole word is written back after the section changes, which keeps the bits
                ' outside Section as they were.
                r.Unsigned(Section) = Value
                mParameters.Parameter(mConfigElement) = r.Data
            End If
        End Set
    End Property

    <Browsable(False)> _
    Protected Property [Bool](ByVal Section As CBits.Section) As Boolean
        Get
            If mParameters Is Nothing Then
                Return CBool(mBv.Unsigned(Section))
            Else
                Dim r As New CBits(mParameters.Parameter(mConfigElement))
                ' Any nonzero value in the section reads as True.
                Return CBool(r.Unsigned(Section))
            End If
        End Get
        Set(ByVal Value As Boolean)
            If mParameters Is Nothing Then
                mBv.Unsigned(Section) = CInt(Value)
            Else
                Dim r As New CBits(mParameters.Parameter(mConfigElement))
                r.Unsigned(Section) = CInt(Value)
                mParameters.Parameter(mConfigElement) = r.Data
            End If
        End Set
    End Property

    Public Function ShouldSerialize() As Boolean
        ' Compares the whole word, every section included, with the store default, and works only
        ' in bound mode.
        Return bv.Data.CompareTo(mParameters.DefaultParameter(mConfigElement)) <> 0
    End Function

    Public Sub Reset()
        ' Goes through the bv setter, so a bound instance writes the default word into the store.
        bv = New CBits(mParameters.DefaultParameter(mConfigElement))
    End Sub

End Class

''' <summary>
''' Shows the packed word as fixed-width hex and parses hex text back. The ExpandableObjectConverter
''' base lets the grid expand the object into its sub-properties. Subclass converters call
''' ConvertFrom here and rewrap the standalone result as their own parameter type.
''' </summary>
Public Class CExpandableParameterTypeConverter : Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Shared, so one setting applies to every converter and grid in the process. With it False, a
    ''' Data of 0x1F shows as "0000001F"; "X8" is a minimum width, so larger words still print all
    ''' their digits.
    ''' </summary>
    Public Shared Use64Bits As Boolean

#Region "CExpandableParameterTypeConverter - TypeConverter"
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        If destinationType Is GetType(CExpandableParameter) Then
            Return True
        Else
            Return MyBase.CanConvertTo(context, destinationType)
        End If
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(String) AndAlso (TypeOf value Is CExpandableParameter) Then
            Dim r As CExpandableParameter = CType(value, CExpandableParameter)
            If Use64Bits Then
                Return r.Data.ToString("X16")
            Else
                Return r.Data.ToString("X8")
            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            Try
                ' AllowHexSpecifier alone accepts only hex digits, with no "0x" prefix or
                ' surrounding spaces, and more than 16 digits overflow a ULong.
                Dim r As ULong = ULong.Parse(CStr(value), NumberStyles.AllowHexSpecifier)
                Return New CExpandableParameter(r)
            Catch
                ' Any parse failure, whether from bad format or overflow, is reported as an
                ' ArgumentException that quotes the text.
                Throw New ArgumentException("Can not convert '" & CStr(value) & "'")
            End Try
        Else
            Return MyBase.ConvertFrom(context, culture, value)
        End If
    End Function
#End Region

End Class

<TypeConverter(GetType(CExpandableParameterTypeConverter))> _
Public Class CBooleanParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Bit 0 only; every other bit of the word is left for the base class to carry unchanged.
    ''' </summary>
    Private Shared bvEnabled As CBits.Section = CBits.CreateSection(0, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds a standalone copy of the store default, so it needs the bound form.
    ''' </summary>
    Public Function DefaultParameter() As CBooleanParameter
        Return New CBooleanParameter(DefaultValue)
    End Function

    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Enabled() As Boolean
        Get
            Return CBool(bv.Unsigned(bvEnabled))
        End Get
        Set(ByVal Value As Boolean)
            ' bv returns a copy, so the changed section takes effect only when the copy is
            ' assigned back on the next line.
            Dim r As CBits = bv
            r.Unsigned(bvEnabled) = CInt(Value)
            bv = r
        End Set
    End Property
    ''' <summary>
    ''' Compares only the Enabled bit, unlike the base ShouldSerialize, which compares the whole
    ''' word.
    ''' </summary>
    Public Function ShouldSerializeEnabled() As Boolean
        Return Enabled <> DefaultParameter.Enabled
    End Function

End Class

<TypeConverter(GetType(CTimeIntervalTypeConverter))> _
Public Class CTimeIntervalParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Bits 30 down to 0 hold the interval, and bit 31 is outside the section.
    ''' </summary>
    Private Shared bvTimerInterval As CBits.Section = CBits.CreateSection(30, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    <RefreshProperties(RefreshProperties.Repaint)> _
    <Description("[30...00] Time expressed as hh:mm:ss or d.hh:mm:ss")> _
    <TypeConverter(GetType(CSecondsTypeConverter))> _
    Public Property Interval() As Integer
        Get
            Return bv.Unsigned(bvTimerInterval)
        End Get
        Set(ByVal Value As Integer)
            Dim r As CBits = bv
            r.Unsigned(bvTimerInterval) = Value
            bv = r
        End Set
    End Property
    Public Function ShouldSerializeInterval() As Boolean
        ' Uses the whole-word comparison with the default, not only the interval bits.
        Return ShouldSerialize()
    End Function

End Class

''' <summary>
''' Rewraps the parsed standalone value as a CBooleanParameter so the grid receives the type it
''' expands; any other result passes through unchanged.
''' </summary>
Public Class CBooleanTypeConverter
    Inherits CExpandableParameterTypeConverter

#Region "CBooleanTypeConverter - TypeConverter"
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CBooleanParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
#End Region

End Class

''' <summary>
''' Same rewrapping as CBooleanTypeConverter, producing a CTimeIntervalParameter.
''' </summary>
Public Class CTimeIntervalTypeConverter
    Inherits CExpandableParameterTypeConverter

#Region "CTimeIntervalTypeConverter - TypeConverter"
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CTimeIntervalParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
#End Region

End Class

''' <summary>
''' Bit 31 is a sign flag and bits 30 to 0 hold the rest. Taken together they form a 32-bit
''' two's-complement integer, so -1 is stored as all 32 bits set.
''' </summary>
<TypeConverter(GetType(CIntegerTypeConverter))> _
Public Class CIntegerParameter
    Inherits CExpandableParameter

    Private Shared bvSign As CBits.Section = CBits.CreateSection(31, 31)
    Private Shared bvDecimal As CBits.Section = CBits.CreateSection(30, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As Integer)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    <RefreshProperties(RefreshProperties.Repaint)> _
    <Description("[30...00] Decimal value")> _
    Public Overridable Property [Decimal]() As Integer
        Get
            If CBool(bv.Unsigned(bvSign)) Then
                ' Recovers the negative value from the low bits. For example, 0x7FFFFFFB gives Not
                ' = ...0004, which masked is 4, and -4 - 1 = -5.
                Return -((Not bv.Unsigned(bvDecimal)) And Integer.MaxValue) - 1
            Else
                Return bv.Unsigned(bvDecimal)
            End If
        End Get
        Set(ByVal Value As Integer)
            Dim r As CBits = bv
            If Value >= 0 Then
                r.Unsigned(bvSign) = 0
                r.Unsigned(bvDecimal) = Value
            Else
                r.Unsigned(bvSign) = 1
                ' Stores the low 31 bits of the two's-complement form: -5 gives -Value - 1 = 4,
                ' whose Not masked to 31 bits is 0x7FFFFFFB.
                r.Unsigned(bvDecimal) = Not (-Value - 1) And Integer.MaxValue
            End If
            bv = r
        End Set
    End Property
    Public Function ShouldSerializeDecimal() As Boolean
        Return ShouldSerialize()
    End Function

End Class

''' <summary>
''' Rewraps the parsed value as a CIntegerParameter.
''' </summary>
Public Class CIntegerTypeConverter
    Inherits CExpandableParameterTypeConverter

#Region "CIntegerTypeConverter - TypeConverter"
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CIntegerParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
#End Region

End Class

''' <summary>
''' Stores an angle as a signed count of arc-seconds in the CIntegerParameter word and shows it only
''' as decimal degrees.
''' </summary>
<TypeConverter(GetType(CDegreesTypeConverter))> _
Public Class CDegreesParameter : Inherits CIntegerParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Hidden and made inert so the grid edits the angle only through Degrees; this class reaches
    ''' the stored value with MyBase.Decimal, which bypasses the override.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides Property [Decimal]() As Integer
        Get
            Return 0
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    <Description("Decimal degrees (negative for West or South)")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Degrees() As Double
        Get
            ' Floor keeps Minutes and Seconds non-negative for negative angles. For -6120,
            ' WholeDegrees = -2, Minutes = 18 and Seconds = 0, giving -2 + 0.3 = -1.7; for 6120 it
            ' gives 1 + 42/60 = 1.7.
            Dim WholeDegrees As Integer = CInt(Math.Floor(MyBase.Decimal / 3600))
            Dim Minutes As Integer = CInt(Math.Floor((MyBase.Decimal - WholeDegrees * 3600) / 60))
            Dim Seconds As Integer = MyBase.Decimal - WholeDegrees * 3600 - Minutes * 60
            Return WholeDegrees + Minutes / 60 + Seconds / 3600
        End Get
        Set(ByVal Value As Double)
            Dim WholeDegrees, Minutes, Seconds As Integer
            ' CInt rounds to the nearest integer rather than truncating, so Minutes and Seconds
            ' may come out negative. The sum still gives Value in whole arc-seconds: for 1.7,
            ' WholeDegrees = 2 and Minutes = -18, storing 7200 - 1080 = 6120.
            WholeDegrees = CInt(Value)
            Minutes = CInt((Value - WholeDegrees) * 60)
            Seconds = CInt((Value - WholeDegrees - Minutes / 60) * 3600)
            MyBase.Decimal = WholeDegrees * 3600 + Minutes * 60 + Seconds
        End Set
    End Property
    ''' <summary>
    ''' Whole-word comparison with the store default.
    ''' </summary>
    Public Function ShouldSerializeDegrees() As Boolean
        Return ShouldSerialize()
    End Function

End Class

''' <summary>
''' Rewraps the parsed value as a CDegreesParameter.
''' </summary>
Public Class CDegreesTypeConverter : Inherits CExpandableParameterTypeConverter

#Region "CDegreesTypeConverter - TypeConverter"


    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CDegreesParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
#End Region

End Class

''' <summary>
''' Packs up to eight ASCII characters into the 64-bit word, right-aligned in an eight-byte buffer
''' with zero bytes in front.
''' </summary>
<TypeConverter(GetType(CTextTypeConverter))> _
Public Class CTextParameter
    Inherits CExpandableParameter

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    <Description("ASCII text")> _
    <RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Text() As String
        Get
            Dim r(7) As Byte
            CUtilities.LongToBytes(Data, r, 0)
            Dim i As Integer
            ' Skips the leading zero padding; the string runs from the first nonzero byte to the
            ' end. For example, bytes 0,0,0,0,0,0,'A','B' give "AB", and an all-zero word gives an
            ' empty string.
            For i = 0 To 7
                If r(i) <> 0 Then
                    Return System.Text.Encoding.ASCII.GetString(r, i, 8 - i)
                End If
            Next
            Return String.Empty
        End Get
        Set(ByVal Value As String)
            Dim r(7) As Byte
            ' Surrounding spaces are never stored, and only the first eight characters are kept.
            Value = Value.Trim
            If Value.Length > 0 Then
                If Value.Length > 8 Then Value = Value.Substring(0, 8)
                ' Writes at offset 8 - length to right-align the text; Encoding.ASCII replaces
                ' characters outside ASCII with '?'.
                System.Text.Encoding.ASCII.GetBytes(Value, 0, Value.Length, r, 8 - Value.Length)
            End If
            ' Wraps the packed bytes in a temporary standalone parameter so the bits pass through
            ' CopyValue and the bv setter, which reaches the store when this instance is bound.
            CopyValue(New CTextParameter(CUtilities.BytesToLong(r, 0)))
        End Set
    End Property
    Public Function ShouldSerializeText() As Boolean
        Return ShouldSerialize()
    End Function

End Class

''' <summary>
''' Rewraps the parsed value as a CTextParameter.
''' </summary>
Public Class CTextTypeConverter
    Inherits CExpandableParameterTypeConverter

#Region "CTextTypeConverter - TypeConverter"
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Dim result As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf result Is CExpandableParameter Then
            result = New CTextParameter(CType(result, CExpandableParameter).Data)
        End If

        Return result
    End Function
#End Region

End Class

''' <summary>
''' Shows enum members by their DescriptionAttribute text and parses that text, or a member name,
''' back into a value.
''' </summary>
Public Class CEnumDescriptionTypeConverter : Inherits EnumConverter

    Protected mType As System.Type = Nothing
    Public Sub New(ByVal MyType As Type)
        MyBase.New(MyType)
        mType = MyType
    End Sub

    ''' <summary>
    ''' With no description, underscores in the member name become spaces in the displayed text.
    ''' </summary>
    Public Shared Function GetEnumDescription(ByVal EnumConstant As [Enum]) As String
        Dim field As FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
        Dim descriptions() As DescriptionAttribute = DirectCast(field.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
        If descriptions.Length > 0 Then
            Return descriptions(0).Description
        Else
            Return EnumConstant.ToString().Replace("_"c, " "c)
        End If
    End Function

    ''' <summary>
    ''' Looks up a member by name; with no description the name is returned unchanged, with
    ''' underscores kept.
    ''' </summary>
    Public Shared Function GetEnumDescription(ByVal Value As System.Type, ByVal Name As String) As String
        Dim field As FieldInfo = Value.GetField(Name)
        Dim descriptions() As DescriptionAttribute = DirectCast(field.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
        If descriptions.Length > 0 Then
            Return descriptions(0).Description
        Else
            Return Name
        End If
    End Function

    ''' <summary>
    ''' Walks the public fields in declaration order, and the first field whose description or name
    ''' equals the text wins.
    ''' </summary>
    Public Shared Function GetEnumValue(ByVal Value As System.Type, ByVal Description As String) As Object

        Dim fields As FieldInfo() = Value.GetFields()
        Dim field As FieldInfo
        Dim attributes() As Object
        Dim descriptions() As DescriptionAttribute
        For Each field In fields
            attributes = field.GetCustomAttributes(GetType(DescriptionAttribute), False)
            descriptions = DirectCast(attributes, DescriptionAttribute())
            If descriptions.Length > 0 AndAlso descriptions(0).Description = Description Then
                ' The argument is ignored for static fields, which is what enum members are.
                Return field.GetValue(field.Name)
            End If
            If field.Name = Description Then
                Return field.GetValue(field.Name)
            End If
        Next

        ' Text that matches nothing is returned as the same String rather than as an enum value.
        Return Description
    End Function

    Public Overrides Function ConvertTo(ByVal Context As System.ComponentModel.ITypeDescriptorContext, ByVal Culture As System.Globalization.CultureInfo, ByVal Value As Object, ByVal DestinationType As System.Type) As Object

        If TypeOf Value Is System.Enum AndAlso DestinationType.Equals(GetType(String)) Then
            Return GetEnumDescription(DirectCast(Value, [Enum]))
        ElseIf TypeOf Value Is String AndAlso DestinationType.Equals(GetType(String)) Then
            ' A String here is taken as a member name of mType.
            Return GetEnumDescription(mType, CStr(Value))
        Else
            Return MyBase.ConvertTo(Context, Culture, Value, DestinationType)
        End If

    End Function

    Public Overrides Function ConvertFrom(ByVal Context As System.ComponentModel.ITypeDescriptorContext, ByVal Culture As System.Globalization.CultureInfo, ByVal Value As Object) As Object

        If TypeOf Value Is String Then
            Return GetEnumValue(mType, CStr(Value))
        ElseIf TypeOf Value Is System.Enum Then
            ' An enum given as input comes back as its description text.
            Return GetEnumDescription(DirectCast(Value, [Enum]))
        Else
            Return MyBase.ConvertFrom(Context, Culture, Value)
        End If

    End Function

End Class

''' <summary>
''' Holds one CConfigAll built over the parameter store passed in.
''' </summary>
Public Class CConfiguration

    Private mConfigAll As CConfigAll

    Public Sub New(ByVal Parameters As CParameters)
        mConfigAll = New CConfigAll(Parameters, False)
    End Sub

    Public ReadOnly Property ConfigAll() As CConfigAll
        Get
            Return mConfigAll
        End Get
    End Property

End Class

<TypeConverter(GetType(CISNTypeConverter))> _
Public Class CISNParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Bits 23 down to 0 hold the serial number.
    ''' </summary>
    Private Shared bvISN As CBits.Section = CBits.CreateSection(23, 0)
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CISNParameter
        Return New CISNParameter(DefaultValue())
    End Function

    <RefreshProperties(RefreshProperties.Repaint)> _
    <Description("The serial number portion of the ISN. See parameter xeb for model portion of the ISN.")> _
    Public ReadOnly Property SerialNumber() As String
        Get
            Dim r As CBits = bv
            ' Shows the 24-bit field as six hex digits after a fixed literal prefix; for example,
            ' 0x00ABCD gives the digits "00ABCD".
            Return String.Format("DCC???{0:X6}", r.Unsigned(bvISN))
        End Get
    End Property
    Public Function ShouldSerializeSerialNumber() As Boolean
        ' Compares the formatted strings, so only bits 23 to 0 decide whether the value is
        ' persisted.
        Return SerialNumber <> DefaultParameter.SerialNumber
    End Function

End Class
