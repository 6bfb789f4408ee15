' Base for fences defined by a single centre point. It stores latitude and longitude as whole
' arc-seconds and hysteresis as whole meters, and exposes them in degrees and kilometers for
' editing and XML. Subclasses pack the integer forms into device commands. The XmlIgnore and
' Browsable attributes keep those integer forms out of the file and the property grid.
Option Explicit On

Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<DataContract(), _
    KnownType(GetType(CCircularFence)), _
    KnownType(GetType(CRectangularFence)), _
    XmlInclude(GetType(CCircularFence)), _
    XmlInclude(GetType(CRectangularFence))> _
Public MustInherit Class CSimpleFence
	Inherits CFence

	Private mLatitudeSeconds As Integer
	Private mLongitudeSeconds As Integer
	Private mHysteresisMeters As Integer ' optional, default = 0

       <XmlIgnore(), ComponentModel.Browsable(False)> _
       Public Property LatitudeSeconds() As Integer
           Get
               Return mLatitudeSeconds
           End Get
           Set(ByVal value As Integer)
               ' Clamped to ±324000 seconds (±90°), so a direct seconds write cannot leave that
               ' range; longitude does the same with ±648000.
               mLatitudeSeconds = Math.Max(-MAX_LATITUDE_SECONDS, Math.Min(MAX_LATITUDE_SECONDS, value))
           End Set
       End Property

       <XmlIgnore(), ComponentModel.Browsable(False)> _
       Public Property LongitudeSeconds() As Integer
           Get
               Return mLongitudeSeconds
           End Get
           Set(ByVal value As Integer)
               mLongitudeSeconds = Math.Max(-MAX_LONGITUDE_SECONDS, Math.Min(MAX_LONGITUDE_SECONDS, value))
           End Set
       End Property

       <XmlIgnore(), ComponentModel.Browsable(False)> _
       Public Property HysteresisMeters() As Integer
           Get
               Return mHysteresisMeters
           End Get
           Set(ByVal value As Integer)
               mHysteresisMeters = value
           End Set
       End Property

       <DataMember(), ComponentModel.Description("Latitude of fence center (+ for north, - for south)")> _
       Public Property Latitude() As Double
           Get
               Return (CDbl(mLatitudeSeconds) / 3600.0)
           End Get
           Set(ByVal value As Double)
               ' Clamps in degrees first, then CInt rounds to the nearest second, so precision is
               ' one arc-second. Example: 45.5 stores 163800, and 95 is clamped to 90, storing
               ' 324000.
               mLatitudeSeconds = CInt(Math.Max(-MAX_LATITUDE, Math.Min(MAX_LATITUDE, value)) * 3600.0)
           End Set
       End Property

       <DataMember(), ComponentModel.Description("Longitude of fence center (+ for east, - for west)")> _
       Public Property Longitude() As Double
           Get
               Return (CDbl(mLongitudeSeconds) / 3600.0)
           End Get
           Set(ByVal value As Double)
               mLongitudeSeconds = CInt(Math.Max(-MAX_LONGITUDE, Math.Min(MAX_LONGITUDE, value)) * 3600.0)
           End Set
       End Property

       <DataMember(), ComponentModel.Description("Distance in kilometers before conformance state change")> _
       Public Property Hysteresis() As Double
           Get
               Return (CDbl(mHysteresisMeters) / 1000.0)
           End Get
           Set(ByVal value As Double)
               ' This value is not clamped. CCircularFence sends it through HexDuplet, which keeps
               ' only the low 16 bits. Example: 0.25 km stores 250.
               mHysteresisMeters = CInt(value * 1000.0)
           End Set
       End Property

       ''' <summary>
       ''' Lets XML omit a zero hysteresis, which is the default.
       ''' </summary>
       Public Function ShouldSerializeHysteresis() As Boolean
		Return mHysteresisMeters <> 0
	End Function
   End Class
