' Describes one field of a poll message: its source (ModuleID, PortID), its size and sign, and the
' integer round, multiplier, divisor and offset terms, plus decimal output values and descriptive
' properties. The class is a plain property bag. CPollMessage.GetConfigCommand reads it to build
' each field's bytes, and CPollMessage's copy constructor clones fields through the copy
' constructor here. ToXML and FromXML round-trip a single field through XmlSerializer, which
' writes every public read/write property.
Option Explicit On

Imports System.Xml.Serialization

Public Class CPollField
    Inherits CPollElement

    Private mName As String
    Private mUnits As String

    Private mModuleID As Integer
    Private mPortID As Integer

    ''' <summary>
    ''' Width summed by CPollMessage.Size. In the command, values below 32 go into the low five bits
    ''' of the field's first byte, and 32 or more is sent as 0.
    ''' </summary>
    Private mSize As Integer
    ''' <summary>
    ''' Sent as the rounding term only when Advanced is set. Otherwise Rounding decides between half
    ''' the Divisor and no rounding term.
    ''' </summary>
    Private mRound As Integer
    ''' <summary>
    ''' Multiplier and Divisor are sent only when they differ from 1, and Offset only when it is
    ''' non-zero. A new field starts with both at 0, so they are encoded until set to 1.
    ''' </summary>
    Private mMultiplier As Integer
    Private mDivisor As Integer
    Private mOffset As Integer

    ''' <summary>
    ''' Signed sets bit 0x20 and Overflow sets bit 0x40 of the field's first command byte.
    ''' </summary>
    Private mSigned As Boolean
    Private mOverflow As Boolean
    Private mRounding As Boolean
    Private mAdvanced As Boolean

    Private mType As Byte
    Private mPrecision As Integer
    Private mScale As Integer

    ''' <summary>
    ''' These decimal values are carried with the field and round-tripped through XML.
    ''' GetConfigCommand does not encode them, nor Type, Precision, Scale, Units or Name.
    ''' </summary>
    Private mOutputMultiplier As Decimal
    Private mOutputDivisor As Decimal
    Private mOutputOffset As Decimal

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Copies each of this class's own properties one by one, so every value-type member of the new
    ''' field is independent; strings are shared but immutable. Passing Nothing raises
    ''' NullReferenceException on the first read.
    ''' </summary>
    Public Sub New(ByVal Value As CPollField)
        MyBase.New()

        Name = Value.Name
        Units = Value.Units

        ModuleID = Value.ModuleID
        PortID = Value.PortID

        Size = Value.Size
        Round = Value.Round
        Multiplier = Value.Multiplier
        Divisor = Value.Divisor
        Offset = Value.Offset

        Signed = Value.Signed
        Overflow = Value.Overflow
        Rounding = Value.Rounding
        Advanced = Value.Advanced

        Type = Value.Type
        Precision = Value.Precision
        Scale = Value.Scale

        OutputMultiplier = Value.OutputMultiplier
        OutputDivisor = Value.OutputDivisor
        OutputOffset = Value.OutputOffset
    End Sub

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Units() As String
        Get
            Return mUnits
        End Get
        Set(ByVal value As String)
            mUnits = value
        End Set
    End Property

    Public Property ModuleID() As Integer
        Get
            Return mModuleID
        End Get
        Set(ByVal value As Integer)
            mModuleID = value
        End Set
    End Property

    Public Property PortID() As Integer
        Get
            Return mPortID
        End Get
        Set(ByVal value As Integer)
            mPortID = value
        End Set
    End Property

    Public Property Size() As Integer
        Get
            Return mSize
        End Get
        Set(ByVal value As Integer)
            mSize = value
        End Set
    End Property

    Public Property Round() As Integer
        Get
            Return mRound
        End Get
        Set(ByVal value As Integer)
            mRound = value
        End Set
    End Property

    Public Property Multiplier() As Integer
        Get
            Return mMultiplier
        End Get
        Set(ByVal value As Integer)
            mMultiplier = value
        End Set
    End Property

    Public Property Divisor() As Integer
        Get
            Return mDivisor
        End Get
        Set(ByVal value As Integer)
            mDivisor = value
        End Set
    End Property

    Public Property Offset() As Integer
        Get
            Return mOffset
        End Get
        Set(ByVal value As Integer)
            mOffset = value
        End Set
    End Property

    Public Property Signed() As Boolean
        Get
            Return mSigned
        End Get
        Set(ByVal value As Boolean)
            mSigned = value
        End Set
    End Property

    Public Property Overflow() As Boolean
        Get
            Return mOverflow
        End Get
        Set(ByVal value As Boolean)
            mOverflow = value
        End Set
    End Property

    Public Property Rounding() As Boolean
        Get
            Return mRounding
        End Get
        Set(ByVal value As Boolean)
            mRounding = value
        End Set
    End Property

    Public Property Advanced() As Boolean
        Get
            Return mAdvanced
        End Get
        Set(ByVal value As Boolean)
            mAdvanced = value
        End Set
    End Property

    Public Property Type() As Byte
        Get
            Return mType
        End Get
        Set(ByVal value As Byte)
            mType = value
        End Set
    End Property

    Public Property Precision() As Integer
        Get
            Return mPrecision
        End Get
        Set(ByVal value As Integer)
            mPrecision = value
        End Set
    End Property

    Public Property Scale() As Integer
        Get
            Return mScale
        End Get
        Set(ByVal value As Integer)
            mScale = value
        End Set
    End Property

    Public Property OutputMultiplier() As Decimal
        Get
            Return mOutputMultiplier
        End Get
        Set(ByVal value As Decimal)
            mOutputMultiplier = value
        End Set
    End Property

    Public Property OutputDivisor() As Decimal
        Get
            Return mOutputDivisor
        End Get
        Set(ByVal value As Decimal)
            mOutputDivisor = value
        End Set
    End Property

    Public Property OutputOffset() As Decimal
        Get
            Return mOutputOffset
        End Get
        Set(ByVal value As Decimal)
            mOutputOffset = value
        End Set
    End Property

    ''' <summary>
    ''' The root element is the CPollField type, matching what FromXML expects.
    ''' </summary>
    Public Function ToXML() As String
        Dim xs As XmlSerializer = Nothing
        Dim writer As System.IO.StringWriter = Nothing
        Dim XML As String

        xs = New XmlSerializer(GetType(CPollField))

        Try
            writer = New System.IO.StringWriter()
            xs.Serialize(writer, Me)
            XML = writer.ToString()
        Finally
            If writer Is Nothing = False Then
                writer.Close()
            End If
        End Try

        ToXML = XML
    End Function

    Public Shared Function FromXML(ByVal XMLText As String) As CPollField
        Dim reader As System.IO.StringReader
        Dim xs As XmlSerializer = Nothing
        Dim Value As CPollField

        xs = New XmlSerializer(GetType(CPollField))

        reader = Nothing
        Try
            reader = New System.IO.StringReader(XMLText)
            ' If the text's root is not a CPollField, Deserialize throws
            ' InvalidOperationException.
            Value = DirectCast(xs.Deserialize(reader), CPollField)
        Finally
            If reader Is Nothing = False Then
                reader.Close()
            End If
        End Try

        FromXML = Value
    End Function
End Class
