' Abstract base for geofences. It holds each fence's name, enable flag and conformance side, and
' gives subclasses shared geodesy constants plus big-endian byte packers for device commands.
' Subclasses supply Type, ToVertices and GetConfigCommand; GetConfigCommand appends one command's
' bytes to a list the caller owns. ToXML and FromXML round-trip any fence through an XmlSerializer
' built on CFence. They rely on the XmlInclude attributes here and on CSimpleFence to recognise
' derived types. The name reaches the XML through NameString, because Name is excluded from XML.
Option Explicit On

Imports System.IO
Imports System.Xml.Serialization
Imports System.Runtime.Serialization

<XmlInclude(GetType(CComplexFence)), _
 KnownType(GetType(CComplexFence)), _
 XmlInclude(GetType(CSimpleFence)), _
 KnownType(GetType(CSimpleFence)), _
 DataContract()> _
Public MustInherit Class CFence
	Protected Const PIMUL2 As Double = Math.PI * 2
	Protected Const PIDIV2 As Double = Math.PI / 2
	Protected Const RADS_PER_DEG As Double = Math.PI / 180
	Protected Const EARTH_RADIUS As Double = 6371
	Protected Const EARTH_CIRCUMFERENCE As Double = EARTH_RADIUS * 2 * Math.PI
	Protected Const MAX_LATITUDE As Integer = 90
	''' <summary>
	''' These are the limits in arc-seconds: 90 × 3600 = 324000 and 180 × 3600 = 648000.
	''' CSimpleFence clamps its stored coordinates to them.
	''' </summary>
	Protected Const MAX_LATITUDE_SECONDS As Integer = 324000
	Protected Const MAX_LONGITUDE As Integer = 180
	Protected Const MAX_LONGITUDE_SECONDS As Integer = 648000

	Private mName As String
	Private mEnable As Boolean = True
	Private mConformance As EConform = EConform.Inside

	<XmlIgnore()> _
	Public MustOverride ReadOnly Property Type() As String

	Public MustOverride Function ToVertices() As List(Of CVertex)

	Public MustOverride Sub GetConfigCommand(ByVal WrportFormat As Boolean, ByVal ByteArrayList As List(Of ArrayList))

	''' <summary>
	''' XmlSerializer runs this constructor before applying stored values, so a fence read by
	''' FromXML starts out named "New Fence" and enabled until its XML overrides that.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Name = "New Fence"
		Enable = True
	End Sub

	' Serialize instance to an XML string.
	Public Function ToXML() As String
		Dim xs As XmlSerializer = Nothing
		Dim writer As StringWriter = Nothing
		Dim XML As String

		xs = New XmlSerializer(GetType(CFence))

		Try
			writer = New StringWriter()
			xs.Serialize(writer, Me)
			XML = writer.ToString()
		Finally
			If writer Is Nothing = False Then
				writer.Close()
			End If
		End Try

		ToXML = XML
	End Function

	' Deserialize instance from an XML string.
	Public Shared Function FromXML(ByVal XMLText As String) As CFence
		Dim xs As New XmlSerializer(GetType(CFence))
		Dim reader As StringReader
		Dim Value As CFence

		reader = Nothing
		Try
			reader = New StringReader(XMLText)
			' If the root element is not a CFence or one of its included subclasses, Deserialize
			' throws InvalidOperationException.
			Value = DirectCast(xs.Deserialize(reader), CFence)
		Finally
			If reader Is Nothing = False Then
				reader.Close()
			End If
           End Try

           Return Value
       End Function

       <XmlIgnore(), _
        ComponentModel.Description("Comment field useful while editing geofences")> _
       Public Property Name() As String
           Get
               Return mName
           End Get
           Set(ByVal value As String)
               mName = value
           End Set
       End Property

       ''' <summary>
       ''' This property is hidden from the property grid but not excluded from XML, so it carries
       ''' the fence name through ToXML and CGeofence files. Name is the editable face and has
       ''' XmlIgnore.
       ''' </summary>
       <ComponentModel.Browsable(False)> _
       Public Property NameString() As String
           Get
               Return mName
           End Get
           Set(ByVal value As String)
               mName = value
           End Set
       End Property

       <DataMember(), _
        ComponentModel.Description("Use this fence to evaluate conformance")> _
       Public Property Enable() As Boolean
           Get
               Return mEnable
           End Get
           Set(ByVal value As Boolean)
               mEnable = value
           End Set
       End Property

       <DataMember(), _
        ComponentModel.Description("Side of fence that is considered to be in conformance")> _
       Public Property Conformance() As EConform
           Get
               Return mConformance
           End Get
           Set(ByVal value As EConform)
               mConformance = value
           End Set
       End Property

       ''' <summary>
       ''' The method follows the ShouldSerialize naming pattern that XmlSerializer and the property
       ''' grid look for, so Conformance is written only when it differs from the default Inside.
       ''' </summary>
       Public Function ShouldSerializeConformance() As Boolean
		Return mConformance <> EConform.Inside
	End Function

	''' <summary>
	''' Writes the low 16 bits of Value as two bytes, high byte first. {0:x} formats a negative
	''' Integer as its eight-digit two's-complement hex, so the last four characters are the low
	''' bits either way. Example: 300 gives "0000012c", trimmed to "012c", giving bytes 0x01 0x2C;
	''' -2 ends in "fffe", giving 0xFF 0xFE. Bits above 16 are dropped.
	''' </summary>
	Protected Shared Sub HexDuplet(ByVal Value As Integer, ByVal Bytes As ArrayList)
		Dim HexString As String

		If Value >= 0 Then
			HexString = String.Format("0000{0:x}", Value)
		Else
			HexString = String.Format("FFFF{0:x}", Value)
		End If

		HexString = HexString.Substring(HexString.Length - 4)

		Bytes.Add(CByte(Integer.Parse(HexString.Substring(0, 2), Globalization.NumberStyles.AllowHexSpecifier)))
		Bytes.Add(CByte(Integer.Parse(HexString.Substring(2, 2), Globalization.NumberStyles.AllowHexSpecifier)))
	End Sub

	''' <summary>
	''' Uses the same scheme over the low 24 bits, giving three bytes, high byte first. Example:
	''' 324000 is 0x4F1A0, which is padded and trimmed to "04f1a0", giving 0x04 0xF1 0xA0.
	''' </summary>
	Protected Shared Sub HexTriplet(ByVal Value As Integer, ByVal Bytes As ArrayList)
		Dim HexString As String

		If Value >= 0 Then
			HexString = String.Format("000000{0:x}", Value)
		Else
			HexString = String.Format("FFFFFF{0:x}", Value)
		End If

		HexString = HexString.Substring(HexString.Length - 6)

		Bytes.Add(CByte(Integer.Parse(HexString.Substring(0, 2), Globalization.NumberStyles.AllowHexSpecifier)))
		Bytes.Add(CByte(Integer.Parse(HexString.Substring(2, 2), Globalization.NumberStyles.AllowHexSpecifier)))
		Bytes.Add(CByte(Integer.Parse(HexString.Substring(4, 2), Globalization.NumberStyles.AllowHexSpecifier)))
	End Sub

	''' <summary>
	''' CCircularFence does not send these values directly: it encodes Outside as byte 17 and
	''' anything else as 16.
	''' </summary>
	Public Enum EConform As Integer
		Inside = 0
		Outside = 1
	End Enum
End Class
