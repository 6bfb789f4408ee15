' Packs a synchronization schedule into the low 32 bits of a configuration value: an 8-bit action
' code, a 3-bit retry offset, a 5-bit retry count, four flags, and three 4-bit fields for the ISN
' interval, GID key and GID interval. Each property reads or writes its section through the
' inherited bv. The two interval fields store EInterval ordinals, which ISNMinutes and GIDMinutes
' turn into minutes through IntervalToMinutes.
Imports EllaNex.Configuration
Imports EllaNex.Bits
Imports System.ComponentModel

Public Class CSyncScheduleParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Sections run contiguously from bit 31 down to bit 0 with no gaps, so widening any field
    ''' means shrinking a neighbour. Action spans 8 bits (0 to 255), RetryOffset 3 bits (0 to 7) and
    ''' RetryCount 5 bits (0 to 31).
    ''' </summary>
    Shared bvAction As CBits.Section = CBits.CreateSection(31, 24)
    Shared bvRetryOffset As CBits.Section = CBits.CreateSection(23, 21)
    Shared bvRetryCount As CBits.Section = CBits.CreateSection(20, 16)
    Shared bvResetScheduleOnPowerUp As CBits.Section = CBits.CreateSection(15, 15)
    Shared bvActionOnMessageReceived As CBits.Section = CBits.CreateSection(14, 14)
    Shared bvActionOnMessageMissed As CBits.Section = CBits.CreateSection(13, 13)
    Shared bvActionOnFrameMissed As CBits.Section = CBits.CreateSection(12, 12)
    ''' <summary>
    ''' Each 4-bit interval field holds 0 to 15, which exactly covers the sixteen EInterval members.
    ''' </summary>
    Shared bvISNInterval As CBits.Section = CBits.CreateSection(11, 8)
    Shared bvGIDKey As CBits.Section = CBits.CreateSection(7, 4)
    Shared bvGIDInterval As CBits.Section = CBits.CreateSection(3, 0)


    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Function DefaultParameter() As CSyncScheduleParameter
        Return New CSyncScheduleParameter(DefaultValue)
    End Function

    ''' <summary>
    ''' Members take ordinals 0 to 15 in declaration order, and IntervalToMinutes indexes its table
    ''' by that ordinal. The order here must therefore match the table, since inserting a member
    ''' shifts every later mapping.
    ''' </summary>
    Enum EInterval
        Disabled = 0
        Minutes1
        Minutes2
        Minutes4
        Minutes5
        Minutes10
        Minutes15
        Minutes20
        Minutes30
        Hours1
        Hours2
        Hours4
        Hours6
        Hours8
        Hours12
        Hours24
    End Enum

    ''' <summary>
    ''' Values 0 to 4 use only part of the 4-bit GIDKey field.
    ''' </summary>
    Enum EGIDKey
        None = 0
        GID1
        GID2
        GID3
        GID4
    End Enum

    <Description("Interval for ISN randomization")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property ISNInterval() As EInterval
        Get
            Return bv(bvISNInterval)
        End Get

        Set(ByVal Value As EInterval)
            bv(bvISNInterval) = Value
        End Set
    End Property
    Function ShouldSerializeISNInterval() As Boolean
        Return ISNInterval <> DefaultParameter.ISNInterval
    End Function

    <Description("Interval for ISN randomization")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property GIDKey() As EGIDKey
        Get
            Return bv(bvGIDKey)
        End Get

        Set(ByVal Value As EGIDKey)
            bv(bvGIDKey) = Value
        End Set
    End Property
    Function ShouldSerializeGIDKey() As Boolean
        Return GIDKey <> DefaultParameter.GIDKey
    End Function

    <Description("Interval for GID randomization")> _
    <RefreshProperties(ComponentModel.RefreshProperties.Repaint)> _
    Property GIDInterval() As EInterval
        Get
            Return bv(bvGIDInterval)
        End Get

        Set(ByVal Value As EInterval)
            bv(bvGIDInterval) = Value
        End Set
    End Property
    Function ShouldSerializeGIDInterval() As Boolean
        Return GIDInterval <> DefaultParameter.GIDInterval
    End Function

    Property ActionOnFrameMissed() As Boolean
        Get
            Return bv(bvActionOnFrameMissed)
        End Get
        Set(ByVal value As Boolean)
            bv(bvActionOnFrameMissed) = value
        End Set
    End Property

    Property ActionOnMessageMissed() As Boolean
        Get
            Return bv(bvActionOnMessageMissed)
        End Get
        Set(ByVal value As Boolean)
            bv(bvActionOnMessageMissed) = value
        End Set
    End Property

    Property ActionOnMessageReceived() As Boolean
        Get
            Return bv(bvActionOnMessageReceived)
        End Get
        Set(ByVal value As Boolean)
            bv(bvActionOnMessageReceived) = value
        End Set
    End Property

    Property ResetScheduleOnPowerUp() As Boolean
        Get
            Return bv(bvResetScheduleOnPowerUp)
        End Get
        Set(ByVal value As Boolean)
            bv(bvResetScheduleOnPowerUp) = value
        End Set
    End Property

    Property RetryCount() As Integer
        Get
            Return bv(bvRetryCount)
        End Get

        Set(ByVal Value As Integer)
            bv(bvRetryCount) = Value
        End Set
    End Property

    Property RetryOffset() As Integer
        Get
            Return bv(bvRetryOffset)
        End Get

        Set(ByVal Value As Integer)
            bv(bvRetryOffset) = Value
        End Set
    End Property

    Property Action() As Integer
        Get
            Return bv(bvAction)
        End Get

        Set(ByVal Value As Integer)
            bv(bvAction) = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the stored ISNInterval ordinal and converts it; for example, Minutes30 gives 30 and
    ''' Disabled gives 0.
    ''' </summary>
    Function ISNMinutes() As Integer
        Return IntervalToMinutes(ISNInterval)
    End Function

    Function GIDMinutes() As Integer
        Return IntervalToMinutes(GIDInterval)
    End Function

    ''' <summary>
    ''' Looks up the minutes by the enum's ordinal in a Static table that is kept between calls. For
    ''' example, Hours2 is ordinal 10, and entry 10 is 120. An ordinal outside 0 to 15 raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Function IntervalToMinutes(ByVal Interval As EInterval) As Integer
        Static vMinutes As Integer() = {0, 1, 2, 4, 5, 10, 15, 20, 30, 60, 120, 240, 360, 480, 720, 1440}
        Return vMinutes(Interval)
    End Function
End Class
