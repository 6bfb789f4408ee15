''' <summary>
''' Holds one non-volatile entry: a kind (scratchpad, flag or parameter), an index, an integer value
''' and a hex flag, all freely settable. A copy constructor duplicates all four fields. Instances
''' sort by kind first, in the enum's declared order, then by index. Value and hex take no part, so
''' two entries with the same kind and index compare equal even when their values differ.
''' </summary>
Public Class CNonVolatile
    Implements IComparable(Of CNonVolatile)

    Enum ENonVolatileType
        Scratchpad
        Flag
        Parameter
    End Enum

#Region " Private Members "

    Private mType As ENonVolatileType
    Private mIndex As Integer
    Private mValue As Integer
    Private mHex As Boolean

#End Region

#Region " Construction "

    Public Sub New()

        mType = ENonVolatileType.Scratchpad
        mIndex = 0
        mValue = 0
        mHex = False

    End Sub

    Public Sub New(ByVal NonVolatile As CNonVolatile)

        mType = NonVolatile.mType
        mIndex = NonVolatile.mIndex
        mValue = NonVolatile.mValue
        mHex = NonVolatile.mHex

    End Sub

#End Region

#Region " Public Properties "

    Public Property Type() As ENonVolatileType
        Get
            Return mType
        End Get
        Set(ByVal Type As ENonVolatileType)
            mType = Type
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal Index As Integer)
            mIndex = Index
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return mValue
        End Get
        Set(ByVal Value As Integer)
            mValue = Value
        End Set
    End Property

    Public Property Hex() As Boolean
        Get
            Return mHex
        End Get
        Set(ByVal Hex As Boolean)
            mHex = Hex
        End Set
    End Property

    ''' <summary>
    ''' Returns only -1, 0 or 1 and compares the enum's underlying numbers, so Scratchpad (0) sorts
    ''' before Flag (1) and Parameter (2). For example, Flag 5 against Parameter 0 gives -1, because
    ''' the kind decides before the index is looked at.
    ''' </summary>
    Public Function CompareTo(ByVal Other As CNonVolatile) As Integer Implements System.IComparable(Of CNonVolatile).CompareTo

        If mType <> Other.mType Then
            If mType > Other.mType Then
                Return 1
            Else
                Return -1
            End If
        ElseIf mIndex <> Other.mIndex Then
            If mIndex > Other.mIndex Then
                Return 1
            Else
                Return -1
            End If
        Else
            Return 0
        End If

    End Function

#End Region

End Class
