''' <summary>
''' Command codes for submitted messages; Default and Zero share value 0, and None is -1.
''' </summary>
Public Enum ECommandCode
    None = -1
    [Default] = 0
    Zero = 0
    One = 1
    Two = 2
    Three = 3
End Enum
