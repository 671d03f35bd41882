''' <summary>
''' Items enter only through the typed methods, so each element is a clsAircraft or Nothing, and
''' the DirectCast in Item needs no check.
''' </summary>
Public Class colAircrafts
    Implements System.Collections.ICollection

#Region " Attributes "

    Private pcoAircrafts As New ArrayList()

#End Region

#Region " Indexer "

    Default ReadOnly Property Item(ByVal index As Integer) As clsAircraft
        Get
            Return DirectCast(pcoAircrafts.Item(index), clsAircraft)
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Duplicates and Nothing are accepted. Remove, IndexOf and Replace then act only on the
    ''' first match.
    ''' </summary>
    Public Function Add(ByVal Aircraft As clsAircraft) As Integer

        'Adds an object to the end of the colAircrafts. 
        'Returns the colAircrafts index at which the value has been added.

        Return pcoAircrafts.Add(Aircraft)

    End Function

    Public Sub Insert(ByVal index As Integer, ByRef Aircraft As clsAircraft)

        'Inserts an element into the colAircrafts at the specified index.

        pcoAircrafts.Insert(index, Aircraft)

    End Sub

    Public Sub Remove(ByRef Aircraft As clsAircraft)

        'Removes a specific object from the colAircrafts. 

        pcoAircrafts.Remove(Aircraft)

    End Sub

    Public Sub RemoveAt(ByVal index As Integer)

        'Removes the elements at the specified index of the Aircraft column. 

        pcoAircrafts.RemoveAt(index)

    End Sub

    Public Function IndexOf(ByRef Aircraft As clsAircraft) As Integer

        'Searches for the specified object, and returns the zero-based index of 
        'the first occurrence within the entire Aircraft column.

        Return pcoAircrafts.IndexOf(Aircraft)

    End Function

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    Public Sub Replace(ByRef SourceAircraft As clsAircraft, ByRef DestAircraft As clsAircraft)

        'Erstatter et objekt med et andet objekt

        Dim myIndex As Integer

        myIndex = IndexOf(SourceAircraft)
        ' When the source aircraft is absent, index -1 reaches RemoveAt, which throws with the
        ' list untouched.
        Replace(myIndex, DestAircraft)

    End Sub

    Public Sub Replace(ByVal index As Integer, ByRef Aircraft As clsAircraft)

        'Erstatter et objekt med et andet objekt

        pcoAircrafts.RemoveAt(index)
        ' Inserting at the index just freed keeps the order. With Count 4, Replace(3, x)
        ' leaves x last.
        pcoAircrafts.Insert(index, Aircraft)

    End Sub

    Public Sub Sort()
        ' Relies on each aircraft's IComparable implementation and throws without it.
        pcoAircrafts.Sort()
    End Sub

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        pcoAircrafts.CopyTo(array, index)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return pcoAircrafts.Count
        End Get
    End Property

#End Region

#Region " Implement IEnumerable "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.ICollection.GetEnumerator
        Return pcoAircrafts.GetEnumerator
    End Function

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            ' Always False. No method here takes a lock, so sharing across threads needs a
            ' lock on SyncRoot, which is this object.
            Return False
        End Get
    End Property

#End Region

End Class
