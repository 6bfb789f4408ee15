Imports EllaNex.Bits
Imports EllaNex.Configuration

''' <summary>
''' One of the eight wake-up schedules (Schedule0 to Schedule7). Bit layout:
''' [19...00] period in minutes, [27...20] active duration in minutes, [35...28] guard time,
''' [38...36] offset type, [39] on action enable, [46...40] on action, [47] off action enable,
''' [54...48] off action.
''' </summary>
Public Class CScheduleParameter
    Inherits CExpandableParameter

    ''' <summary>
    ''' Six members take values 0 to 5 in the three-bit field, which holds 0 to 7, so a raw 6 or 7
    ''' reads back as an EOffsetType value with no name.
    ''' </summary>
    Public Enum EOffsetType
        ScheduleOffset
        CalcFromISN
        CalcFromGID1
        CalcFromGID2
        CalcFromGID3
        CalcFromGID4
    End Enum

    ''' <summary>
    ''' These sections are shared, made once for all instances, and give each field's high and low
    ''' bit. The widths follow from them: Period is 20 bits (0 to 1,048,575), ActiveDuration and
    ''' GuardTime 8 bits (0 to 255), each action 7 bits (0 to 127) and each enable one bit.
    ''' </summary>
    Private Shared bvPeriod As CBits.Section = CBits.CreateSection(19, 0)
    Private Shared bvActiveDuration As CBits.Section = CBits.CreateSection(27, 20)
    Private Shared bvGuardTime As CBits.Section = CBits.CreateSection(35, 28)
    Private Shared bvOffsetType As CBits.Section = CBits.CreateSection(38, 36)
    Private Shared bvOnActionEnable As CBits.Section = CBits.CreateSection(39, 39)
    Private Shared bvOnAction As CBits.Section = CBits.CreateSection(46, 40)
    Private Shared bvOffActionEnable As CBits.Section = CBits.CreateSection(47, 47)
    Private Shared bvOffAction As CBits.Section = CBits.CreateSection(54, 48)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Binds to a CParameters element like the base constructor, here addressed by an Integer.
    ''' </summary>
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As Integer)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Property Period() As Integer
        Get
            ' Every property reads and writes its field through the default indexer keyed by
            ' section, so each property is one bit field of the parameter's value.
            Return Me(bvPeriod)
        End Get
        Set(ByVal Value As Integer)
            Me(bvPeriod) = Value
        End Set
    End Property

    Public Property ActiveDuration() As Integer
        Get
            Return Me(bvActiveDuration)
        End Get
        Set(ByVal Value As Integer)
            Me(bvActiveDuration) = Value
        End Set
    End Property

    Public Property GuardTime() As Integer
        Get
            Return Me(bvGuardTime)
        End Get
        Set(ByVal Value As Integer)
            Me(bvGuardTime) = Value
        End Set
    End Property

    Public Property OffsetType() As EOffsetType
        Get
            Return CType(Me(bvOffsetType), EOffsetType)
        End Get
        Set(ByVal Value As EOffsetType)
            Me(bvOffsetType) = Value
        End Set
    End Property

    Public Property OnActionEnable() As Boolean
        Get
            Return Me(bvOnActionEnable) <> 0
        End Get
        Set(ByVal Value As Boolean)
            ' CInt(True) is -1 in Visual Basic and CInt(False) is 0; the getter above counts any
            ' nonzero field as True.
            Me(bvOnActionEnable) = CInt(Value)
        End Set
    End Property

    Public Property OnAction() As Integer
        Get
            Return Me(bvOnAction)
        End Get
        Set(ByVal Value As Integer)
            Me(bvOnAction) = Value
        End Set
    End Property

    Public Property OffActionEnable() As Boolean
        Get
            Return Me(bvOffActionEnable) <> 0
        End Get
        Set(ByVal Value As Boolean)
            Me(bvOffActionEnable) = CInt(Value)
        End Set
    End Property

    Public Property OffAction() As Integer
        Get
            Return Me(bvOffAction)
        End Get
        Set(ByVal Value As Integer)
            ' The off action ends at bit 54, so bits 55 to 63 belong to no property here.
            Me(bvOffAction) = Value
        End Set
    End Property

End Class
