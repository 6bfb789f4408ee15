Imports System.ComponentModel
Imports System.Globalization

''' <summary>
''' Shows a ULong parameter as hex text and reads hex text back. The width follows
''' CExpandableParameterTypeConverter.Use64Bits like the expandable parameters.
''' </summary>
Public Class CHexTypeConverter : Inherits TypeConverter

    ''' <summary>
    ''' Only String is offered as a target, so the grid shows and edits the value as text.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return destinationType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType.Equals(GetType(String)) Then
            ' The shared Use64Bits switch picks 16 digits for the full 64 bits or else 8. X pads
            ' to at least that width and never truncates, so 255 shows as 000000FF and a value
            ' above FFFFFFFF still prints all its digits.
            If CExpandableParameterTypeConverter.Use64Bits Then
                Return CULng(value).ToString("X16")
            Else
                Return CULng(value).ToString("X8")
            End If
        End If
        ' Any other target gives Nothing instead of going to the base TypeConverter.
        Return Nothing
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Try
            ' AllowHexSpecifier takes bare hex digits with no 0x prefix, sign or surrounding
            ' spaces, hence the Trim: " ff " gives 255. Empty, non-hex or over-16-digit text
            ' throws and becomes the ArgumentException below, which names the rejected text.
            Return ULong.Parse(CStr(value).Trim, NumberStyles.AllowHexSpecifier)
        Catch
            Throw New ArgumentException("Can not convert '" & CStr(value) & "'")
        End Try
    End Function

End Class

''' <summary>
''' Shows an Integer port or byte value as two hex digits and reads hex text back.
''' </summary>
Public Class CHexByteTypeConverter : Inherits TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return destinationType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType.Equals(GetType(String)) Then
            ' X2 is a minimum width: 7 shows as 07, 300 as 12C, and a negative Integer as its
            ' eight-digit two's complement, so -1 shows as FFFFFFFF.
            Return CInt(value).ToString("X2")
        End If
        Return Nothing
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        Try
            ' Up to eight hex digits are read as a 32-bit pattern, so FFFFFFFF comes back as -1;
            ' parse failures become the same ArgumentException as above.
            Return Integer.Parse(CStr(value).Trim, NumberStyles.AllowHexSpecifier)
        Catch
            Throw New ArgumentException("Can not convert '" & CStr(value) & "'")
        End Try
    End Function

End Class

''' <summary>
''' Shows a count of minutes as hh:mm (255 gives "04:15") and reads hh:mm back.
''' </summary>
Public Class CMinutesTypeConverter : Inherits TypeConverter

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return destinationType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType.Equals(GetType(String)) Then
            ' TimeSpan text is hh:mm:ss, or d.hh:mm:ss from one day up, and the seconds are cut at
            ' the last colon: 255 gives 04:15:00 then 04:15, and 1500 gives 1.01:00:00 then
            ' 1.01:00.
            Dim r As String = TimeSpan.FromMinutes(CInt(value)).ToString
            Return r.Substring(0, r.LastIndexOf(":"))
        End If
        Return Nothing
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return sourceType.Equals(GetType(String))
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        ' Appending :00 reads hh:mm as hours and minutes with zero seconds, and makes a bare
        ' number count as hours: 5 becomes 5:00, which is 300 minutes. Bad text is not caught
        ' here, so the exception from TimeSpan.Parse reaches the caller.
        Return CInt(TimeSpan.Parse(CStr(value) & ":00").TotalMinutes)
    End Function

End Class
