Imports System.ComponentModel
Imports EllaNex.Configuration

''' <summary>
''' Converter of the parameters below, shown as one hex value in the grid: the parsed value is
''' rebuilt as the parameter type given to the constructor.
''' </summary>
Public Class CHexParameterTypeConverter
    Inherits CExpandableParameterTypeConverter

    Private mType As Type

    Public Sub New(ByVal ParameterType As Type)
        mType = ParameterType
    End Sub

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        Dim r As Object = MyBase.ConvertFrom(context, culture, value)
        If TypeOf r Is CExpandableParameter Then
            r = Activator.CreateInstance(mType, CType(r, CExpandableParameter).Data)
        End If
        Return r
    End Function

End Class

''' <summary>
''' The handling of transmitted messages (x0048), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(CTxMessageHandlingTypeConverter))> _
Public Class CTxMessageHandlingParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class CTxMessageHandlingTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CTxMessageHandlingParameter))
    End Sub
End Class

''' <summary>
''' The port that receives errors and notifications (x004b), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(CConsolePortTypeConverter))> _
Public Class CConsolePortParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class CConsolePortTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CConsolePortParameter))
    End Sub
End Class

''' <summary>
''' The status indicator LED control (x004c), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(CLEDControlTypeConverter))> _
Public Class CLEDsControlParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class CLEDControlTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CLEDsControlParameter))
    End Sub
End Class

''' <summary>
''' The synchronized communication schedule defaults (x0059), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(CSyncDefaultTypeConverter))> _
Public Class CSyncDefaultParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class CSyncDefaultTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CSyncDefaultParameter))
    End Sub
End Class

''' <summary>
''' The Bus Application Controller miscellaneous configuration (x0324), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(BACMiscTypeConverter))> _
Public Class CBACMiscHandlingParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class BACMiscTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CBACMiscHandlingParameter))
    End Sub
End Class

''' <summary>
''' The miscellaneous unit settings (x0329), bound to its CParameters element like CExpandableParameter.
''' </summary>
<TypeConverter(GetType(UnitControlMiscTypeConverter))> _
Public Class CUserMiscParameter : Inherits CExpandableParameter
    Public Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub
    Public Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub
End Class

Public Class UnitControlMiscTypeConverter : Inherits CHexParameterTypeConverter
    Public Sub New()
        MyBase.New(GetType(CUserMiscParameter))
    End Sub
End Class
