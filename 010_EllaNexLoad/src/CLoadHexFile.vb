' Turns an Intel hex program into a block-based binary image, and reads a version string back out
' of such an image. ConvertHexFile first fills a 175104-word memory image preset to FFFF, plus a
' list of at most 20 configuration registers, from the parsed records. It then writes a
' placeholder header, the config blocks and the non-empty program blocks, and finally seeks back
' to rewrite the header with the real block count. GetBinFileVersion walks the same header and
' block layout through ReadFileHeader and ReadBlockHeader, so the write and read methods must
' change together. The output stream must be seekable, and both streams are closed when conversion
' ends.
Imports System.Runtime.InteropServices
Imports System.Text
Imports EllaNex.Utilities

''' <summary>
''' Converts Intel hex records into a binary image. The image is a 10-byte file header, then one
''' configuration block per config register, then one program block per 128-word region that holds
''' anything other than FFFF.
''' </summary>
Public Class CLoadHexFile

#Region " Private Enumerations "

    ''' <summary>
    ''' Written into byte 5 of the file header; conversion writes Unknown in the placeholder header
    ''' and dsPIC33FJ256GP710 in the final one.
    ''' </summary>
    Private Enum EProcessorType
        Unknown = 0
        dsPIC33FJ256GP710 = 1
    End Enum
    ''' <summary>
    ''' Values are the Intel hex record type codes; any other type code reaching the converter
    ''' throws.
    ''' </summary>
    Private Enum ERecordType
        Data = 0
        EndOfFile = 1
        ExtendedSegmentAddr = 2
        ExtendedLinearAddr = 4
    End Enum
    ''' <summary>
    ''' Stored in byte 0 of each block header; GetBinFileVersion only scans Program blocks for text.
    ''' </summary>
    Private Enum EBlockType
        Unknown = 0
        Config = 1
        Program = 2
    End Enum

#End Region

#Region " Private Structures "

    ''' <summary>
    ''' One entry per register found at or above word address &amp;HF80000; each becomes a
    ''' one-record, 2-byte Config block.
    ''' </summary>
    Private Structure SConfigRegister
        Dim Address As UInt32
        Dim Value As UInt16
    End Structure

#End Region

#Region " Public Constants "

    ''' <summary>
    ''' Marker searched for in the text recovered from program blocks; the version is the text after
    ''' it up to the next '|'.
    ''' </summary>
    Private Const VERSION_STRING As String = "SLX_APP_VER="
    ''' <summary>
    ''' Written as the first 4 bytes of every image and compared on read; a mismatch makes
    ''' ReadFileHeader throw.
    ''' </summary>
    Private Const MAGIC_NUMBER As Long = 4201109737
    Private Const FORMAT_VERSION As Integer = 1

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Converts into a MemoryStream and returns its contents; ToArray still works after the inner
    ''' conversion has closed the stream through its BinaryWriter.
    ''' </summary>
    Public Shared Function ConvertHexFile(ByVal HexStream As System.IO.Stream) As Byte()

        Dim binStream As New System.IO.MemoryStream

        Try
            ConvertHexFile(HexStream, binStream)

            Return (binStream.ToArray)
        Finally
            binStream.Close()
        End Try
    End Function

    ''' <summary>
    ''' FileMode.Create truncates an existing output file; the input stream is closed by the inner
    ''' conversion when its StreamReader closes.
    ''' </summary>
    Public Shared Sub ConvertHexFile(ByVal HexFileName As String, ByVal BinFileName As String)

        Dim hexStream As System.IO.Stream = Nothing
        Dim binStream As System.IO.FileStream = Nothing

        Try
            hexStream = New System.IO.FileStream(HexFileName, IO.FileMode.Open, IO.FileAccess.Read)
            binStream = New System.IO.FileStream(BinFileName, IO.FileMode.Create, IO.FileAccess.Write)

            ConvertHexFile(hexStream, binStream)

        Finally
            If binStream IsNot Nothing Then
                binStream.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Parses an image already in memory, so the data must begin with the magic number or this
    ''' throws.
    ''' </summary>
    Public Shared Function GetBinFileVersion(ByVal BinData As Byte()) As String
        Dim binStream As New System.IO.MemoryStream(BinData)
        Dim binFile As New System.IO.BinaryReader(binStream)

        Return (GetBinFileVersion(binFile))
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds text from program blocks: each 3-byte record whose first byte is 0 yields two
    ''' characters, the third byte then the second, and any unprintable byte becomes '|'. Example:
    ''' record 00 42 41 appends "AB". Config blocks are read and discarded only so the reader stays
    ''' aligned on the next block header.
    ''' </summary>
    Private Shared Function GetBinFileVersion(ByVal BinFile As System.IO.BinaryReader) As String

        Dim dataText As New System.Text.StringBuilder
        Dim blockRecordSize As Integer
        Dim blockRecordCount As Integer
        Dim blockType As EBlockType
        Dim blockAddress As UInt32
        Dim blockData As Byte()
        Dim recordIndex As Integer
        Dim BlockCount As Integer
        Dim blockIndex As Integer
        Dim versionString As String
        Dim versionIdx As Integer
        Dim versionEnd As Integer

        ' Sized for one 64-record program block; grown below if a block header declares more
        ' bytes.
        blockData = New Byte(191) {}

        ' Format version and processor type are passed as literals, so only the block count is
        ' used.
        Call ReadFileHeader(BinFile, 0, 0, BlockCount)

        For blockIndex = 0 To BlockCount - 1

            Call ReadBlockHeader(BinFile, blockType, blockRecordSize, blockRecordCount, blockAddress)
            If blockRecordSize * blockRecordCount > blockData.Length Then
                blockData = New Byte(blockRecordSize * blockRecordCount - 1) {}
            End If
            BinFile.Read(blockData, 0, blockRecordSize * blockRecordCount)

            If blockType = EBlockType.Program AndAlso blockRecordSize = 3 Then

                For recordIndex = 0 To blockRecordCount - 1
                    If blockData(recordIndex * 3 + 0) = 0 Then
                        Call AddCharacter(dataText, blockData(recordIndex * 3 + 2))
                        Call AddCharacter(dataText, blockData(recordIndex * 3 + 1))
                    End If
                Next recordIndex
            End If

        Next blockIndex

        versionString = dataText.ToString

        ' Returns Nothing when the marker is absent, which CUpgradeFile treats as no embedded
        ' version.
        versionIdx = versionString.IndexOf(VERSION_STRING)
        If versionIdx >= 0 Then
            versionIdx = versionIdx + VERSION_STRING.Length
            versionEnd = versionString.IndexOf("|"c, versionIdx)

            Return (versionString.Substring(versionIdx, versionEnd - versionIdx))
        End If

        Return (Nothing)
    End Function

    ''' <summary>
    ''' Letters, digits, symbols, punctuation and separators are kept; everything else becomes '|',
    ''' the same character the version search uses as its terminator.
    ''' </summary>
    Private Shared Sub AddCharacter(ByVal DataText As System.Text.StringBuilder, ByVal Data As Byte)

        Dim c As Char

        c = Chr(Data)
        If Char.IsLetterOrDigit(c) OrElse _
           Char.IsSymbol(c) OrElse _
           Char.IsPunctuation(c) OrElse _
           Char.IsSeparator(c) Then

            DataText.Append(c)
        Else
            DataText.Append("|"c)
        End If
    End Sub

    ''' <summary>
    ''' Runs in two passes: all records are parsed into memory first, because the block count in the
    ''' header is only known once every record has been seen.
    ''' </summary>
    Private Shared Sub ConvertHexFile(ByVal HexStream As System.IO.Stream, ByVal BinStream As System.IO.Stream)

        Dim hexFile As System.IO.StreamReader = Nothing
        Dim binFile As System.IO.BinaryWriter = Nothing
        Dim hexLine As String

        Dim programMemory As UInt16()
        Dim programData As Byte()
        Dim dataLength As Integer
        Dim recordType As ERecordType
        Dim memAddress As Integer
        Dim memAddressOffset As Integer = 0
        Dim configIndex As Integer
        Dim index As Integer
        Dim recordIndex As Integer
        Dim blockCount As Integer
        Dim blockData As Byte()
        Dim configReg As SConfigRegister()
        Dim blockEmpty As Boolean

        ' Open files
        Try
            hexFile = New System.IO.StreamReader(HexStream)
            binFile = New System.IO.BinaryWriter(BinStream)

            ' Allocate memory
            programMemory = New UInt16(175103) {}
            ' 192 bytes holds one program block: 64 records of 3 bytes.
            blockData = New Byte(191) {}
            ' 16 bytes caps a record's data; RecordParse throws for longer records.
            programData = New Byte(15) {}
            ' Room for 20 configuration registers.
            ReDim configReg(19)

            ' Initialize memory
            For index = 0 To programMemory.Length - 1
                ' Presetting to FFFF lets unwritten words pass the empty-block test below.
                programMemory(index) = UInt16.MaxValue
            Next index

            hexLine = hexFile.ReadLine
            While hexLine IsNot Nothing

                ' Lines with no colon are skipped; a damaged record (bad hex, wrong length, bad
                ' checksum) throws. Reading runs to the end of the stream, even after the
                ' end-of-file record.
                If RecordParse(hexLine, recordType, memAddress, programData, dataLength) Then

                    Select Case recordType
                        Case ERecordType.Data
                            ' memAddress is a byte address, so it is halved into a word index
                            ' before the extended offset is added; word addresses at or above
                            ' &HF80000 go to the configuration branch.
                            If (memAddressOffset + memAddress \ 2) < &HF80000 Then

                                ' The end check counts whole 4-byte groups as 2 words each: a
                                ' 16-byte record at word 100 needs words 100 to 107, so the limit
                                ' is 108.
                                If (memAddressOffset + memAddress \ 2) < 0 OrElse _
                                   (memAddressOffset + (memAddress \ 2) + ((dataLength + 3) \ 4) * 2) > programMemory.Length Then
                                    Throw New System.Exception("Record address out of range: " & (memAddressOffset + memAddress \ 2))
                                End If

                                ' Each 4-byte group fills two words: the first gets bytes 2 and 3,
                                ' the second bytes 0 and 1, low byte first. Example: bytes 11 22
                                ' 33 00 at word 8 give word 8 = 0033 and word 9 = 2211.
                                ' RecordParse's rounded length check keeps index+3 inside
                                ' programData.
                                For index = 0 To dataLength - 1 Step 4
                                    programMemory(memAddressOffset + (memAddress \ 2) + (index \ 2) + 0) = programData(index + 2) Or CInt(programData(index + 3)) << 8
                                    programMemory(memAddressOffset + (memAddress \ 2) + (index \ 2) + 1) = programData(index + 0) Or CInt(programData(index + 1)) << 8
                                Next index
                            Else
                                ' Each 4 data bytes hold the next register (word addresses step by
                                ' 2), its value in the first two bytes, low byte first. At most 20
                                ' registers fit.
                                For index = 0 To dataLength - 1 Step 4
                                    If configIndex >= configReg.Length Then
                                        Throw New System.Exception("Too many configuration records")
                                    End If
                                    ' Only bytes 0 and 1 of each group are used; bytes 2 and 3 are
                                    ' ignored.
                                    configReg(configIndex).Address = memAddressOffset + ((memAddress + index) \ 2)
                                    configReg(configIndex).Value = (CInt(programData(index + 1)) << 8) + programData(index)
                                    configIndex += 1
                                Next index
                            End If

                        Case ERecordType.EndOfFile
                            ' Do nothing

                        Case ERecordType.ExtendedSegmentAddr
                            ' Segment value times 16 gives a byte offset, halved to words: data
                            ' bytes 10 00 give byte offset 10000 hex and word offset 8000 hex.
                            memAddressOffset = (CInt(programData(0)) << 12) + (CInt(programData(1)) << 4)
                            memAddressOffset = memAddressOffset \ 2

                        Case ERecordType.ExtendedLinearAddr
                            ' The upper 16 address bits shifted into place give a byte offset,
                            ' halved to words: data bytes 00 01 give byte offset 10000 hex and
                            ' word offset 8000 hex.
                            memAddressOffset = (CInt(programData(0)) << 24) + (CInt(programData(1)) << 16)
                            memAddressOffset = memAddressOffset \ 2

                        Case Else
                            ' Any type code not listed above, such as 3 or 5, stops the
                            ' conversion.
                            Throw New System.Exception("Unexpected record type: " & CInt(recordType))
                    End Select


                End If

                hexLine = hexFile.ReadLine
            End While

            ' Write file header
            Call WriteFileHeader(binFile, 0, EProcessorType.Unknown, 0)
            ' The header written just above is a zero-count placeholder, rewritten once blockCount
            ' is final.
            blockCount = 0

            ' Write configuration registers
            For index = 0 To configIndex - 1
                ' Each register becomes its own block: one 2-byte record whose address is the
                ' register's word address.
                Call WriteBlockHeader(binFile, EBlockType.Config, 2, 1, configReg(index).Address)
                Call CUtilities.ShortToBytes(configReg(index).Value, blockData, 0)
                binFile.Write(blockData, 0, 2)

                blockCount += 1
            Next index

            ' Write each non-FF block
            For memAddress = 0 To 175103 Step 128

                ' Assume that block is empty
                blockEmpty = True

                ' Pack block data
                index = 0
                ' Per word pair, the output is the low byte of the first word, then the high and
                ' low bytes of the second; the first word's high byte is not written, so 128 words
                ' pack into 192 bytes. Example: words 0033 and 2211 give 33 22 11.
                For recordIndex = 0 To 127 Step 2
                    blockData(index) = programMemory(memAddress + recordIndex + 0) And &HFF : index += 1
                    blockData(index) = (programMemory(memAddress + recordIndex + 1) >> 8) And &HFF : index += 1
                    blockData(index) = programMemory(memAddress + recordIndex + 1) And &HFF : index += 1

                    ' Block is not empty if any data value is not FF
                    If programMemory(memAddress + recordIndex + 0) <> UInt16.MaxValue OrElse _
                       programMemory(memAddress + recordIndex + 1) <> UInt16.MaxValue Then
                        ' The test uses full words, so a pair whose unwritten high byte is not FF
                        ' still marks the block as non-empty.
                        blockEmpty = False
                    End If
                Next recordIndex

                ' Write only non-empty blocks
                If Not blockEmpty Then
                    ' The block address is the word index into programMemory, which already
                    ' includes any extended offset.
                    Call WriteBlockHeader(binFile, EBlockType.Program, 3, 64, memAddress)
                    binFile.Write(blockData, 0, index)
                    blockCount += 1
                End If

            Next memAddress

            ' Seek to beginning of file
            binFile.Seek(0, IO.SeekOrigin.Begin)

            ' Write file header
            Call WriteFileHeader(binFile, FORMAT_VERSION, EProcessorType.dsPIC33FJ256GP710, blockCount)

        Finally
            ' Closing the reader and writer also closes HexStream and BinStream.
            If hexFile IsNot Nothing Then hexFile.Close()
            If binFile IsNot Nothing Then binFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Header layout is 10 bytes: bytes 0-3 magic number, byte 4 format version, byte 5 processor
    ''' type, bytes 6-9 block count, the 4-byte fields going through the CUtilities converters.
    ''' </summary>
    Private Shared Sub WriteFileHeader(ByVal OutFile As System.IO.BinaryWriter, ByVal FormatVersion As Integer, ByVal ProcessorType As EProcessorType, ByVal BlockCount As Integer)

        Dim fileHeader As Byte()

        fileHeader = New Byte(9) {}
        Call CUtilities.IntToBytes(CUInt(MAGIC_NUMBER), fileHeader, 0)
        fileHeader(4) = FormatVersion
        fileHeader(5) = ProcessorType
        Call CUtilities.IntToBytes(CUInt(BlockCount), fileHeader, 6)

        Call OutFile.Write(fileHeader)
    End Sub

    ''' <summary>
    ''' Reads the 10 bytes written by WriteFileHeader and throws unless the first four match the
    ''' magic number.
    ''' </summary>
    Private Shared Sub ReadFileHeader(ByVal InFile As System.IO.BinaryReader, ByRef FormatVersion As Byte, ByRef ProcessorType As EProcessorType, ByRef BlockCount As Integer)

        Dim fileHeader As Byte()

        fileHeader = New Byte(9) {}
        Call InFile.Read(fileHeader, 0, 10)
        If CUtilities.BytesToInt(fileHeader, 0).CompareTo(CUInt(MAGIC_NUMBER)) <> 0 Then
            Throw New System.Exception("Not a valid application controller program file")
        End If
        FormatVersion = fileHeader(4)
        ProcessorType = fileHeader(5)
        BlockCount = CUtilities.BytesToInt(fileHeader, 6)

    End Sub

    ''' <summary>
    ''' Block header layout is 7 bytes: type, record size, record count, then the 4-byte address;
    ''' size and count are each stored in one byte.
    ''' </summary>
    Private Shared Sub WriteBlockHeader(ByVal OutFile As System.IO.BinaryWriter, ByVal BlockType As EBlockType, ByVal RecordSize As Integer, ByVal RecordCount As Integer, ByVal Address As UInt32)

        Dim blockHeader As Byte()

        blockHeader = New Byte(6) {}
        blockHeader(0) = BlockType
        blockHeader(1) = RecordSize
        blockHeader(2) = RecordCount
        Call CUtilities.IntToBytes(Address, blockHeader, 3)

        Call OutFile.Write(blockHeader)
    End Sub

    ''' <summary>
    ''' Mirror of WriteBlockHeader; the caller reads RecordSize times RecordCount data bytes right
    ''' after it.
    ''' </summary>
    Private Shared Sub ReadBlockHeader(ByVal InFile As System.IO.BinaryReader, ByRef BlockType As EBlockType, ByRef RecordSize As Integer, ByRef RecordCount As Integer, ByRef Address As UInt32)

        Dim blockHeader As Byte()

        blockHeader = New Byte(6) {}
        Call InFile.Read(blockHeader, 0, 7)
        BlockType = blockHeader(0)
        RecordSize = blockHeader(1)
        RecordCount = blockHeader(2)
        Address = CUtilities.BytesToInt(blockHeader, 3)
    End Sub

    ''' <summary>
    ''' Returns False for a line with no colon, and throws for a damaged record or when the data
    ''' would overflow Data. AddressLow is the 16-bit address field, which the caller combines
    ''' with the current extended offset.
    ''' </summary>
    Private Shared Function RecordParse(ByVal Record As String, ByRef RecordType As ERecordType, ByRef AddressLow As Integer, ByRef Data As Byte(), ByRef DataLength As Integer) As Boolean

        Dim recordData As Byte()
        Dim cksum As Integer
        Dim cksumExp As Integer
        Dim index As Integer
        Dim value As Byte

        If Record.Length < 3 OrElse Not Record.StartsWith(":") Then
            Return (False)
        End If

        ' Everything after the colon is decoded to bytes: count, two address bytes, type, data,
        ' checksum.
        recordData = CUtilities.HexToBytes(Record.Substring(1))
        If recordData Is Nothing Then
            Throw New System.Exception("Record not valid: " & Record)
        End If

        ' A valid line has 11 + 2n characters for n data bytes: colon, 2 for count, 4 for address,
        ' 2 for type, 2n for data, 2 for checksum; a 16-byte record is 43 characters.
        DataLength = recordData(0)

        ' Verify length
        If Record.Length <> ((DataLength * 2) + 11) Then
            Throw New System.Exception("Record not valid: " & Record)
        End If

        ' Calculate checksum
        For Each value In recordData
            ' The sum includes the checksum byte, so a valid record sums to 0 modulo 256.
            cksum += value
        Next value

        ' The two's complement of the low byte is zero only when the sum is a multiple of 256:
        ' bytes 02 00 00 04 00 01 F9 sum to 100 hex and pass.
        cksumExp = ((Not cksum) + 1) And &HFF

        If cksumExp <> 0 Then
            Throw New System.Exception("Record not valid: " & Record)
        End If

        ' Rounding up to whole 4-byte groups matches how the converter reads data, so at most 16
        ' data bytes are accepted.
        If ((DataLength + 3) \ 4) * 4 > Data.Length Then
            Throw New System.Exception("Record length not supported: " & DataLength)
        End If

        AddressLow = CUtilities.BytesToShort(recordData, 1)
        ' Unknown type codes are passed through; the converter rejects them.
        RecordType = recordData(3)

        For index = 0 To DataLength - 1
            Data(index) = recordData(index + 4)
        Next index

        Return (True)
    End Function

#End Region

End Class
