' Maps ten integer fields onto one packed parameter value. The five end-of-daylight-saving fields
' sit in the upper 32 bits and the five start fields sit in the lower 32 bits, in the same
' relative layout. Storage belongs to CExpandableParameter. Each property only picks a shared bit
' section and reads or writes through the base bv indexer, so the fields never overlap and can be
' set in any order.
Imports EllaNex.Bits
Imports EllaNex.Configuration
Imports EllaNex.Utilities

''' <summary>
''' Parameter providing daylight saving start and end fields.
''' </summary>
Public Class CDaylightSavingParameter
    Inherits CExpandableParameter
    ''' <summary>
    ''' Each section is given as (highest bit, lowest bit), so its width sets the range. Month takes
    ''' bits 59..56, which is 4 bits, giving 0 to 15. Hour has 5 bits, giving 0 to 31. Minute has 6
    ''' bits, giving 0 to 63. Week of month and day of week have 3 bits each, giving 0 to 7.
    ''' </summary>
    Private Shared bvEndMonth As CBits.Section = CBits.CreateSection(59, 56)
    Private Shared bvEndWeekOfMonth As CBits.Section = CBits.CreateSection(54, 52)
    Private Shared bvEndDayOfWeek As CBits.Section = CBits.CreateSection(50, 48)
    Private Shared bvEndHour As CBits.Section = CBits.CreateSection(44, 40)
    Private Shared bvEndMinute As CBits.Section = CBits.CreateSection(37, 32)
    ''' <summary>
    ''' Start fields repeat the end layout exactly 32 bits lower; for example, end month is bits
    ''' 59..56 and start month is bits 27..24.
    ''' </summary>
    Private Shared bvStartMonth As CBits.Section = CBits.CreateSection(27, 24)
    Private Shared bvStartWeekOfMonth As CBits.Section = CBits.CreateSection(22, 20)
    Private Shared bvStartDayOfWeek As CBits.Section = CBits.CreateSection(18, 16)
    Private Shared bvStartHour As CBits.Section = CBits.CreateSection(12, 8)
    Private Shared bvStartMinute As CBits.Section = CBits.CreateSection(5, 0)

    ''' <summary>
    ''' Wraps an already packed raw value directly.
    ''' </summary>
    Sub New(ByVal Value As ULong)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Passes the parameter set and element to the base class, which decides where the value comes
    ''' from.
    ''' </summary>
    Sub New(ByVal Parameters As CParameters, ByVal ConfigElement As CParameters.EParm)
        MyBase.New(Parameters, ConfigElement)
    End Sub

    ''' <summary>
    ''' Start properties are read through the same base indexer as the end properties, so only the
    ''' chosen section differs between the two groups.
    ''' </summary>
    Public Property StartMinute() As Integer
        Get
            Return MyBase.bv(bvStartMinute)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvStartMinute) = value
        End Set
    End Property
    Public Property StartHour() As Integer
        Get
            Return MyBase.bv(bvStartHour)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvStartHour) = value
        End Set
    End Property
    Public Property StartDayOfWeek() As Integer
        Get
            Return MyBase.bv(bvStartDayOfWeek)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvStartDayOfWeek) = value
        End Set
    End Property
    Public Property StartWeekOfMonth() As Integer
        Get
            Return MyBase.bv(bvStartWeekOfMonth)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvStartWeekOfMonth) = value
        End Set
    End Property
    Public Property StartMonth() As Integer
        Get
            Return MyBase.bv(bvStartMonth)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvStartMonth) = value
        End Set
    End Property

    Public Property EndMinute() As Integer
        Get
            Return MyBase.bv(bvEndMinute)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvEndMinute) = value
        End Set
    End Property
    Public Property EndHour() As Integer
        Get
            Return MyBase.bv(bvEndHour)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvEndHour) = value
        End Set
    End Property
    Public Property EndDayOfWeek() As Integer
        Get
            Return MyBase.bv(bvEndDayOfWeek)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvEndDayOfWeek) = value
        End Set
    End Property
    Public Property EndWeekOfMonth() As Integer
        Get
            Return MyBase.bv(bvEndWeekOfMonth)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvEndWeekOfMonth) = value
        End Set
    End Property
    Public Property EndMonth() As Integer
        Get
            Return MyBase.bv(bvEndMonth)
        End Get
        Set(ByVal value As Integer)
            MyBase.bv(bvEndMonth) = value
        End Set
    End Property
End Class
