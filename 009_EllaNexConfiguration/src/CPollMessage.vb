' Defines a poll message: header settings (version, priority, destination, lifetime, burst type,
' stolen poll-number bits) and an ordered list of CPollField entries. GetConfigCommand packs the
' whole definition into bytes. It writes a header, an optional address and lifetime, a synthetic
' entry for some unrestricted destinations, then one variable-length block per field. Value widths
' are chosen by GetPrescaleFlags and written by GetNBytes, and the two must agree.
' GetAlternateConfigCommand builds a three-byte form from the poll number. Size and MaxSize give
' the summed field widths and the capacity implied by burst and destination.
Option Explicit On

Imports System.Xml.Serialization

Public Class CPollMessage
    Inherits CPollElement

    Private mName As String
    Private mPollNumber As Integer
    Private mPollNumberEnd As Integer
    Private mVersion As Integer
    Private mPriority As Integer
    Private mDestinationType As EDestinationType
    Private mDestinationAddress As Integer
    Private mLifetime As Integer
    Private mAppResponseBit As Boolean
    Private mBurstType As EBurstType
    Private mStolenPollNumberBits As Integer
    Private mPollFields As List(Of CPollField)
    Private mTreeExpanded As Boolean

    Public Sub New()
        MyBase.New()

        mPollFields = New List(Of CPollField)
    End Sub

    ''' <summary>
    ''' This is a deep copy: each CPollField is cloned through its own copy constructor, so editing
    ''' the copy's fields leaves the source message untouched.
    ''' </summary>
    Public Sub New(ByVal Value As CPollMessage)
        MyBase.New()

        mPollFields = New List(Of CPollField)

        Name = Value.Name
        PollNumber = Value.PollNumber
        PollNumberEnd = Value.PollNumberEnd
        Version = Value.Version
        Priority = Value.Priority
        DestinationType = Value.DestinationType
        DestinationAddress = Value.DestinationAddress
        Lifetime = Value.Lifetime
        AppResponseBit = Value.AppResponseBit
        BurstType = Value.BurstType
        StolenPollNumberBits = Value.StolenPollNumberBits

        For Each Field As CPollField In Value.PollFields
            PollFields.Add(New CPollField(Field))
        Next

        TreeExpanded = Value.TreeExpanded
    End Sub

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property PollNumber() As Integer
        Get
            Return mPollNumber
        End Get
        Set(ByVal value As Integer)
            mPollNumber = value
        End Set
    End Property

    Public Property PollNumberEnd() As Integer
        Get
            Return mPollNumberEnd
        End Get
        Set(ByVal value As Integer)
            mPollNumberEnd = value
        End Set
    End Property

    Public Property Version() As Integer
        Get
            Return mVersion
        End Get
        Set(ByVal value As Integer)
            mVersion = value
        End Set
    End Property

    Public Property Priority() As Integer
        Get
            Return mPriority
        End Get
        Set(ByVal value As Integer)
            mPriority = value
        End Set
    End Property

    Public Property DestinationType() As EDestinationType
        Get
            Return mDestinationType
        End Get
        Set(ByVal value As EDestinationType)
            mDestinationType = value
        End Set
    End Property

    Public Property DestinationAddress() As Integer
        Get
            Return mDestinationAddress
        End Get
        Set(ByVal value As Integer)
            mDestinationAddress = value
        End Set
    End Property

    Public Property Lifetime() As Integer
        Get
            Return mLifetime
        End Get
        Set(ByVal value As Integer)
            mLifetime = value
        End Set
    End Property

    Public Property AppResponseBit() As Boolean
        Get
            Return mAppResponseBit
        End Get
        Set(ByVal value As Boolean)
            mAppResponseBit = value
        End Set
    End Property

    Public Property BurstType() As EBurstType
        Get
            Return mBurstType
        End Get
        Set(ByVal value As EBurstType)
            mBurstType = value
        End Set
    End Property

    Public Property StolenPollNumberBits() As Integer
        Get
            Return mStolenPollNumberBits
        End Get
        Set(ByVal value As Integer)
            mStolenPollNumberBits = value
        End Set
    End Property

    ''' <summary>
    ''' Size and GetConfigCommand enumerate this list, so a replacement must not be Nothing.
    ''' </summary>
    Public Property PollFields() As List(Of CPollField)
        Get
            Return mPollFields
        End Get
        Set(ByVal value As List(Of CPollField))
            mPollFields = value
        End Set
    End Property

    Public Property TreeExpanded() As Boolean
        Get
            Return mTreeExpanded
        End Get
        Set(ByVal value As Boolean)
            mTreeExpanded = value
        End Set
    End Property

    ''' <summary>
    ''' Sums the fields' Size values, for comparison with MaxSize.
    ''' </summary>
    Public ReadOnly Property Size() As Integer
        Get
            Dim TotalSize As Integer

            TotalSize = 0
            For Each PollField As CPollField In PollFields
                TotalSize += PollField.Size
            Next

            Return TotalSize
        End Get
    End Property

    ''' <summary>
    ''' Capacity is 8 × 23 = 184 with extended burst, otherwise 8 × 8 = 64. UsePayload adds 8 and
    ''' Unrestricted adds 13 plus the stolen bits; other destinations add nothing. Example: extended
    ''' burst, Unrestricted and 3 stolen bits gives 184 + 16 = 200.
    ''' </summary>
    Public ReadOnly Property MaxSize() As Integer
        Get
            Dim TotalSize As Integer

            Select Case BurstType
                Case EBurstType.UseExtendedBurst
                    TotalSize = 8 * 23
                Case Else
                    TotalSize = 8 * 8
            End Select

            Select Case DestinationType
                Case EDestinationType.UsePayload
                    TotalSize += 1 * 8
                Case EDestinationType.Unrestricted
                    TotalSize += 13 + StolenPollNumberBits
            End Select

            Return TotalSize
        End Get
    End Property

    Public Function GetConfigCommand() As ArrayList
        Dim ByteArray As ArrayList
        Dim TempByte As Integer

        ByteArray = New ArrayList

        ' A version of 0 or below is sent as 1.
        If Version > 0 Then
            ByteArray.Add(CByte(Version))
        Else
            ByteArray.Add(CByte(1))
        End If

        ' The count includes the synthetic four-byte entry appended below when fewer than 5 bits
        ' are stolen, so it matches the number of entries written.
        If DestinationType = EDestinationType.Unrestricted Then
            If StolenPollNumberBits < 5 Then
                ByteArray.Add(CByte(PollFields.Count + 1))
            Else
                ByteArray.Add(CByte(PollFields.Count))
            End If
        Else
            ByteArray.Add(CByte(PollFields.Count))
        End If

        ' Flags byte layout: bits 0-1 hold the destination code (0 default, 1 payload, 2
        ' specified, 3 unrestricted). Bit 2 is app response, bit 3 means a lifetime is present,
        ' Priority is shifted in from bit 4, and bit 6 marks extended burst. Example: a specified
        ' destination with app response, Priority 2 and normal burst gives 2 | 4 | 0x20 = 0x26.
        TempByte = 0
        Select Case DestinationType
            Case EDestinationType.UseDefault
                TempByte = TempByte Or 0
            Case EDestinationType.UsePayload
                TempByte = TempByte Or 1
            Case EDestinationType.UseSpecified
                TempByte = TempByte Or 2
            Case EDestinationType.Unrestricted
                TempByte = TempByte Or 3
        End Select

        If AppResponseBit Then
            TempByte = TempByte Or &H4
        End If

        ' Lifetime is an Integer used as a condition. Any non-zero value sets the flag and later
        ' emits four bytes, and 0 omits both.
        If Lifetime Then
            TempByte = TempByte Or &H8
        End If

        TempByte = TempByte Or (Priority << 4)

        If BurstType = EBurstType.UseExtendedBurst Then
            TempByte = TempByte Or &H40
        End If

        ByteArray.Add(CByte(TempByte))

        ' Only UseSpecified carries an address, as one byte; CByte raises OverflowException
        ' outside 0..255.
        If DestinationType = EDestinationType.UseSpecified Then
            ByteArray.Add(CByte(DestinationAddress))
        End If

        If Lifetime Then
            Get4Bytes(Lifetime, ByteArray)
        End If

        ' Writes a synthetic entry laid out like a field block: size byte, prescale byte with no
        ' values, module, port. The size byte has 0x80 set and 5 minus the stolen bits as its
        ' size; - binds tighter than Or. Example: 2 stolen bits gives 0x83, 0x00, 0xFE, 0x00. With
        ' 5 or more stolen bits nothing is written.
        If DestinationType = EDestinationType.Unrestricted Then
            If StolenPollNumberBits < 5 Then
                ByteArray.Add(CByte(&H80 Or 5 - StolenPollNumberBits))
                ByteArray.Add(CByte(0))
                ByteArray.Add(CByte(&HFE))
                ByteArray.Add(CByte(0))
            End If
        End If

        For Each PollField As CPollField In PollFields
            ' First field byte: the size goes in the low five bits (32 and above is sent as 0),
            ' 0x20 marks signed and 0x40 marks overflow. Example: a signed 16-bit field gives
            ' 0x30.
            If PollField.Size < 32 Then
                TempByte = PollField.Size And &H1F
            Else
                TempByte = 0
            End If
            If PollField.Signed Then
                TempByte = TempByte Or &H20
            End If
            If PollField.Overflow Then
                TempByte = TempByte Or &H40
            End If
            ByteArray.Add(CByte(TempByte))

            ' Advanced uses the stored Round. Otherwise Rounding asks for half the Divisor, read
            ' as unsigned 32-bit and halved with integer division; for example, Divisor 10 gives
            ' 5. If neither applies the result is 0, and that term is then omitted.
            Dim RoundValue As Integer
            If PollField.Advanced Then
                RoundValue = PollField.Round
            Else
                If PollField.Rounding Then
                    RoundValue = (PollField.Divisor And &HFFFFFFFFL) \ 2
                Else
                    RoundValue = 0
                End If
            End If

            ' Prescale byte: each term gets a two-bit width code, with Round in bits 0-1,
            ' Multiplier in 2-3, Divisor in 4-5 and Offset in 6-7. Codes 1, 2 and 3 mean 1, 2 or 4
            ' value bytes follow, and 0 means the term is absent. Example: Multiplier 1000 alone
            ' gives 0x08.
            TempByte = 0
            If RoundValue Then
                TempByte = TempByte Or GetPrescaleFlags(RoundValue, 0)
            End If
            If PollField.Multiplier <> 1 Then
                TempByte = TempByte Or GetPrescaleFlags(PollField.Multiplier, 2)
            End If
            If PollField.Divisor <> 1 Then
                TempByte = TempByte Or GetPrescaleFlags(PollField.Divisor, 4)
            End If
            If PollField.Offset Then
                TempByte = TempByte Or GetPrescaleFlags(PollField.Offset, 6)
            End If
            ByteArray.Add(CByte(TempByte))

            ' Values follow in the same order and under the same conditions as the flags above, so
            ' each code matches the bytes written. For example, Multiplier 1000 emits 0x03 0xE8.
            If RoundValue Then
                GetNBytes(RoundValue, ByteArray)
            End If
            If PollField.Multiplier <> 1 Then
                GetNBytes(PollField.Multiplier, ByteArray)
            End If
            If PollField.Divisor <> 1 Then
                GetNBytes(PollField.Divisor, ByteArray)
            End If
            If PollField.Offset Then
                GetNBytes(PollField.Offset, ByteArray)
            End If

            ' Module and port are single bytes; CByte raises OverflowException outside 0..255.
            ByteArray.Add(CByte(PollField.ModuleID))
            ByteArray.Add(CByte(PollField.PortID))
        Next

        Return ByteArray
    End Function

    ''' <summary>
    ''' Builds three bytes: the version (1 when not positive), a zero byte, then 0x80 combined with
    ''' the low six bits of PollNumber. Example: PollNumber 70 keeps 6 and gives 0x86. No field data
    ''' is included.
    ''' </summary>
    Public Function GetAlternateConfigCommand() As ArrayList
        Dim ByteArray As ArrayList
        Dim TempByte As Integer

        ByteArray = New ArrayList()

        If Version > 0 Then
            ByteArray.Add(CByte(Version))
        Else
            ByteArray.Add(CByte(1))
        End If
        ByteArray.Add(CByte(0))

        TempByte = 0
        TempByte = TempByte Or CByte(&H80)
        TempByte = TempByte Or (PollNumber And &H3F)
        ByteArray.Add(CByte(TempByte))

        GetAlternateConfigCommand = ByteArray
    End Function

    ''' <summary>
    ''' Returns the width code for one term. The Integer is viewed as unsigned 32-bit, so negatives
    ''' count as large and take code 3. Example: 200 gives 1, 1000 gives 2, and 70000 or -1 gives 3,
    ''' each then shifted into place by Shift.
    ''' </summary>
    Private Shared Function GetPrescaleFlags(ByVal Value As Integer, ByVal Shift As Integer) As Integer
        Dim Flags As Integer
        Dim UnsignedValue As Long

        Flags = 0
        UnsignedValue = Value And &HFFFFFFFFL
        If UnsignedValue < &H100 Then
            Flags = &H1 << Shift
        ElseIf UnsignedValue < &H10000 Then
            Flags = &H2 << Shift
        Else
            Flags = &H3 << Shift
        End If

        Return Flags
    End Function

    ''' <summary>
    ''' Must use the same thresholds as GetPrescaleFlags so the byte count matches the code: one
    ''' byte below 0x100, two below 0x10000, otherwise four, all high byte first.
    ''' </summary>
    Private Shared Sub GetNBytes(ByVal Value As Integer, ByVal Bytes As ArrayList)
        Dim UnsignedValue As Long

        UnsignedValue = Value And &HFFFFFFFFL
        If UnsignedValue < &H100 Then
            Bytes.Add(CByte(UnsignedValue And &HFF))
        ElseIf UnsignedValue < &H10000 Then
            Get2Bytes(Value, Bytes)
        Else
            Get4Bytes(Value, Bytes)
        End If
    End Sub

    ''' <summary>
    ''' Writes high byte first. Each shifted byte is masked with 0xFF, so a negative value still
    ''' yields its two's-complement bytes; for example, -1 gives four 0xFF.
    ''' </summary>
    Private Shared Sub Get4Bytes(ByVal Value As Integer, ByVal Bytes As ArrayList)
        Bytes.Add(CByte((Value >> 24) And &HFF))
        Bytes.Add(CByte((Value >> 16) And &HFF))
        Bytes.Add(CByte((Value >> 8) And &HFF))
        Bytes.Add(CByte(Value And &HFF))
    End Sub

    Private Shared Sub Get2Bytes(ByVal Value As Integer, ByVal Bytes As ArrayList)
        Bytes.Add(CByte((Value >> 8) And &HFF))
        Bytes.Add(CByte(Value And &HFF))
    End Sub

    ''' <summary>
    ''' The root is the CPollMessage type, and the field list is written as nested CPollField
    ''' elements.
    ''' </summary>
    Public Function ToXML() As String
        Dim xs As XmlSerializer = Nothing
        Dim writer As System.IO.StringWriter = Nothing
        Dim XML As String

        xs = New XmlSerializer(GetType(CPollMessage))

        Try
            writer = New System.IO.StringWriter()
            xs.Serialize(writer, Me)
            XML = writer.ToString()
        Finally
            If writer Is Nothing = False Then
                writer.Close()
            End If
        End Try

        Return XML
    End Function

    Public Shared Function FromXML(ByVal XMLText As String) As CPollMessage
        Dim reader As System.IO.StringReader
        Dim xs As XmlSerializer = Nothing
        Dim Value As CPollMessage

        xs = New XmlSerializer(GetType(CPollMessage))

        reader = Nothing
        Try
            reader = New System.IO.StringReader(XMLText)
            Value = DirectCast(xs.Deserialize(reader), CPollMessage)
        Finally
            If reader Is Nothing = False Then
                reader.Close()
            End If
        End Try

        Return Value
    End Function
End Class
