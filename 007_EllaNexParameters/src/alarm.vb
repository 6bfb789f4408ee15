' Packs one alarm's settings into bit fields of a single ULong and exposes them as typed
' properties for a property-grid editor. These cover the module and port to read, how to compare,
' when to trigger and which actions to run. Most properties map one-to-one onto a shared Section,
' read or written through the base class's indexer or Bool accessor. CompareType and Action each
' span two separate Sections and split or join their value on every access. ShouldSerializeX
' methods compare against a fresh DefaultParameter, and CAlarmTypeConverter rewraps converted
' values as CAlarmParameter.
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration

''' <summary>
''' Converted through CAlarmTypeConverter so grid edits yield this class.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(CAlarmTypeConverter))> Public Class CAlarmParameter
  Inherits CExpandableParameter

#Region "This code defines bits in the alarm parameter word"
  ''' <summary>
  ''' Fields run from bit 48 down to bit 0 with no gaps. The action number is split between a 5-bit
  ''' field (16..12) and an 8-bit extension (39..32), and the comparison between bits 31..30 and bit
  ''' 18.
  ''' </summary>
  Private Shared bvElseActionEnable As Section = CreateSection(48, 48)
  Private Shared bvElseAction As Section = CreateSection(47, 40)
  Private Shared bvActionExtended As Section = Createsection(39, 32)
  Private Shared bvComparison As Section = CreateSection(31, 30)
  Private Shared bvLatchType As Section = CreateSection(29, 28)
  Private Shared bvSignedCondition As Section = CreateSection(27, 27)
  Private Shared bvEnable As Section = CreateSection(26, 26)
  Private Shared bvTestOnRead As Section = CreateSection(25, 25)
  Private Shared bvActionEnable As Section = CreateSection(24, 24)
  Private Shared bvDoNotReset As Section = CreateSection(23, 23)
  Private Shared bvInverseCondition As Section = CreateSection(22, 22)
  Private Shared bvFalseOnPowerup As Section = CreateSection(21, 21)
  Private Shared bvLinkPrevious As Section = CreateSection(20, 19)
  Private Shared bvBitMapCondition As Section = CreateSection(18, 18)
  Private Shared bvPortCompare As Section = CreateSection(17, 17)
  Private Shared bvAction As Section = CreateSection(16, 12)
  Private Shared bvModule As Section = CreateSection(11, 8)
  Private Shared bvPort As Section = CreateSection(7, 0)
#End Region

  Public Sub New(ByVal Value As ULong)
    MyBase.New(Value)
  End Sub

  Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As Integer)
    MyBase.New(Parameters, ConfigElement)
  End Sub

#Region "This code defines the functions to do the correct editor handling of this parameter"

  ''' <summary>
  ''' Builds a fresh instance from the base DefaultValue on each call; every ShouldSerialize method
  ''' below creates one.
  ''' </summary>
  Public Function DefaultParameter() As CAlarmParameter
    Return New CAlarmParameter(DefaultValue())
  End Function

#End Region

#Region "Properties to get and set components of the alarm parameter"

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Operation to use when comparing data read from port with threshold")>
  Public Property CompareType() As eComparison
    Get
      ' Rebuilds the 3-bit code: bit 18 becomes bit 2 and bits 31..30 become bits 1..0. Example:
      ' bit 18 set with comparison 1 gives 5 (AllSet), and with comparison 2 it gives 6
      ' (AllReset).
      Return CType((Me(bvBitMapCondition) << 2) Or Me(bvComparison), eComparison)
    End Get
    Set(ByVal value As eComparison)
      ' Splits the code the other way. GreaterThanOrEqual (2) stores bitmap 0 and comparison 2,
      ' while AllReset (6) stores bitmap 1 and comparison 2, so the bitmap bit tells the two
      ' apart.
      Me(bvBitMapCondition) = (CInt(value) >> 2) And &H1
      Me(bvComparison) = CInt(value) And &H3
    End Set
  End Property

  Public Function ShouldSerializeCompareType() As Boolean
    Return CompareType <> DefaultParameter().CompareType
  End Function

  ''' <summary>
  ''' AllSet and AllReset are the comparison codes 1 and 2 with the bitmap bit (value 4) added.
  ''' </summary>
  Public Enum eComparison
    None = &H0
    ' GreaterThanOrEqual uses DMS value 2, LessThanOrEqual uses 3. Value 4 is a NOP.
    Equals = &H1
    GreaterThanOrEqual = &H2
    LessThanOrEqual = &H3
    AllSet = &H5
    AllReset = &H6
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Determines if alarm is edge or level sensitive")>
  Public Property TriggerOnCompare() As eLatchType
    Get
      ' The 2-bit latch field holds exactly the four eLatchType values, with IsTrue stored as 0.
      Return CType(Me(bvLatchType), eLatchType)
    End Get
    Set(ByVal value As eLatchType)
      Me(bvLatchType) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeTriggerOnCompare() As Boolean
    Return TriggerOnCompare <> DefaultParameter().TriggerOnCompare
  End Function

  Public Enum eLatchType
    IsTrue
    BecomesTrue
    BecomesFalse
    ChangesState
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Treat port and threshold data as signed data when comparing")>
  Public Property CompareSigned() As Boolean
    Get
      Return Bool(bvSignedCondition)
    End Get
    Set(value As Boolean)
      Bool(bvSignedCondition) = value
    End Set
  End Property

  Public Function ShouldSerializeCompareSigned() As Boolean
    Return CompareSigned <> DefaultParameter().CompareSigned
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Automatically activate alarm on power up")>
  Public Property EnableOnPowerup() As Boolean
    Get
      Return Bool(bvEnable)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvEnable) = value
    End Set
  End Property

  Public Function ShouldSerializeEnableOnPowerup() As Boolean
    Return EnableOnPowerup <> DefaultParameter().EnableOnPowerup
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Test alarm only when alarm port read")>
  Public Property CompareOnRead() As Boolean
    Get
      Return Bool(bvTestOnRead)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvTestOnRead) = value
    End Set
  End Property

  Public Function ShouldSerializeCompareOnRead() As Boolean
    Return CompareOnRead <> DefaultParameter().CompareOnRead
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Run action when alarm triggered")>
  Public Property ActionEnable() As Boolean
    Get
      Return Bool(bvActionEnable)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvActionEnable) = value
    End Set
  End Property

  Public Function ShouldSerializeActionEnable() As Boolean
    Return ActionEnable <> DefaultParameter().ActionEnable
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Automatically reset alarm after it is triggered")>
  Public Property ResetOnTrigger() As Boolean
    Get
      ' The stored bit is do-not-reset, so a cleared bit reads as True.
      Return Not Bool(bvDoNotReset)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvDoNotReset) = Not value
    End Set
  End Property

  Public Function ShouldSerializeResetOnTrigger() As Boolean
    Return ResetOnTrigger <> DefaultParameter().ResetOnTrigger
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Invert result of comparison")>
  Public Property CompareInvert() As Boolean
    Get
      Return Bool(bvInverseCondition)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvInverseCondition) = value
    End Set
  End Property

  Public Function ShouldSerializeCompareInvert() As Boolean
    Return CompareInvert <> DefaultParameter().CompareInvert
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Force alarm condition to false on power up")>
  Public Property FalseOnPowerUp() As Boolean
    Get
      Return Bool(bvFalseOnPowerup)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvFalseOnPowerup) = value
    End Set
  End Property

  Public Function ShouldSerializeFalseOnPowerUp() As Boolean
    Return FalseOnPowerUp <> DefaultParameter().FalseOnPowerUp
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("link with previous alarm (ELSE IF)")>
  Public Property LinkPrevious() As eLinkPrevious
    Get
      ' A 2-bit field; a stored 3 comes back as an undeclared enum value because CType does not
      ' check it.
      Return CType(Me(bvLinkPrevious), eLinkPrevious)
    End Get
    Set(ByVal value As eLinkPrevious)
      Me(bvLinkPrevious) = CInt(value)
    End Set
  End Property

  Public Function ShouldSerializeLinkPrevious() As Boolean
    Return LinkPrevious <> DefaultParameter().LinkPrevious
  End Function

  Public Enum eLinkPrevious
    NoLink
    PreviousFalse
    PreviousTrue
    ' Value 3 is reserved
  End Enum

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Threshold contains module, port, and offset for comparison")>
  Public Property PortCompare() As Boolean
    Get
      Return Bool(bvPortCompare)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvPortCompare) = value
    End Set
  End Property

  Public Function ShouldSerializePortCompare() As Boolean
    Return PortCompare <> DefaultParameter().PortCompare
  End Function

  ' Note the Action property is also declared in CExpandable. A second one declared here as Friend
  ' caused an access error, so this one is Public.
  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Action to run when alarm is triggered")>
  Public Overloads Property Action() As Integer
    Get
      ' A 0 in the 5-bit field means the number lives in the 8-bit extended field instead; when
      ' both are 0 the result is 0.
      If Me(bvAction) = 0 Then
        Return Me(bvActionExtended)
      Else
        Return Me(bvAction)
      End If
    End Get
    Set(ByVal value As Integer)
      ' Numbers below &H20 fit the 5-bit field and clear the extension. Larger ones zero the 5-bit
      ' field so the getter looks in the extension. Example: 7 stores 7 and 0, &H45 stores 0 and
      ' &H45, and both read back unchanged.
      If value < &H20 Then
        Me(bvAction) = value
        Me(bvActionExtended) = &H0
      Else
        Me(bvAction) = &H0
        Me(bvActionExtended) = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Compares the combined number, so a word holding the same action in the other encoding still
  ''' counts as equal to the default.
  ''' </summary>
  Public Function ShouldSerializeAction() As Boolean
    Return Action <> DefaultParameter().Action
  End Function

  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.Description("Module to read data from for comparison")>
  Public Property [Module]() As eModule
    Get
      Return CType(Me(bvModule), eModule)
    End Get
    Set(ByVal value As eModule)
      Me(bvModule) = CInt(value)
    End Set
  End Property

  ''' <summary>
  ''' Module needs brackets because it is a Visual Basic keyword; after the dot in
  ''' DefaultParameter().Module none are needed.
  ''' </summary>
  Public Function ShouldSerializeModule() As Boolean
    Return [Module] <> DefaultParameter().Module
  End Function

  ''' <summary>
  ''' Shadows hides any base member named Port, so callers holding this object as the base type do
  ''' not reach this 8-bit field.
  ''' </summary>
  <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.Repaint),
   System.ComponentModel.TypeConverter(GetType(CHexByteTypeConverter)),
   System.ComponentModel.Description("Hexadecimal port number to read data from for comparison")>
  Public Shadows Property Port() As Integer
    Get
      Return Me(bvPort)
    End Get
    Set(ByVal value As Integer)
      Me(bvPort) = value
    End Set
  End Property

  Public Shadows Function ShouldSerializePort() As Boolean
    Return Port <> DefaultParameter().Port
  End Function

  ''' <summary>
  ''' Bit 48, the highest used; together with the 8-bit ElseAction at 47..40 it describes an action
  ''' kept separate from Action.
  ''' </summary>
  Public Property ElseActionEnable() As Boolean
    Get
      Return Bool(bvElseActionEnable)
    End Get
    Set(ByVal value As Boolean)
      Bool(bvElseActionEnable) = value
    End Set
  End Property

  Public Function ShouldSerializeElseActionEnable() As Boolean
    Return ElseActionEnable <> DefaultParameter().ElseActionEnable
  End Function

  Public Property ElseAction() As Integer
    Get
      ' ElseAction has only its 8-bit field, without the 5-bit/extended split that Action uses.
      Return Me(bvElseAction)
    End Get
    Set(ByVal value As Integer)
      Me(bvElseAction) = value
    End Set
  End Property

  Public Function ShouldSerializeElseAction() As Boolean
    Return ElseAction <> DefaultParameter().ElseAction
  End Function

  ''' <summary>
  ''' A separate type from CActionParameter.eModule with the same members in the same order, so
  ''' values carry over between the two only by number, through CInt or CType.
  ''' </summary>
  Public Enum eModule
    TerminalInfo
    Reserved01
    Alarm
    Timer
    Air
    GPS
    IAM
    Reserved07
    Config
    UnitControl
    Geofence
    Datalog
    AppController
    Modbus
    Reserved0E
    Reserved0F
  End Enum

#End Region

End Class

Public Class CAlarmTypeConverter
  Inherits CExpandableParameterTypeConverter

  ''' <summary>
  ''' Same rewrap as the action converter: a CExpandableParameter result is rebuilt as
  ''' CAlarmParameter from its Data, and anything else is returned unchanged.
  ''' </summary>
  Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
    Dim Result As Object = MyBase.ConvertFrom(context, culture, value)
    If TypeOf Result Is CExpandableParameter Then
      Result = New CAlarmParameter(CType(Result, CExpandableParameter).Data)
    End If
    Return Result
  End Function

End Class
