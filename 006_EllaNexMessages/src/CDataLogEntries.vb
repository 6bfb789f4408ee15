' Keeps CDataLogEntry objects in order in a private ArrayList, giving typed index access, add,
' insert, remove and search. It also implements ICollection so the entries can be enumerated with
' For Each and copied to an array.
Imports System.Collections

Public Class CDataLogEntries
    Implements ICollection

    Private mArray As New ArrayList

    Default Public Property Item(ByVal index As Integer) As CDataLogEntry
        Get
            ' The cast holds because every public way in accepts only CDataLogEntry. An index
            ' outside 0 to Count - 1 throws.
            Return CType(mArray(index), CDataLogEntry)
        End Get
        Set(ByVal Value As CDataLogEntry)
            mArray(index) = Value
        End Set
    End Property

    Public Sub CopyTo(ByVal a As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        mArray.CopyTo(a, index)
    End Sub

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return (mArray.Count)
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            ' IsSynchronized is False, so callers sharing the list across threads must lock on
            ' this object themselves.
            Return Me
        End Get
    End Property

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.ICollection.GetEnumerator
        Return mArray.GetEnumerator
    End Function

    Public Function Add(ByVal Value As CDataLogEntry) As Integer
        mArray.Add(Value)
        ' Returns the new count, not the new item's index. For example, adding to an empty list
        ' returns 1, while the item sits at index 0.
        Add = mArray.Count
    End Function

    Public Sub Insert(ByVal Index As Integer, ByVal Value As CDataLogEntry)
        mArray.Insert(Index, Value)
    End Sub

    Public Sub Remove(ByVal Value As CDataLogEntry)
        ' Removes only the first matching entry and does nothing if none matches.
        mArray.Remove(Value)
    End Sub

    Public Function IndexOf(ByVal value As CDataLogEntry) As Integer
        ' Returns -1 when the entry is absent.
        Return mArray.IndexOf(value)
    End Function

End Class
