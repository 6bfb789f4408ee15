' Maps the reporting options used on an ocean region switch onto the low 16 bits of a parameter
' word: two enable flags, an acknowledgement flag, a 6-bit poll report code and a 5-bit action
' code. Each field has a shared Section, and every property reads or writes the inherited bv store
' through it; boolean getters treat any nonzero value as True. The ShouldSerialize methods compare
' each field with a fresh instance built from DefaultValue. CAORSReportingTypeConverter puts the
' properties into bit order, since they are declared here in a different order.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters


<TypeConverter(GetType(CAORSReportingTypeConverter))> _
Public Class CAORSReportingParameter : Inherits CExpandableParameter

    ''' <summary>
    ''' Bits 14 and 6 lie between sections, and bits above 15 are not mapped, so no property reads
    ''' or writes them.
    ''' </summary>
    Private Shared bvPollEnable As Section = CreateSection(15, 15)
    Private Shared bvPoll As Section = CreateSection(13, 8)
    Private Shared bvPollAck As Section = CreateSection(7, 7)
    Private Shared bvActionEnable As Section = CreateSection(5, 5)
    Private Shared bvAction As Section = CreateSection(4, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CAORSReportingParameter
        Return New CAORSReportingParameter(DefaultValue)
    End Function


    ''' <summary>
    ''' Thirty-two members, exactly the values of the 5-bit field at bits 4 to 0, so every stored
    ''' value casts to a named member.
    ''' </summary>
    Public Enum EAction

        Action00 = 0
        Action01 = 1
        Action02 = 2
        Action03 = 3

        Action04 = 4
        Action05 = 5
        Action06 = 6
        Action07 = 7

        Action08 = 8
        Action09 = 9
        Action10 = 10
        Action11 = 11

        Action12 = 12
        Action13 = 13
        Action14 = 14
        Action15 = 15

        Action16 = 16
        Action17 = 17
        Action18 = 18
        Action19 = 19

        Action20 = 20
        Action21 = 21
        Action22 = 22
        Action23 = 23

        Action24 = 24
        Action25 = 25
        Action26 = 26
        Action27 = 27

        Action28 = 28
        Action29 = 29
        Action30 = 30
        Action31 = 31
    End Enum

    <Description("[05...05] Enable triggering of action on ocean region switch. Only valid for v2.0 or higher"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property ActionEnable() As Boolean
        Get
            Return (bv.Value(bvActionEnable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' In Visual Basic, CInt(True) is -1 and CInt(False) is 0, so the flag field receives
            ' -1 or 0; the getter only tests for nonzero.
            bv(bvActionEnable) = CInt(Value)
        End Set
    End Property

    Public Function ShouldSerializeActionEnable() As Boolean
        ' Booleans are compared after decoding, so any two nonzero raw values count as equal.
        Return (ActionEnable <> DefaultParameter.ActionEnable)
    End Function

    <Description("[04...00] Action to trigger on ocean region switch. Only valid for v2.0 or higher"), _
RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Action() As EAction
        Get
            Return CType(bv.Value(bvAction), EAction)
        End Get
        Set(ByVal Value As EAction)
            bv(bvAction) = Value
        End Set
    End Property

    Public Function ShouldSerializeAction() As Boolean
        ' Only the action number is compared; ActionEnable is checked on its own.
        Return (Action <> DefaultParameter.Action)
    End Function

    <Description("[07...07] Require LES ack when sending poll report. Only valid for v2.0 or higher"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property PollAck() As Boolean
        Get
            Return (bv.Value(bvPollAck) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            bv(bvPollAck) = CInt(Value)
        End Set
    End Property

    Public Function ShouldSerializePollAck() As Boolean
        Return (PollAck <> DefaultParameter.PollAck)
    End Function

    ''' <summary>
    ''' Sixty-four members, one per value of the 6-bit field at bits 13 to 8. Each name spells its
    ''' value in hexadecimal, so PollA is 10 and Poll2F is 47, with some values marked Reserved
    ''' instead.
    ''' </summary>
    Public Enum ePollType

        Poll0 = 0
        Poll1 = 1
        Reserved2 = 2
        Poll3 = 3

        Reserved4 = 4
        Reserved5 = 5
        Reserved6 = 6
        Poll7 = 7

        Poll8 = 8
        Poll9 = 9
        PollA = 10
        PollB = 11

        PollC = 12
        PollD = 13
        PollE = 14
        ReservedF = 15

        Poll10 = 16
        Poll11 = 17
        Poll12 = 18
        Poll13 = 19

        Poll14 = 20
        Poll15 = 21
        Reserved16 = 22
        Reserved17 = 23

        Reserved18 = 24
        Reserved19 = 25
        Reserved1A = 26
        Reserved1B = 27

        Reserved1C = 28
        Reserved1D = 29
        Reserved1E = 30
        Reserved1F = 31

        Poll20 = 32
        Poll21 = 33
        Poll22 = 34
        Poll23 = 35

        Poll24 = 36
        Poll25 = 37
        Poll26 = 38
        Poll27 = 39

        Poll28 = 40
        Poll29 = 41
        Poll2A = 42
        Poll2B = 43

        Poll2C = 44
        Poll2D = 45
        Poll2E = 46
        Poll2F = 47

        Poll30 = 48
        Poll31 = 49
        Poll32 = 50
        Poll33 = 51

        Poll34 = 52
        Poll35 = 53
        Poll36 = 54
        Poll37 = 55

        Poll38 = 56
        Poll39 = 57
        Poll3A = 58
        Poll3B = 59

        Poll3C = 60
        Poll3D = 61
        Poll3E = 62
        Poll3F = 63
    End Enum

    <Description("[13...08] Poll report to send on ocean region switch. Only valid for v2.0 or higher"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Poll() As ePollType
        Get
            ' Any raw value from 0 to 63 maps to a member, including the reserved ones, since an
            ' enum cast does no range checking.
            Return CType(bv.Value(bvPoll), ePollType)
        End Get
        Set(ByVal Value As ePollType)
            bv(bvPoll) = Value
        End Set
    End Property

    Public Function ShouldSerializePoll() As Boolean
        Return (Poll <> DefaultParameter.Poll)
    End Function


    <Description("[15...15] Enable send of poll report on ocean region switch. Only valid for v2.0 or higher"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property PollEnable() As Boolean
        Get
            Return (bv.Value(bvPollEnable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' Uses the same boolean encoding as ActionEnable.
            bv(bvPollEnable) = CInt(Value)
        End Set
    End Property

    Public Function ShouldSerializePollEnable() As Boolean
        Return (PollEnable <> DefaultParameter.PollEnable)
    End Function

End Class
