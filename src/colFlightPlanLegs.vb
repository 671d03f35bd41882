''' <summary>
''' Only the typed methods below add to the inner list, so every element is a clsFlightPlanLeg
''' or Nothing, and Item casts it without a check.
''' </summary>
Public Class colFlightPlanLegs
    Implements System.Collections.ICollection

#Region " Attributes "

    Private pcoFlightPlanLegs As New ArrayList()

#End Region

#Region " Indexer "

    Default ReadOnly Property Item(ByVal index As Integer) As clsFlightPlanLeg
        Get
            Return DirectCast(pcoFlightPlanLegs.Item(index), clsFlightPlanLeg)
        End Get
    End Property

#End Region

#Region " Methods "

    Public Function Add(ByVal FlightPlanLeg As clsFlightPlanLeg) As Integer

        'Adds an object to the end of the colFlightPlanLegs. 
        'Returns the colFlightPlanLegs index at which the value has been added.

        Return pcoFlightPlanLegs.Add(FlightPlanLeg)

    End Function

    Public Sub Insert(ByVal index As Integer, ByRef FlightPlanLeg As clsFlightPlanLeg)

        'Inserts an element into the colFlightPlanLegs at the specified index.

        pcoFlightPlanLegs.Insert(index, FlightPlanLeg)

    End Sub

    Public Sub Remove(ByRef FlightPlanLeg As clsFlightPlanLeg)

        'Removes a specific object from the colFlightPlanLegs. 

        pcoFlightPlanLegs.Remove(FlightPlanLeg)

    End Sub

    Public Sub RemoveAt(ByVal index As Integer)

        'Removes the elements at the specified index of the colFlightPlanLegs. 

        pcoFlightPlanLegs.RemoveAt(index)

    End Sub

    Public Function IndexOf(ByRef FlightPlanLeg As clsFlightPlanLeg) As Integer

        'Searches for the specified object, and returns the zero-based index of 
        'the first occurrence within the entire Flight Plan Leg column.

        Return pcoFlightPlanLegs.IndexOf(FlightPlanLeg)

    End Function

    ''' <summary>
    ''' Locking on SyncRoot locks this collection object, not the inner list.
    ''' </summary>
    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    Public Sub Replace(ByRef SourceFlightPlanLeg As clsFlightPlanLeg, ByRef DestFlightPlanLeg As clsFlightPlanLeg)

        'Erstatter et objekt med et andet objekt

        Dim myIndex As Integer

        myIndex = IndexOf(SourceFlightPlanLeg)
        ' If the source leg is not in the list, IndexOf gives -1 and RemoveAt throws before
        ' anything changes.
        Replace(myIndex, DestFlightPlanLeg)

    End Sub

    ''' <summary>
    ''' Removing first and then inserting at the same index keeps the new leg where the old one
    ''' was. With Count 3, Replace(1, x) drops to 2 items and then puts x back at index 1. The
    ''' index must be 0 to Count - 1.
    ''' </summary>
    Public Sub Replace(ByVal index As Integer, ByRef FlightPlanLeg As clsFlightPlanLeg)

        'Erstatter et objekt med et andet objekt

        pcoFlightPlanLegs.RemoveAt(index)
        pcoFlightPlanLegs.Insert(index, FlightPlanLeg)

    End Sub

    Public Sub Sort()
        ' Orders by each leg's IComparable implementation and throws if the legs have none.
        ' Any index a caller still holds may then point to a different leg.
        pcoFlightPlanLegs.Sort()
    End Sub

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        pcoFlightPlanLegs.CopyTo(array, index)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return pcoFlightPlanLegs.Count
        End Get
    End Property

#End Region

#Region " Implement IEnumerable "

    Public Function GetEnumerator() As System.Collections.IEnumerator _
    Implements System.Collections.ICollection.GetEnumerator

        ' Adding or removing legs while enumerating makes the enumerator throw on its next
        ' step.
        Return pcoFlightPlanLegs.GetEnumerator

    End Function

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return pcoFlightPlanLegs.IsSynchronized
        End Get
    End Property

#End Region

End Class
