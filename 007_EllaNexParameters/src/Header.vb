' Declares two enums whose Enabled and Disabled members carry opposite underlying values.
Imports EllaNex.Utilities
Imports EllaNex.Configuration
Imports EllaNex.Bits

Public Enum EEnabled
    Disabled
    Enabled
End Enum

''' <summary>
''' Reversed order makes Enabled 0 and Disabled 1, unlike EEnabled.
''' </summary>
Public Enum EDisabled
    Enabled
    Disabled
End Enum
