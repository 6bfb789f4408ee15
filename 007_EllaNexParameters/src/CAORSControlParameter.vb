' Splits one parameter word into seven unsigned bit fields that steer ocean region switching, and
' surfaces each field as an integer property for a property grid. Each field is described by a
' shared Section built once from a high and a low bit. Every getter and setter reads or writes the
' inherited bv store through that section, so all the properties share one underlying value. Each
' ShouldSerialize method builds a default instance from DefaultValue and compares just its own
' field, so fields still at their default can be skipped or shown plain.
Imports System.ComponentModel
Imports EllaNex.Bits.CBits
Imports EllaNex.Configuration
Imports System.Xml.Serialization
Imports EllaNex.Configuration.CParameters

<TypeConverter(GetType(CAORSControlTypeConverter))> _
Public Class CAORSControlParameter : Inherits CExpandableParameter

    ''' <summary>
    ''' Sections are listed from the top bit down. Bit 19, and anything above bit 31, belong to no
    ''' section here, so no property touches them. This field is 3 bits wide and holds 0 to 7.
    ''' </summary>
    Private Shared bvObstructionDebounce As Section = CreateSection(31, 29)
    Private Shared bvAcquireThreshold As Section = CreateSection(28, 26)
    ''' <summary>
    ''' Six bits, 25 down to 20, so the threshold ranges from 0 to 63.
    ''' </summary>
    Private Shared bvTrackThreshold As Section = CreateSection(25, 20)
    Private Shared bvDebounceCount As Section = CreateSection(18, 16)
    ''' <summary>
    ''' Four bits each here and in Hysteresis, so both dB values run from 0 to 15.
    ''' </summary>
    Private Shared bvSignalThreshold As Section = CreateSection(15, 12)
    Private Shared bvHysteresis As Section = CreateSection(11, 8)
    ''' <summary>
    ''' Eight bits at the bottom of the word, so the interval tops out at 255 minutes. For example,
    ''' 30 minutes is the field value 30 in bits 7 to 0, while a Hysteresis of 5 sits separately in
    ''' bits 11 to 8.
    ''' </summary>
    Private Shared bvMonitorInterval As Section = CreateSection(7, 0)

    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    Public Function DefaultParameter() As CAORSControlParameter
        Return New CAORSControlParameter(DefaultValue)
    End Function

    <Description("Line-of-sight obstruction delay (0 gives default value 11, approximately 10 min)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property ObstructionDebounce() As Integer
        Get
            Return bv(bvObstructionDebounce)
        End Get
        Set(ByVal Value As Integer)
            bv(bvObstructionDebounce) = Value
        End Set
    End Property

    Public Function ShouldSerializeObstructionDebounce() As Boolean
        ' Compares against a newly built default each time, because no default instance is cached.
        Return (ObstructionDebounce <> DefaultParameter.ObstructionDebounce)
    End Function

    <Description("Traffic channel acquisition failure threshold"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property AcquireThreshold() As Integer
        Get
            Return bv(bvAcquireThreshold)
        End Get
        Set(ByVal Value As Integer)
            bv(bvAcquireThreshold) = Value
        End Set
    End Property

    Public Function ShouldSerializeAcquireThreshold() As Boolean
        Return (AcquireThreshold <> DefaultParameter.AcquireThreshold)
    End Function

    <Description("Traffic channel tracking failure threshold"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property TrackThreshold() As Integer
        Get
            Return bv(bvTrackThreshold)
        End Get
        Set(ByVal Value As Integer)
            bv(bvTrackThreshold) = Value
        End Set
    End Property

    Public Function ShouldSerializeTrackThreshold() As Boolean
        Return (TrackThreshold <> DefaultParameter.TrackThreshold)
    End Function

    <Description("Number of intervals a region must have higher signal strength before switching to that region (0 or 1 means no debounce)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
     Public Property DebounceCount() As Integer
        Get
            Return bv(bvDebounceCount)
        End Get
        Set(ByVal Value As Integer)
            bv(bvDebounceCount) = Value
        End Set
    End Property

    Public Function ShouldSerializeDebounceCount() As Boolean
        ' The description treats 0 and 1 alike, but the comparison is on the raw number, so
        ' changing 0 to 1 still counts as a change worth saving.
        Return (DebounceCount <> DefaultParameter.DebounceCount)
    End Function

    <Description("Additional signal (in db) above minimum required to switch when current satellite has acceptable signal (0 means only switch if necessary)"), _
RefreshProperties(RefreshProperties.Repaint)> _
Public Property SignalThreshold() As Integer
        Get
            Return bv(bvSignalThreshold)
        End Get
        Set(ByVal Value As Integer)
            bv(bvSignalThreshold) = Value
        End Set
    End Property

    Public Function ShouldSerializeSignalThreshold() As Boolean
        Return (SignalThreshold <> DefaultParameter.SignalThreshold)
    End Function

    <Description("Differences of satellite signal strengths less than the hysteresis value are ignored (in db)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property Hysteresis() As Integer
        Get
            Return bv(bvHysteresis)
        End Get
        Set(ByVal Value As Integer)
            bv(bvHysteresis) = Value
        End Set
    End Property

    Public Function ShouldSerializeHysteresis() As Boolean
        Return (Hysteresis <> DefaultParameter.Hysteresis)
    End Function

    <Description("Number of minutes between background monitor of alternate regions (0 disables AORS)"), _
     RefreshProperties(RefreshProperties.Repaint)> _
    Public Property MonitorInterval() As Integer
        Get
            Return bv(bvMonitorInterval)
        End Get
        Set(ByVal Value As Integer)
            bv(bvMonitorInterval) = Value
        End Set
    End Property

    Public Function ShouldSerializeMonitorInterval() As Boolean
        ' A zero interval turns the feature off per its description, yet it is serialized like any
        ' other non-default value.
        Return (MonitorInterval <> DefaultParameter.MonitorInterval)
    End Function

End Class
