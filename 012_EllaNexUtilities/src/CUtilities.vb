Imports System.ComponentModel
Imports System.Text

Public Class CUtilities
    'WhatsThisHelp -----------------------------------------------------
    'PURPOSE: Displays a panel of help info for fields on a form.
    '         Clicking on the field or pressing the F1 key displays
    '         the help info.
    'INPUT:   Form - Form to put into help mode.
    '-------------------------------------------------------------------
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_CONTEXTHELP As Integer = &HF180

    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Declare Function ReleaseCapture Lib "user32" () As Integer

    Public Shared Sub WhatsThisHelp(ByVal Form As Form)
        ' Mouse capture held by the control that triggered this call is released before help
        ' mode starts.
        ReleaseCapture()
        ' SC_CONTEXTHELP sent through WM_SYSCOMMAND switches the window into context-help
        ' mode, the same as clicking its title-bar question mark.
        SendMessage(Form.Handle, WM_SYSCOMMAND, SC_CONTEXTHELP, 0)
    End Sub
    'ToBytes  -----------------------------------------------------------
    'PURPOSE: Convert a value into a byte array
    'INPUT:   Value    - Value
    '         Data     - Byte array
    '         Start    - Starting index into the byte array
    'RETURNS: None

    Public Shared Sub ToBytes(ByVal Value As Long, ByVal Data() As Byte, _
     ByVal Start As Integer)

        ' Writes 8 bytes at Start through Start+7, most significant first: &H0102030405060708
        ' becomes 01 02 03 04 05 06 07 08. Bytes are stored one at a time, so a buffer that is
        ' too short throws after the leading bytes are already written.
        Dim bytes() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            Data(Start) = bytes(7)
            Data(Start + 1) = bytes(6)
            Data(Start + 2) = bytes(5)
            Data(Start + 3) = bytes(4)
            Data(Start + 4) = bytes(3)
            Data(Start + 5) = bytes(2)
            Data(Start + 6) = bytes(1)
            Data(Start + 7) = bytes(0)
        Else
            ' A big-endian host already yields the most significant byte first.
            bytes.CopyTo(Data, Start)
        End If

    End Sub

    Public Shared Sub ToBytes(ByVal Value As ULong, ByVal Data() As Byte, _
     ByVal Start As Integer)

        Dim bytes() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            Data(Start) = bytes(7)
            Data(Start + 1) = bytes(6)
            Data(Start + 2) = bytes(5)
            Data(Start + 3) = bytes(4)
            Data(Start + 4) = bytes(3)
            Data(Start + 5) = bytes(2)
            Data(Start + 6) = bytes(1)
            Data(Start + 7) = bytes(0)
        Else
            bytes.CopyTo(Data, Start)
        End If

    End Sub

    Public Shared Sub ToBytes(ByVal Value As Integer, ByVal Data() As Byte, _
     ByVal Start As Integer)

        ' Negative values are written in two's complement: -2 becomes FF FF FF FE.
        Dim bytes() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            Data(Start) = bytes(3)
            Data(Start + 1) = bytes(2)
            Data(Start + 2) = bytes(1)
            Data(Start + 3) = bytes(0)
        Else
            bytes.CopyTo(Data, Start)
        End If
    End Sub

    Public Shared Sub ToBytes(ByVal Value As UInteger, ByVal Data() As Byte, _
             ByVal Start As Integer)

        Dim bytes() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            Data(Start) = bytes(3)
            Data(Start + 1) = bytes(2)
            Data(Start + 2) = bytes(1)
            Data(Start + 3) = bytes(0)
        Else
            bytes.CopyTo(Data, Start)
        End If
    End Sub

    Public Shared Sub ToBytes(ByVal Value As UInt16, ByVal Data() As Byte, _
     ByVal Start As Integer)

        ' &H1234 becomes 12 34.
        Dim bytes() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            Data(Start) = bytes(1)
            Data(Start + 1) = bytes(0)
        Else
            bytes.CopyTo(Data, Start)
        End If

    End Sub
    'XToByte  -----------------------------------------------------------
    'PURPOSE: Convert  a value into a byte array
    'INPUT:   Value    - Value
    '         Data     - Byte array
    '         Start    - Starting index into the byte array
    'RETURNS: None

    Public Shared Sub LongToBytes(ByVal Value As ULong, ByVal Data() As Byte, _
        ByVal Start As Integer)

        ' LongToBytes, IntToBytes and ShortToBytes all take unsigned types and pick the
        ' matching ToBytes overload.
        ToBytes(Value, Data, Start)

    End Sub

    Public Shared Sub IntToBytes(ByVal Value As UInteger, ByVal Data() As Byte, _
        ByVal Start As Integer)

        ToBytes(Value, Data, Start)

    End Sub

    Public Shared Sub ShortToBytes(ByVal Value As UInt16, ByVal Data() As Byte, _
     ByVal Start As Integer)

        ToBytes(Value, Data, Start)

    End Sub

    'BytesToX  ----------------------------------------------------------
    'PURPOSE: Convert byte array to a value
    'INPUT:   Data     - Byte array
    '         Start    - Starting index into the byte array
    'RETURNS: Value

    Public Shared Function BytesToLong(ByVal Data() As Byte, ByVal Start As Integer) As ULong

        If BitConverter.IsLittleEndian = True Then
            ' BitConverter reads in host order, so the big-endian bytes are reversed into a
            ' copy and Data is left unchanged. The bytes 00 00 00 00 00 00 01 00 read as 256.
            Dim temp(7) As Byte
            temp(7) = Data(Start)
            temp(6) = Data(Start + 1)
            temp(5) = Data(Start + 2)
            temp(4) = Data(Start + 3)
            temp(3) = Data(Start + 4)
            temp(2) = Data(Start + 5)
            temp(1) = Data(Start + 6)
            temp(0) = Data(Start + 7)
            Return (BitConverter.ToUInt64(temp, 0))
        Else
            Return (BitConverter.ToUInt64(Data, Start))
        End If

    End Function

    ''' <summary>
    ''' Returns the unsigned value; UInt32ToInt32 gives the signed reading.
    ''' </summary>
    Public Shared Function BytesToInt(ByVal Data() As Byte, ByVal Start As Integer) As UInteger
        If BitConverter.IsLittleEndian = True Then
            Dim temp(3) As Byte
            temp(3) = Data(Start)
            temp(2) = Data(Start + 1)
            temp(1) = Data(Start + 2)
            temp(0) = Data(Start + 3)
            Return (BitConverter.ToUInt32(temp, 0))
        Else
            Return (BitConverter.ToUInt32(Data, Start))
        End If

    End Function

    ''' <summary>
    ''' 12 34 reads as &amp;H1234 (4660).
    ''' </summary>
    Public Shared Function BytesToShort(ByVal Data() As Byte, ByVal Start As Integer) As UInt16


        If BitConverter.IsLittleEndian = True Then
            Dim temp(1) As Byte
            temp(1) = Data(Start)
            temp(0) = Data(Start + 1)
            Return (BitConverter.ToUInt16(temp, 0))
        Else
            Return (BitConverter.ToUInt16(Data, Start))
        End If

    End Function

    ''' <summary>
    ''' Reinterprets the same 64 bits with no range check: ULong.MaxValue becomes -1.
    ''' </summary>
    Public Shared Function UInt64ToInt64(ByVal Value As ULong) As Long
        Dim temp() As Byte = BitConverter.GetBytes(Value)
        Return (BitConverter.ToInt64(temp, 0))
    End Function

    ''' <summary>
    ''' Reinterprets the same 64 bits: -1 becomes ULong.MaxValue.
    ''' </summary>
    Public Shared Function Int64ToUInt64(ByVal Value As Long) As ULong
        Dim temp() As Byte = BitConverter.GetBytes(Value)
        Return (BitConverter.ToUInt64(temp, 0))
    End Function

    Public Shared Function UInt32ToInt32(ByVal Value As UInteger) As Integer
        Dim ToConvert As Long = Convert.ToInt64(Value)

        If ToConvert > Int32.MaxValue Then
            ' Values above Int32.MaxValue map to the negative number with the same 32 bits.
            ' &H80000000 (2147483648) Xor &HFFFFFFFF gives 2147483647, and -1 - 2147483647 =
            ' -2147483648; &HFFFFFFFF gives -1.
            Return (Convert.ToInt32(-1L - (ToConvert Xor &HFFFFFFFFL)))
        Else
            Return (Convert.ToInt32(ToConvert))
        End If
    End Function

    Public Shared Function Int32ToUInt32(ByVal Value As Integer) As UInteger
        Dim ToConvert As Int64 = Convert.ToInt64(Value)
        ' The & suffix makes the mask the Long 4294967295 rather than the Integer -1, so a
        ' negative input keeps only its low 32 bits: -1 becomes 4294967295.
        Return (Convert.ToUInt32(ToConvert And &HFFFFFFFF&))
    End Function

    ''' <summary>
    ''' On a little-endian host Value1 becomes the high 32 bits and Value2 the low 32 bits: (1,
    ''' 2) gives &amp;H0000000100000002.
    ''' </summary>
    Public Shared Function UInt32sToUInt64(ByVal Value1 As UInteger, ByVal Value2 As UInteger) As ULong
        Dim Value1Bytes() As Byte = BitConverter.GetBytes(Value1)
        Dim Value2Bytes() As Byte = BitConverter.GetBytes(Value2)
        Dim Combined(7) As Byte

        If BitConverter.IsLittleEndian = True Then
            Combined(7) = Value1Bytes(3)
            Combined(6) = Value1Bytes(2)
            Combined(5) = Value1Bytes(1)
            Combined(4) = Value1Bytes(0)
            Combined(3) = Value2Bytes(3)
            Combined(2) = Value2Bytes(2)
            Combined(1) = Value2Bytes(1)
            Combined(0) = Value2Bytes(0)
            Return (BitConverter.ToUInt64(Combined, 0))
        Else
            Combined(7) = Value2Bytes(0)
            Combined(6) = Value2Bytes(1)
            Combined(5) = Value2Bytes(2)
            Combined(4) = Value2Bytes(3)
            Combined(3) = Value1Bytes(0)
            Combined(2) = Value1Bytes(1)
            Combined(1) = Value1Bytes(2)
            Combined(0) = Value1Bytes(3)
            Return (BitConverter.ToUInt64(Combined, 0))
        End If

    End Function

    ''' <summary>
    ''' LeftValue receives the high 32 bits and RightValue the low 32 bits:
    ''' &amp;H0000000100000002 gives 1 and 2.
    ''' </summary>
    Public Shared Sub UInt64ToUInt32s(ByVal Value As ULong, ByRef LeftValue As UInteger, _
        ByRef RightValue As UInteger)

        Dim temp() As Byte = BitConverter.GetBytes(Value)

        If BitConverter.IsLittleEndian = True Then
            LeftValue = BitConverter.ToUInt32(temp, 4)
            RightValue = BitConverter.ToUInt32(temp, 0)
        Else
            LeftValue = BitConverter.ToUInt32(temp, 0)
            RightValue = BitConverter.ToUInt32(temp, 4)
        End If

    End Sub

    'HexToBytes ---------------------------------------------------------
    'PURPOSE: Convert a hex string into a byte array. The hex string is
    '         assumed to contain byte data starting at the most 
    '         significant byte (MSB).
    'INPUT:   HexString - Hex string
    'RETURNS: Byte array. Nothing returned if an error occurred.

    Public Shared Function HexToBytes(ByVal HexString As String) As Byte()

        If HexString Is Nothing Then
            ' Dim emptyBuffer(0) holds one element, so a Nothing input yields a single zero
            ' byte.
            Dim emptyBuffer(0) As Byte
            Return (emptyBuffer)
        End If

        'Remove embedded spaces and carriage returns/line feeds
        HexString = HexString.Replace(" ", String.Empty)
        ' Only spaces and CR+LF pairs are removed. A lone CR or LF, a tab or a "0x" prefix
        ' fails to parse, and the result is Nothing.
        HexString = HexString.Replace(ControlChars.CrLf, String.Empty)

        ' Integer division drops an odd trailing digit, so "ABC" yields the single byte &HAB.
        ' An empty string yields a zero-length array.
        Dim buffer(HexString.Length \ 2 - 1) As Byte
        Dim Index As Integer

        Try
            For Index = 0 To buffer.Length - 1
                buffer(Index) = Byte.Parse(HexString.Substring(Index * 2, 2), _
                 System.Globalization.NumberStyles.AllowHexSpecifier)
            Next
        Catch ArgOutOfRangeExcept As ArgumentOutOfRangeException
            ' Any unparsable pair discards the bytes decoded so far.
            Return (Nothing)
        Catch FormatExcept As FormatException
            Return (Nothing)
        End Try

        Return (buffer)

    End Function
    'BytesToHex ----------------------------------------------------------
    'PURPOSE: Convert a byte array into a hex string.
    'INPUT:   Data       - Byte array
    '         StartIndex - Index to start within byte array
    '         Length     - Desired length starting at StartIndex. If
    '                      -1, start to end of array.
    'RETURNS: Hex string

    Public Shared Function BytesToHex(ByVal Data() As Byte, Optional ByVal StartIndex As Integer = 0, Optional ByVal Length As Integer = -1) As String
        Dim sb As New System.Text.StringBuilder
        Dim lastIndex As Integer
        Dim index As Integer

        'Set defaults
        If (Length < 0) Then Length = Data.Length - StartIndex
        ' A Length of 0 puts lastIndex below StartIndex, so the loop does not run and the
        ' result is empty.
        lastIndex = StartIndex + Length - 1

        For index = StartIndex To lastIndex
            ' Output is lowercase, two digits per byte, with no separators: {&H0A, &HFF} gives
            ' "0aff", which HexToBytes reads back.
            sb.Append(Data(index).ToString("x2"))
        Next

        Return (sb.ToString)

    End Function

    'BytesToString ------------------------------------------------------
    'PURPOSE: Convert an byte array into a string containing illegal 
    '         character(s) represented as escape sequences.
    ' 
    '         Example: Character &h95 is represented as \95  
    ' 
    'INPUT:   Bytes    - Byte array
    'RETURNS: String containing escape sequence(s)
    '
    '         NOTE: A printable character that is the same as the
    '               first hex digit of the escape sequence must
    '               be converted to its escape sequence (or it'll
    '               show up as text in StringToBytes). For
    '               example:
    '
    '               0x5C -> "\5C" and not "\"

    Public Shared Function BytesToString(ByVal Bytes() As Byte) As String
        Dim sb As New StringBuilder
        Dim thisByte As Byte
        Dim thisChar As Char

        For Each thisByte In Bytes
            thisChar = Chr(thisByte)
            ' Control bytes such as 13 (written \0D), the backslash and bytes of 128 or more
            ' are escaped. Space counts as a separator and stays literal.
            If (Char.IsLetterOrDigit(thisChar) = False AndAlso _
              Char.IsPunctuation(thisChar) = False AndAlso _
              Char.IsSeparator(thisChar) = False AndAlso _
              Char.IsSymbol(thisChar) = False) _
              OrElse _
              Asc(thisChar) >= 128 OrElse thisChar = "\"c Then
                ' An escape is always a backslash plus two uppercase hex digits, the
                ' three-character form StringToBytes reads.
                sb.Append("\"c)
                sb.Append(thisByte.ToString("X2"))
            Else
                sb.Append(thisChar)
            End If
        Next

        Return (sb.ToString)

    End Function
    'StringToBytes ------------------------------------------------------
    'PURPOSE: Convert string containing escape sequence(s) of the form
    '         \AA (AA is the hex code of a character) into
    '         a byte array.
    ' 
    'INPUT:   String - String containing escape sequences
    'RETURNS: Byte array. Nothing is returned if the string is empty.

    Public Shared Function StringToBytes(ByVal Text As String) As Byte()
        Dim index As Integer

        'Replace embedded escape sequences with the appropriate characters
        While True
            index = Text.IndexOf("\"c, index)
            If index >= 0 Then
                Try
                    Dim thisChar As String = _
                     Chr(Byte.Parse(Text.Substring(index + 1, 2), _
                     System.Globalization.NumberStyles.AllowHexSpecifier))
                    ' Only the escape at index is replaced. Stepping past the inserted
                    ' character keeps a decoded backslash (from \5C) from starting a new escape.
                    Text = Text.Remove(index, 3).Insert(index, thisChar)
                    index += 1
                Catch ex As Exception
                    ' A malformed or cut-off escape, such as a trailing "\" or "\G1", ends
                    ' decoding, and escapes after it stay as literal text.
                    Exit While
                End Try
            Else
                Exit While
            End If
        End While

        ' Empty text returns Nothing rather than an empty array.
        StringToBytes = Nothing

        If Text.Length > 0 Then
            Dim bytes(Text.Length - 1) As Byte
            For index = 0 To Text.Length - 1
                ' Asc undoes the Chr used in BytesToString and in the decoding above, so each
                ' escape yields its original byte value.
                bytes(index) = Asc(Text(index))
            Next
            StringToBytes = bytes
        End If

    End Function

    Public Shared Function EnumToString(ByVal EnumConstant As System.Enum) As String
        ' The field is looked up by the value's name, so EnumConstant must be a single defined
        ' member. A combined flags value or an undefined number has no field of that name.
        Dim info As Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
        Dim attributes() As DescriptionAttribute = _
         info.GetCustomAttributes(GetType(DescriptionAttribute), False)

        ' A DescriptionAttribute takes precedence over the name. Without one, Not_Ready
        ' displays as "Not Ready".
        If attributes.Length > 0 Then Return (attributes(0).Description)

        'No attributes, just return the constant name with "_" replaced with a " "
        Return (EnumConstant.ToString.Replace("_"c, " "c))
    End Function
End Class
