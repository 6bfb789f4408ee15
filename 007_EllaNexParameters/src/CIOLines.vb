' Exposes packed device configuration words as editable, expandable property-grid objects, plus a
' NumericUpDown that can take and show hexadecimal input. Each parameter class names bit sections
' of a shared word with CBits.Section, and each property reads or rewrites just its own section.
' The ShouldSerialize functions compare each field against a fresh default instance so a designer
' can tell changed fields from default ones. The type converters turn the base converter's generic
' CExpandableParameter result back into the specific class, so its named properties stay visible
' after editing.
Imports System.ComponentModel
Imports EllaNex.Utilities
Imports EllaNex.Bits
Imports EllaNex.Configuration

''' <summary>
''' The converter attribute links this class to CIOLinesSetup2TypeConverter, which is not among the
''' converters defined below.
''' </summary>
<TypeConverter(GetType(CIOLinesSetup2TypeConverter))> _
Public Class CIOLinesSetup2DeviceParameter
    Inherits CExpandableParameter

#Region "Enumerated Types"
    ''' <summary>
    ''' None and FallingEdge take values 0 and 1, which fit inside the two-bit latch section.
    ''' </summary>
    Public Enum ERS232LatchType
        None
        FallingEdge
    End Enum
#End Region

#Region "Bit Field Sections"
    ''' <summary>
    ''' Shared by all instances; the latch setting sits in the section at bit positions 27 and 26,
    ''' and the rest of the word is left to other settings.
    ''' </summary>
    Private Shared bvRS232Latch As CBits.Section = CBits.CreateSection(27, 26)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Wraps an already packed raw word; DefaultParameter uses this form.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Binds the parameter to one configuration element of a CParameters set.
    ''' </summary>
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
#End Region

#Region "Properties"
    <Description("RS-232 line state latch"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property RS232Latch() As ERS232LatchType
        Get
            Return bv.Value(bvRS232Latch)
        End Get
        Set(ByVal value As ERS232LatchType)
            ' The edit is made on a local CBits and then assigned back as a whole, so the bits
            ' outside this section keep their values.
            Dim bit As CBits = bv
            bit.Value(bvRS232Latch) = value
            bv = bit
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Builds a new instance from DefaultValue() on every call, so it never shares state with the
    ''' parameter being edited.
    ''' </summary>
    Public Function DefaultParameter() As CIOLinesSetup2DeviceParameter
        Return New CIOLinesSetup2DeviceParameter(DefaultValue())
    End Function

    ''' <summary>
    ''' Follows the designer's ShouldSerialize naming convention: it returns True only when the
    ''' latch differs from the default, so only changed values are persisted or shown as modified.
    ''' </summary>
    Public Function ShouldSerializeRS232Latch() As Boolean
        Return Not (RS232Latch = DefaultParameter.RS232Latch)
    End Function
#End Region

End Class

'This class defines a NumericUpDown control that allows
'the value of the control to be set from hex input
Public Class HexNumericUpdown
    Inherits System.Windows.Forms.NumericUpDown


    ''' <summary>
    ''' When Hexadecimal is off, the base decimal parsing is kept unchanged.
    ''' </summary>
    Protected Overrides Sub ValidateEditText()
        'This method sets the control value, so we must ensure that
        'our changes are accepted.
        If Hexadecimal Then
            'parse hexadecimal input
            HexParseEditText()

            'reset the display formatting
            UpdateEditText()
        Else
            MyBase.ValidateEditText()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the base text formatting only in hex mode; a pending user edit is parsed first so
    ''' the reformatted text reflects what was typed.
    ''' </summary>
    Protected Overrides Sub UpdateEditText()
        'The base control uses UpdateEditText() to update the displayed text,
        'so we can format the text here.
        If Hexadecimal = True Then

            'validate the text in the edit box
            If UserEdit Then
                HexParseEditText()
            End If

            'create new string
            If Not ((Me.Text Is Nothing) OrElse (Me.Text.Length <= 0)) Then
                ' ChangingText tells the base UpDownBase that this text change is internal, so
                ' setting Text here is not treated as a new user edit.
                Me.ChangingText = True
                ' Masking to the low 32 bits shows negative values as unsigned hex, e.g. Value -1
                ' gives Int64 -1, then &HFFFFFFFF, displayed as "FFFFFFFF"; 26 is displayed as
                ' "1A".
                Me.Text = String.Format("{0:X}", Convert.ToInt64(Me.[Value]) And &HFFFFFFFFL)
            End If

        Else
            MyBase.UpdateEditText()
        End If

    End Sub

    ''' <summary>
    ''' Text such as "1A" parses to 26. Invalid hex, more than 32 bits of input, or a value outside
    ''' Minimum/Maximum raises an exception that the empty Catch swallows, leaving Value as it was.
    ''' Finally clears UserEdit in every case, including empty text, so the same edit is not parsed
    ''' again.
    ''' </summary>
    Private Sub HexParseEditText()
        'Updates the value of the control from the text
        'This works by setting the control value from the
        'text property.
        Try

            'Setting the value of the NumericUpDown control can raise ValueChanged,
            'which may call this function again. For more detail, see Microsoft Dev
            'Knowledge Base article:
            'Q842886 FIX: NumericUpDown Control Value Change Causes Compact Framework-Based Application to Hang
            'check to make sure we have text

            If Not ((Me.Text Is Nothing) OrElse (Me.Text.Length <= 0)) Then
                'The Value property is only set after the text has been parsed.
                Me.[Value] = New Decimal(CUtilities.UInt32ToInt32(Convert.ToUInt32(Me.Text, 16)))
            End If

        Catch
        Finally
            'the user edit has been handled
            UserEdit = False

        End Try

    End Sub


End Class

'I/O port conditions 1 and 2 which wake the device from low power
<TypeConverter(GetType(CIOLPWakeup1TypeConverter))> _
Public Class CIOLPWakeup1Parameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Disabled through OnChange take values 0 to 3, exactly the range of the two-bit condition
    ''' sections.
    ''' </summary>
    Public Enum EConditionType
        Disabled
        OnLow
        OnHigh
        OnChange
    End Enum

#Region "Bit field sections"
    ''' <summary>
    ''' Condition 2 and port 2 sit in the upper half of the word, condition 1 and port 1 in the
    ''' lower half; each port section spans eight positions, giving ports 0 to 255.
    ''' </summary>
    Private Shared bvCondition2 As CBits.Section = CBits.CreateSection(31, 30)
    Private Shared bvIOPort2 As CBits.Section = CBits.CreateSection(23, 16)
    Private Shared bvCondition1 As CBits.Section = CBits.CreateSection(15, 14)
    Private Shared bvIOPort1 As CBits.Section = CBits.CreateSection(7, 0)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Both constructors pass straight to CExpandableParameter; neither validates the sections.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
#End Region

#Region "Properties"
    'Condition 1
    <Description("I/O port state which triggers wake up from low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Condition1() As EConditionType
        Get
            Return bv.Value(bvCondition1)
        End Get
        Set(ByVal value As EConditionType)
            ' Each setter rewrites only its own section through a local CBits and stores it back,
            ' so changing Condition1 leaves IOPort1, Condition2 and IOPort2 unchanged.
            Dim bit As CBits = bv
            bit.Value(bvCondition1) = value
            bv = bit
        End Set
    End Property
    ''' <summary>
    ''' CHexByteTypeConverter makes the grid edit this eight-bit port number in hex, while the
    ''' property itself stays an Integer.
    ''' </summary>
    <Description("Hexadecimal I/O port number to monitor while in low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <TypeConverter(GetType(CHexByteTypeConverter))> _
    Public Property IOPort1() As Integer
        Get
            Return bv.Value(bvIOPort1)
        End Get
        Set(ByVal value As Integer)
            Dim bit As CBits = bv
            bit.Value(bvIOPort1) = value
            bv = bit
        End Set
    End Property

    'Condition 2
    <Description("I/O port state which triggers wake up from low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Condition2() As EConditionType
        Get
            Return bv.Value(bvCondition2)
        End Get
        Set(ByVal value As EConditionType)
            Dim bit As CBits = bv
            bit.Value(bvCondition2) = value
            bv = bit
        End Set
    End Property
    <Description("Hexadecimal I/O port number to monitor while in low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <TypeConverter(GetType(CHexByteTypeConverter))> _
    Public Property IOPort2() As Integer
        Get
            Return bv.Value(bvIOPort2)
        End Get
        Set(ByVal value As Integer)
            Dim bit As CBits = bv
            bit.Value(bvIOPort2) = value
            bv = bit
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Each call creates a new default instance, so every ShouldSerialize check below builds one.
    ''' </summary>
    Public Function DefaultParameter() As CIOLPWakeup1Parameter
        Return New CIOLPWakeup1Parameter(DefaultValue())
    End Function

    ''' <summary>
    ''' The four ShouldSerialize functions compare field by field, so the designer marks only the
    ''' conditions and ports that differ from the default.
    ''' </summary>
    Public Function ShouldSerializeCondition1() As Boolean
        Return Not (Condition1 = DefaultParameter.Condition1)
    End Function

    Public Function ShouldSerializeIOPort1() As Boolean
        Return Not (IOPort1 = DefaultParameter.IOPort1)
    End Function
    Public Function ShouldSerializeCondition2() As Boolean
        Return Not (Condition2 = DefaultParameter.Condition2)
    End Function

    Public Function ShouldSerializeIOPort2() As Boolean
        Return Not (IOPort2 = DefaultParameter.IOPort2)
    End Function

#End Region

End Class

'I/O port conditions 3 and 4 which wake the device from low power
<TypeConverter(GetType(CIOLPWakeup2TypeConverter))> _
Public Class CIOLPWakeup2Parameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Same values and section layout as the wakeup 1 class, applied to conditions 3 and 4 in their
    ''' own configuration word.
    ''' </summary>
    Public Enum EConditionType
        Disabled
        OnLow
        OnHigh
        OnChange
    End Enum

#Region "Bit field sections"
    ''' <summary>
    ''' Condition 4 and port 4 take the upper half of the word, condition 3 and port 3 the lower
    ''' half, mirroring the wakeup 1 layout.
    ''' </summary>
    Private Shared bvCondition4 As CBits.Section = CBits.CreateSection(31, 30)
    Private Shared bvIOPort4 As CBits.Section = CBits.CreateSection(23, 16)
    Private Shared bvCondition3 As CBits.Section = CBits.CreateSection(15, 14)
    Private Shared bvIOPort3 As CBits.Section = CBits.CreateSection(7, 0)
#End Region

#Region "Constructors"
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
#End Region

#Region "Properties"
    'Condition 3
    <Description("I/O port state which triggers wake up from low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Condition3() As EConditionType
        Get
            Return bv.Value(bvCondition3)
        End Get
        Set(ByVal value As EConditionType)
            Dim bit As CBits = bv
            bit.Value(bvCondition3) = value
            bv = bit
        End Set
    End Property
    <Description("Hexadecimal I/O port number to monitor while in low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <TypeConverter(GetType(CHexByteTypeConverter))> _
    Public Property IOPort3() As Integer
        Get
            Return bv.Value(bvIOPort3)
        End Get
        Set(ByVal value As Integer)
            Dim bit As CBits = bv
            bit.Value(bvIOPort3) = value
            bv = bit
        End Set
    End Property

    'Condition 4
    <Description("I/O port state which triggers wake up from low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Public Property Condition4() As EConditionType
        Get
            Return bv.Value(bvCondition4)
        End Get
        Set(ByVal value As EConditionType)
            Dim bit As CBits = bv
            bit.Value(bvCondition4) = value
            bv = bit
        End Set
    End Property
    <Description("Hexadecimal I/O port number to monitor while in low power"), RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    <TypeConverter(GetType(CHexByteTypeConverter))> _
    Public Property IOPort4() As Integer
        Get
            Return bv.Value(bvIOPort4)
        End Get
        Set(ByVal value As Integer)
            Dim bit As CBits = bv
            bit.Value(bvIOPort4) = value
            bv = bit
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Provides the baseline for the ShouldSerialize checks that follow.
    ''' </summary>
    Public Function DefaultParameter() As CIOLPWakeup2Parameter
        Return New CIOLPWakeup2Parameter(DefaultValue())
    End Function

    ''' <summary>
    ''' Returns True only when condition 3 differs from the default, so unchanged values are not
    ''' persisted.
    ''' </summary>
    Public Function ShouldSerializeCondition3() As Boolean
        Return Not (Condition3 = DefaultParameter.Condition3)
    End Function

    Public Function ShouldSerializeIOPort3() As Boolean
        Return Not (IOPort3 = DefaultParameter.IOPort3)
    End Function

    Public Function ShouldSerializeCondition4() As Boolean
        Return Not (Condition4 = DefaultParameter.Condition4)
    End Function

    Public Function ShouldSerializeIOPort4() As Boolean
        Return Not (IOPort4 = DefaultParameter.IOPort4)
    End Function
#End Region

End Class

''' <summary>
''' Used by CIOLPWakeup1Parameter through its TypeConverter attribute.
''' </summary>
Public Class CIOLPWakeup1TypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' The base converter does the parsing; its generic result is re-created from its raw Data as a
    ''' CIOLPWakeup1Parameter, so the grid keeps the Condition and IOPort properties.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim ret As Object = MyBase.ConvertFrom(context, culture, value)
        ' Results that are not a CExpandableParameter are returned exactly as the base produced
        ' them.
        If TypeOf (ret) Is CExpandableParameter Then
            ret = New CIOLPWakeup1Parameter(CType(ret, CExpandableParameter).Data)
        End If
        Return ret
    End Function
End Class

''' <summary>
''' Counterpart for CIOLPWakeup2Parameter, using the same re-wrapping approach.
''' </summary>
Public Class CIOLPWakeup2TypeConverter
    Inherits CExpandableParameterTypeConverter

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Re-creates the base result as a CIOLPWakeup2Parameter from its Data; any other result passes
    ''' through unchanged.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim ret As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf (ret) Is CExpandableParameter Then
            ret = New CIOLPWakeup2Parameter(CType(ret, CExpandableParameter).Data)
        End If
        Return ret
    End Function
End Class
