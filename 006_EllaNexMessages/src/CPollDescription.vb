''' <summary>
''' Provides a fixed catalogue of poll numbers with hexadecimal display names, built on first use
''' and searched linearly by Find. The catalogue holds the 17 listed standard numbers, followed by
''' extended numbers 32 to 63.
''' </summary>
Public Class CPollDescription
    Private mPollNumber As Int32

    Public Sub New(ByVal PollNumber As Int32)
        mPollNumber = PollNumber
    End Sub

    Public ReadOnly Property PollNumber() As Int32
        Get
            Return mPollNumber
        End Get
    End Property

    Public ReadOnly Property PollName() As String
        Get
            ' Names use hexadecimal, so poll 32 shows as "Poll 20".
            Return String.Format("Poll {0:X}", mPollNumber)
        End Get
    End Property

    Public Shared ReadOnly Property PollDescriptions() As CPollDescription()
        Get
            Static StandardNumbers() As Int32 = {0, 1, 3, 7, 8, 9, 10, 11, 12, 13, 14, 16, 17, 18, 19, 20, 21}
            Static Descriptions() As CPollDescription
            ' Static locals keep their values across calls, so the array is built once and the
            ' same instance is returned each time.
            If Descriptions Is Nothing Then
                ' An upper bound of StandardNumbers.Length + 31 leaves room for the listed numbers
                ' plus 32 extended ones.
                ReDim Descriptions(StandardNumbers.Length + 31)
                For i As Int32 = 0 To StandardNumbers.Length - 1
                    Descriptions(i) = New CPollDescription(StandardNumbers(i))
                Next
                For i As Int32 = 0 To 31
                    Descriptions(StandardNumbers.Length + i) = New CPollDescription(32 + i)
                Next
            End If
            Return Descriptions
        End Get
    End Property

    Public Shared Function Find(ByVal PollNumber As Int32) As CPollDescription
        For Each pd As CPollDescription In PollDescriptions
            If pd.PollNumber = PollNumber Then Return pd
        Next
        ' Numbers outside the catalogue, such as 2 or 15, return Nothing.
        Return Nothing
    End Function
End Class
