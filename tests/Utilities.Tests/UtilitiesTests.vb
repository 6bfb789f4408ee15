Imports EllaNex.Bits
Imports EllaNex.Utilities
Imports Xunit

Public Class UtilitiesTests
    <Fact>
    Public Sub NumbersRoundTripThroughBigEndianBytes()
        Dim Data(11) As Byte
        ' Writes the eight bytes most significant first, starting at index 2, so 1 lands at index
        ' 2 and 8 at index 9.
        CUtilities.ToBytes(&H102030405060708L, Data, 2)
        Assert.Equal(CByte(1), Data(2))
        Assert.Equal(CByte(8), Data(9))
        Assert.Equal(&H102030405060708UL, CUtilities.BytesToLong(Data, 2))
        ' The shorter readers take the leading bytes at the same offset: four give &H1020304, two
        ' give &H102.
        Assert.Equal(&H1020304UI, CUtilities.BytesToInt(Data, 2))
        Assert.Equal(CUShort(&H102), CUtilities.BytesToShort(Data, 2))
        ' These conversions keep the bit pattern, so all ones is -1 either way.
        Assert.Equal(-1, CUtilities.UInt32ToInt32(UInteger.MaxValue))
        Assert.Equal(UInteger.MaxValue, CUtilities.Int32ToUInt32(-1))
        ' The first argument is the high half: 1 shifted up 32 bits plus 2.
        Assert.Equal(&H100000002UL, CUtilities.UInt32sToUInt64(1, 2))
    End Sub

    <Fact>
    Public Sub HexTextConvertsBothWaysAndRefusesBadDigits()
        ' Whitespace, line breaks included, is skipped between digit pairs.
        Dim Data() As Byte = CUtilities.HexToBytes("0A FF" & ControlChars.CrLf & "10")
        Assert.Equal(New Byte() {&HA, &HFF, &H10}, Data)
        ' Output is lowercase with no separators; the overload takes start index 1 and count 1.
        Assert.Equal("0aff10", CUtilities.BytesToHex(Data))
        Assert.Equal("ff", CUtilities.BytesToHex(Data, 1, 1))
        ' A non-hex digit makes the whole conversion return Nothing.
        Assert.Null(CUtilities.HexToBytes("0G"))
    End Sub

    <Fact>
    Public Sub EscapedTextRoundTripsEveryByte()
        Dim Data() As Byte = {65, 13, &H5C, 200, 32, &H5C, 52, 49}
        Dim Text As String = CUtilities.BytesToString(Data)
        ' Printable bytes stay as text; the others, and the backslash itself, become a backslash
        ' and two uppercase hex digits, so "\5C41" reads back as a backslash then "41".
        Assert.Equal("A\0D\5C\C8 \5C41", Text)
        Assert.Equal(Data, CUtilities.StringToBytes(Text))
        ' An empty string gives Nothing, not an empty array.
        Assert.Null(CUtilities.StringToBytes(""))
    End Sub

    <Fact>
    Public Sub BitSectionsReadWriteAndSign()
        Dim Bits As New CBits(&HF0UL)
        ' A section from bit 7 down over 4 bits covers the top nibble of &HF0: 15, or -1 read as
        ' signed.
        Dim High As CBits.Section = CBits.CreateSection(7, 4)
        Assert.Equal(15, Bits(High))
        Assert.Equal(-1, Bits.getSigned(High))
        ' Only the low four bits of &H13 fit, so 3 is stored there, giving &H30.
        Bits(High) = &H13
        Assert.Equal(&H30UL, Bits.Data)
    End Sub

    <Fact>
    Public Sub ByteFieldsAreBigEndianInBitOrder()
        Dim Bytes As New CBytes()
        ' Bit 0 is the top bit of the first byte: 6 (binary 110) over bits 3 to 5 gives 00011000,
        ' which is &H18.
        Bytes.Set(6, 3, 3)
        Assert.Equal(New Byte() {&H18}, Bytes.Bytes)
        Assert.Equal(6, Bytes.GetInt(False, 3, 3))
        ' Read signed, 110 over three bits is -2.
        Assert.Equal(-2, Bytes.GetInt(True, 3, 3))
        ' Setting bit 20 grows the array to three bytes and the bit count to 21.
        Bytes.Set(True, 20)
        Assert.Equal(3, Bytes.Bytes.Length)
        Assert.Equal(21, Bytes.BitCount)
    End Sub

    <Fact>
    Public Sub CryptRoundTripRestoresTheData()
        Dim Key() As Byte = Enumerable.Range(1, 16).Select(Function(n) CByte(n)).ToArray()
        Dim Plain() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12}
        ' Encrypting with the 16-byte key changes the data; decrypting with the same key and flag
        ' brings back every byte.
        Dim Sealed() As Byte = CCrypt.encrypt(Plain, Key, True)
        Assert.NotEqual(Plain, Sealed)
        Assert.Equal(Plain, CCrypt.decrypt(Sealed, Key, True))
    End Sub
End Class
