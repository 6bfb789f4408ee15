' Exposes packed 64-bit configuration values as typed, editable properties. Both parameter classes
' derive from CExpandableParameter, and each property reads or writes a named bit range of the
' inherited value through the bv indexer and a shared CBits section, so properties are views onto
' bits rather than separate storage. Each property has a ShouldSerialize companion that compares
' it with a fresh object built from DefaultValue, so the component model persists only values that
' differ from the default. The operation-mode class also merges an old one-bit low-power type
' field with a newer two-bit field. The random number converter re-wraps parsed values as the
' specific type and fixes the order of its two limits.
Imports System.ComponentModel
Imports EllaNex.Bits
Imports EllaNex.Configuration

Public Class COperationModeParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Value of the two-bit field at bits 13..12; zero (UseLegacy) means the type is taken from the
    ''' one-bit field at bit 9 instead.
    ''' </summary>
    Public Enum ELPTypeNew
        UseLegacy = 0
        Sleep = 1
        Shutdown = 2
        Hibernate = 3
    End Enum

    ''' <summary>
    ''' Value of the single legacy bit at bit 9, so only Sleep and Shutdown can be expressed there.
    ''' </summary>
    Public Enum ELPTypeOld
        Sleep = 0
        Shutdown = 1
    End Enum

    ''' <summary>
    ''' Merged public view used by LPType. Sleep and Shutdown reuse the legacy numbers; Hibernate
    ''' exists only in the two-bit field.
    ''' </summary>
    Public Enum ELPType
        Sleep = ELPTypeOld.Sleep
        Shutdown = ELPTypeOld.Shutdown
        Hibernate = 2
    End Enum


    ''' <summary>
    ''' Fills the two-bit field at bits 1..0, so every raw value from 0 to 3 has a member.
    ''' </summary>
    Public Enum EPowerMode
        PowerMode0 = 0
        PowerMode1 = 1
        PowerMode2 = 2
        PowerMode3 = 3
    End Enum

    ''' <summary>
    ''' Fills the three-bit field at bits 6..4, so every raw value from 0 to 7 has a member.
    ''' </summary>
    Public Enum ESchedule
        Schedule0 = 0
        Schedule1 = 1
        Schedule2 = 2
        Schedule3 = 3
        Schedule4 = 4
        Schedule5 = 5
        Schedule6 = 6
        Schedule7 = 7
    End Enum

    ''' <summary>
    ''' Bit layout of the value, given as upper and lower bit positions. For example, (62, 56) spans
    ''' seven bits and holds 0 to 127. The sections are Shared because the layout is the same for
    ''' every instance. No property here maps bits 31..29, 27, 15..14, 7 or 3..2.
    ''' </summary>
    Private Shared bvActionColdStartEnable As CBits.Section = CBits.CreateSection(63, 63)
    Private Shared bvActionColdStart As CBits.Section = CBits.CreateSection(62, 56)
    Private Shared bvActionWarmStartEnable As CBits.Section = CBits.CreateSection(55, 55)
    Private Shared bvActionWarmStart As CBits.Section = CBits.CreateSection(54, 48)
    Private Shared bvActionWakeupEnable As CBits.Section = CBits.CreateSection(47, 47)
    Private Shared bvActionWakeup As CBits.Section = CBits.CreateSection(46, 40)
    Private Shared bvActionOpmodeEnable As CBits.Section = CBits.CreateSection(39, 39)
    Private Shared bvActionOpmode As CBits.Section = CBits.CreateSection(38, 32)
    Private Shared bvOpmodeNoClearTx As CBits.Section = CBits.CreateSection(28, 28)
    Private Shared bvHibernateEnabled As CBits.Section = CBits.CreateSection(26, 26)
    Private Shared bvShutdownEnabled As CBits.Section = CBits.CreateSection(25, 25)
    Private Shared bvSleepEnabled As CBits.Section = CBits.CreateSection(24, 24)
    Private Shared bvTriggerOnModeActive As CBits.Section = CBits.CreateSection(23, 23)
    Private Shared bvTriggerOnLPExit As CBits.Section = CBits.CreateSection(22, 22)
    Private Shared bvTriggerOnLPEntry As CBits.Section = CBits.CreateSection(21, 21)
    Private Shared bvAction As CBits.Section = CBits.CreateSection(20, 16)
    Private Shared bvLPTypeNew As CBits.Section = CBits.CreateSection(13, 12)
    Private Shared bvLPNoClearTx As CBits.Section = CBits.CreateSection(11, 11)
    Private Shared bvLPNoReturnWait As CBits.Section = CBits.CreateSection(10, 10)
    Private Shared bvLPTypeOld As CBits.Section = CBits.CreateSection(9, 9)
    Private Shared bvLPEnabled As CBits.Section = CBits.CreateSection(8, 8)
    Private Shared bvSchedule As CBits.Section = CBits.CreateSection(6, 4)
    Private Shared bvPowerMode As CBits.Section = CBits.CreateSection(1, 0)

    ''' <summary>
    ''' Wraps a raw packed value, as DefaultParameter does with DefaultValue.
    ''' </summary>
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Binds the object to one element of a CParameters set, which the base class handles.
    ''' </summary>
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Builds a new object on every call. Each ShouldSerialize method calls this, so every
    ''' comparison allocates a fresh default instance.
    ''' </summary>
    Public Function DefaultParameter() As COperationModeParameter
        Return New COperationModeParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Each of the four event actions pairs an enable bit with the seven-bit action number directly
    ''' below it. Cold start uses bits 63 and 62..56.
    ''' </summary>
    <Description("Enable triggering of action on hardware reset or wake from hibernate"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionColdStartEnable() As Boolean
        Get
            Return Me.bv(bvActionColdStartEnable)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvActionColdStartEnable) = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when the value differs from the default, which the component model uses to
    ''' decide whether to persist the property and whether to offer a reset. The same pattern
    ''' repeats for every property below.
    ''' </summary>
    Public Function ShouldSerializeActionColdStartEnable() As Boolean
        Return Not Me.ActionColdStartEnable = Me.DefaultParameter.ActionColdStartEnable
    End Function

    ''' <summary>
    ''' A seven-bit field, so it holds action numbers 0 to 127.
    ''' </summary>
    <Description("Action to be triggered on hardware reset or wake from hibernate"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionColdStart() As Int32
        Get
            Return Me.bv(bvActionColdStart)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvActionColdStart) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionColdStart() As Boolean
        Return Not Me.ActionColdStart = Me.DefaultParameter.ActionColdStart
    End Function

    ''' <summary>
    ''' Warm start enable bit 55 with its action in bits 54..48.
    ''' </summary>
    <Description("Enable triggering of action on software reset or wake from shutdown"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionWarmStartEnable() As Boolean
        Get
            Return Me.bv(bvActionWarmStartEnable)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvActionWarmStartEnable) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionWarmStartEnable() As Boolean
        Return Not Me.ActionWarmStartEnable = Me.DefaultParameter.ActionWarmStartEnable
    End Function

    <Description("Action to be triggered on software reset or wake from shutdown"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionWarmStart() As Int32
        Get
            Return Me.bv(bvActionWarmStart)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvActionWarmStart) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionWarmStart() As Boolean
        Return Not Me.ActionWarmStart = Me.DefaultParameter.ActionWarmStart
    End Function

    ''' <summary>
    ''' Wakeup enable bit 47 with its action in bits 46..40.
    ''' </summary>
    <Description("Enable triggering of action on wake from sleep"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionWakeupEnable() As Boolean
        Get
            Return Me.bv(bvActionWakeupEnable)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvActionWakeupEnable) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionWakeupEnable() As Boolean
        Return Not Me.ActionWakeupEnable = Me.DefaultParameter.ActionWakeupEnable
    End Function

    <Description("Action to be triggered on wake from sleep"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionWakeup() As Int32
        Get
            Return Me.bv(bvActionWakeup)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvActionWakeup) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionWakeup() As Boolean
        Return Not Me.ActionWakeup = Me.DefaultParameter.ActionWakeup
    End Function

    ''' <summary>
    ''' Opmode enable bit 39 with its action in bits 38..32.
    ''' </summary>
    <Description("Enable triggering of action on switching to this operation mode"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionOpmodeEnable() As Boolean
        Get
            Return Me.bv(bvActionOpmodeEnable)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvActionOpmodeEnable) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionOpmodeEnable() As Boolean
        Return Not Me.ActionOpmodeEnable = Me.DefaultParameter.ActionOpmodeEnable
    End Function

    <Description("Action to be triggered on switching to this operation mode"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionOpmode() As Int32
        Get
            Return Me.bv(bvActionOpmode)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvActionOpmode) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionOpmode() As Boolean
        Return Not Me.ActionOpmode = Me.DefaultParameter.ActionOpmode
    End Function

    <Description("Default power mode"), RefreshProperties(RefreshProperties.Repaint)> Public Property PowerMode() As EPowerMode
        Get
            ' The two-bit field can only yield 0 to 3, so the cast always lands on a defined
            ' EPowerMode.
            Return CType(Me.bv(bvPowerMode), EPowerMode)
        End Get
        Set(ByVal Value As EPowerMode)
            Me.bv(bvPowerMode) = Value
        End Set
    End Property
    Public Function ShouldSerializePowerMode() As Boolean
        Return Not Me.PowerMode = Me.DefaultParameter.PowerMode
    End Function

    <Description("Default schedule"), RefreshProperties(RefreshProperties.Repaint)> Public Property Schedule() As ESchedule
        Get
            ' The three-bit field yields 0 to 7, and each of these values is a defined ESchedule.
            Return CType(Me.bv(bvSchedule), ESchedule)
        End Get
        Set(ByVal Value As ESchedule)
            Me.bv(bvSchedule) = Value
        End Set
    End Property
    Public Function ShouldSerializeSchedule() As Boolean
        Return Not Me.Schedule = Me.DefaultParameter.Schedule
    End Function

    <Description("Enable low power mode"), RefreshProperties(RefreshProperties.Repaint)> Public Property LPEnabled() As Boolean
        Get
            Return Me.bv(bvLPEnabled)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvLPEnabled) = Value
        End Set
    End Property
    Public Function ShouldSerializeLPEnabled() As Boolean
        Return Not Me.LPEnabled = Me.DefaultParameter.LPEnabled
    End Function

    ''' <summary>
    ''' The getter decodes the two fields together, and the setter writes both so they never
    ''' disagree after a set.
    ''' </summary>
    <Description("Low power type"), RefreshProperties(RefreshProperties.Repaint)> Public Property LPType() As ELPType
        Get
            ' The new field wins whenever it is non-zero. For example, bits 13..12 = 3 give
            ' Hibernate whatever bit 9 holds, and bits 13..12 = 0 with bit 9 = 1 give Shutdown.
            Select Case CType(Me.bv(bvLPTypeNew), ELPTypeNew)
                Case ELPTypeNew.Sleep : Return ELPType.Sleep
                Case ELPTypeNew.Shutdown : Return ELPType.Shutdown
                Case ELPTypeNew.Hibernate : Return ELPType.Hibernate
                Case ELPTypeNew.UseLegacy
                    Select Case CType(Me.bv(bvLPTypeOld), ELPTypeOld)
                        Case ELPTypeOld.Sleep : Return ELPType.Sleep
                        Case ELPTypeOld.Shutdown : Return ELPType.Shutdown
                    End Select
            End Select
            ' Fallback when neither Select returns a value.
            Return ELPType.Sleep
        End Get
        Set(ByVal Value As ELPType)
            ' Sleep and Shutdown are stored in legacy form, with the new field at UseLegacy and
            ' bit 9 set accordingly. Only Hibernate uses the new field, and it resets bit 9 to
            ' Sleep. ELPTypeNew.Sleep and Shutdown are decoded by the getter but never written
            ' here. A value outside ELPType matches no Case and leaves both fields unchanged.
            Select Case Value
                Case ELPType.Sleep
                    Me.bv(bvLPTypeNew) = ELPTypeNew.UseLegacy
                    Me.bv(bvLPTypeOld) = ELPTypeOld.Sleep
                Case ELPType.Shutdown
                    Me.bv(bvLPTypeNew) = ELPTypeNew.UseLegacy
                    Me.bv(bvLPTypeOld) = ELPTypeOld.Shutdown
                Case ELPType.Hibernate
                    Me.bv(bvLPTypeNew) = ELPTypeNew.Hibernate
                    Me.bv(bvLPTypeOld) = ELPTypeOld.Sleep
            End Select
        End Set
    End Property
    Public Function ShouldSerializeLPType() As Boolean
        Return Not Me.LPType = Me.DefaultParameter.LPType
    End Function

    <Description("Wait for return link idle before entering low power"), RefreshProperties(RefreshProperties.Repaint)> Public Property LPReturnWait() As Boolean
        Get
            ' The stored bit has inverted sense, meaning "do not wait". A cleared bit 10 therefore
            ' reads as True, so a raw value of zero enables the wait.
            Return Not CBool(Me.bv(bvLPNoReturnWait))
        End Get
        Set(ByVal Value As Boolean)
            ' Writes the inverse, so setting True clears bit 10.
            Me.bv(bvLPNoReturnWait) = Not Value
        End Set
    End Property
    Public Function ShouldSerializeLPReturnWait() As Boolean
        Return Not Me.LPReturnWait = Me.DefaultParameter.LPReturnWait
    End Function

    <Description("Clear transmit queue before entering low power"), RefreshProperties(RefreshProperties.Repaint)> Public Property LPClearTx() As Boolean
        Get
            ' Inverted like LPReturnWait: a cleared bit 11 means the transmit queue is cleared.
            Return Not CBool(Me.bv(bvLPNoClearTx))
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvLPNoClearTx) = Not Value
        End Set
    End Property
    Public Function ShouldSerializeLPClearTx() As Boolean
        Return Not Me.LPClearTx = Me.DefaultParameter.LPClearTx
    End Function

    ''' <summary>
    ''' A five-bit field at bits 20..16 holding 0 to 31. It is narrower than the seven-bit per-event
    ''' action fields.
    ''' </summary>
    <Description("Action to be triggered"), RefreshProperties(RefreshProperties.Repaint)> Public Property Action() As Int32
        Get
            Return Me.bv(bvAction)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvAction) = Value
        End Set
    End Property
    Public Function ShouldSerializeAction() As Boolean
        Return Not Me.Action = Me.DefaultParameter.Action
    End Function

    ''' <summary>
    ''' Bits 21, 22 and 23 are independent enable flags placed directly above the Action field.
    ''' </summary>
    <Description("Enable trigger action on low power entry"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionOnLPEntry() As Boolean
        Get
            Return Me.bv(bvTriggerOnLPEntry)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvTriggerOnLPEntry) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionOnLPEntry() As Boolean
        Return Not Me.ActionOnLPEntry = Me.DefaultParameter.ActionOnLPEntry
    End Function

    <Description("Enable trigger action on low power exit"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionOnLPExit() As Boolean
        Get
            Return Me.bv(bvTriggerOnLPExit)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvTriggerOnLPExit) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionOnLPExit() As Boolean
        Return Not Me.ActionOnLPExit = Me.DefaultParameter.ActionOnLPExit
    End Function

    <Description("Enable trigger action on mode change or power up"), RefreshProperties(RefreshProperties.Repaint)> Public Property ActionOnModeActive() As Boolean
        Get
            Return Me.bv(bvTriggerOnModeActive)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvTriggerOnModeActive) = Value
        End Set
    End Property
    Public Function ShouldSerializeActionOnModeActive() As Boolean
        Return Not Me.ActionOnModeActive = Me.DefaultParameter.ActionOnModeActive
    End Function

    ''' <summary>
    ''' Bits 24, 25 and 26 are independent flags. Nothing here stops more than one of them from
    ''' being set, and they are separate from LPEnabled and LPType.
    ''' </summary>
    <Description("Enable scheduled sleep"), RefreshProperties(RefreshProperties.Repaint)> Public Property SleepEnable() As Boolean
        Get
            Return Me.bv(bvSleepEnabled)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvSleepEnabled) = Value
        End Set
    End Property
    Public Function ShouldSerializeSleepEnable() As Boolean
        Return Not Me.SleepEnable = Me.DefaultParameter.SleepEnable
    End Function

    <Description("Enable scheduled shutdown"), RefreshProperties(RefreshProperties.Repaint)> Public Property ShutdownEnable() As Boolean
        Get
            Return Me.bv(bvShutdownEnabled)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvShutdownEnabled) = Value
        End Set
    End Property
    Public Function ShouldSerializeShutdownEnable() As Boolean
        Return Not Me.ShutdownEnable = Me.DefaultParameter.ShutdownEnable
    End Function

    <Description("Enable scheduled hibernate"), RefreshProperties(RefreshProperties.Repaint)> Public Property HibernateEnable() As Boolean
        Get
            Return Me.bv(bvHibernateEnabled)
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvHibernateEnabled) = Value
        End Set
    End Property
    Public Function ShouldSerializeHibernateEnable() As Boolean
        Return Not Me.HibernateEnable = Me.DefaultParameter.HibernateEnable
    End Function

    <Description("Clear transmit queue after switching to this operation mode"), RefreshProperties(RefreshProperties.Repaint)> Public Property OpmodeClearTx() As Boolean
        Get
            ' Inverted like LPClearTx: a cleared bit 28 reads as True.
            Return Not CBool(Me.bv(bvOpmodeNoClearTx))
        End Get
        Set(ByVal Value As Boolean)
            Me.bv(bvOpmodeNoClearTx) = Not Value
        End Set
    End Property
    Public Function ShouldSerializeOpmodeClearTx() As Boolean
        Return Not Me.OpmodeClearTx = Me.DefaultParameter.OpmodeClearTx
    End Function
End Class


''' <summary>
''' The attribute routes parsing and expansion in the property grid through
''' CRandomNumberTypeConverter below.
''' </summary>
<TypeConverter(GetType(CRandomNumberTypeConverter))> Public Class CRandomNumberParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' The low 32 bits split into two 16-bit halves, so each limit holds 0 to 65535. Nothing here
    ''' enforces LowerLimit &lt;= UpperLimit.
    ''' </summary>
    Private Shared bvLowerLimit As CBits.Section = CBits.CreateSection(31, 16)
    Private Shared bvUpperLimit As CBits.Section = CBits.CreateSection(15, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Fresh default instance, rebuilt on each ShouldSerialize call just as in the operation-mode
    ''' class.
    ''' </summary>
    Public Function DefaultParameter() As CRandomNumberParameter
        Return New CRandomNumberParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Reads bits 31..16 as an unsigned 16-bit number.
    ''' </summary>
    <Description("[31...16] Lower limit for the random number generator"), RefreshProperties(RefreshProperties.Repaint)> Public Property LowerLimit() As Int32
        Get
            Return Me.bv(bvLowerLimit)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvLowerLimit) = Value
        End Set
    End Property
    Public Function ShouldSerializeLowerLimit() As Boolean
        Return Not Me.LowerLimit = Me.DefaultParameter.LowerLimit
    End Function

    ''' <summary>
    ''' Reads bits 15..0. For example, a raw value of &amp;H000A0064 gives LowerLimit 10 and
    ''' UpperLimit 100.
    ''' </summary>
    <Description("[15...00] Upper limit for the random number generator"), RefreshProperties(RefreshProperties.Repaint)> Public Property UpperLimit() As Int32
        Get
            Return Me.bv(bvUpperLimit)
        End Get
        Set(ByVal Value As Int32)
            Me.bv(bvUpperLimit) = Value
        End Set
    End Property
    Public Function ShouldSerializeUpperLimit() As Boolean
        Return Not Me.UpperLimit = Me.DefaultParameter.UpperLimit
    End Function
End Class
''' <summary>
''' Specialises the generic expandable-parameter converter so edited text comes back as a
''' CRandomNumberParameter with its two limits shown in a fixed order.
''' </summary>
Public Class CRandomNumberTypeConverter
    Inherits CExpandableParameterTypeConverter

    ''' <summary>
    ''' The base converter parses into a generic CExpandableParameter. Rewrapping its Data keeps the
    ''' same bits but gives the result the LowerLimit and UpperLimit properties. Results that are
    ''' not CExpandableParameter pass through untouched.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim converted As Object = MyBase.ConvertFrom(context, culture, value)

        If TypeOf converted Is CExpandableParameter Then
            converted = New CRandomNumberParameter(CType(converted, CExpandableParameter).Data)
        End If

        Return converted
    End Function
    ''' <summary>
    ''' Returning True makes the grid show the object as expandable, with GetProperties supplying
    ''' the child rows.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        ' Reads the properties from the value itself, filtered by the attributes the grid passes
        ' in.
        Dim Properties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(value, attributes)
        ' Names listed here come first in this order, and any other properties follow
        ' alphabetically, as PropertyDescriptorCollection.Sort does with a name array.
        Dim SpecifiedOrder() As String = New String() {"LowerLimit", "UpperLimit"}

        Return Properties.Sort(SpecifiedOrder)
    End Function
End Class
