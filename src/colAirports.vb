''' <summary>
''' A typed wrapper over an ArrayList. Each element is a clsAirport or Nothing, because only the
''' typed methods add items.
''' </summary>
Public Class colAirports
    Implements System.Collections.ICollection

#Region " Attributes "

    Private pcoAirports As New ArrayList()

#End Region

#Region " Indexer "

    Default ReadOnly Property Item(ByVal index As Integer) As clsAirport
        Get
            ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
            Return DirectCast(pcoAirports.Item(index), clsAirport)
        End Get
    End Property

#End Region

#Region " Methods "

    Public Function Add(ByVal Airport As clsAirport) As Integer

        'Adds an object to the end of the colAirports. 
        'Returns the colAirports index at which the value has been added.

        Return pcoAirports.Add(Airport)

    End Function

    Public Sub Insert(ByVal index As Integer, ByRef Airport As clsAirport)

        'Inserts an element into the colAirports at the specified index.

        pcoAirports.Insert(index, Airport)

    End Sub

    ''' <summary>
    ''' Matches by Equals and removes only the first match. An airport that is not in the list
    ''' is ignored.
    ''' </summary>
    Public Sub Remove(ByRef Airport As clsAirport)

        'Removes a specific object from the colAirports. 

        pcoAirports.Remove(Airport)

    End Sub

    Public Sub RemoveAt(ByVal index As Integer)

        'Removes the elements at the specified index of the Airport column. 

        pcoAirports.RemoveAt(index)

    End Sub

    Public Function IndexOf(ByRef Airport As clsAirport) As Integer

        'Searches for the specified object, and returns the zero-based index of 
        'the first occurrence within the entire Airport column.

        Return pcoAirports.IndexOf(Airport)

    End Function

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property


    Public Sub Replace(ByRef SourceAirport As clsAirport, ByRef DestAirport As clsAirport)

        'Erstatter et objekt med et andet objekt

        Dim myIndex As Integer

        myIndex = IndexOf(SourceAirport)
        ' An airport that is not found gives -1, and RemoveAt then throws with nothing
        ' changed.
        Replace(myIndex, DestAirport)

    End Sub

    ''' <summary>
    ''' Remove happens before insert, so the airport goes back at the same position. The index
    ''' must be 0 to Count - 1.
    ''' </summary>
    Public Sub Replace(ByVal index As Integer, ByRef Airport As clsAirport)

        'Erstatter et objekt med et andet objekt

        pcoAirports.RemoveAt(index)
        pcoAirports.Insert(index, Airport)

    End Sub

    Public Sub Sort()
        ' Sorting needs clsAirport to implement IComparable and throws otherwise.
        pcoAirports.Sort()
    End Sub

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        ' The array must have space for Count airports starting at index.
        pcoAirports.CopyTo(array, index)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return pcoAirports.Count
        End Get
    End Property

#End Region

#Region " Implement IEnumerable "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.ICollection.GetEnumerator
        Return pcoAirports.GetEnumerator
    End Function

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

#End Region

End Class
