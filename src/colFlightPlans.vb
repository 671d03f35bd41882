''' <summary>
''' Items enter only through the typed methods, so each element is a clsFlightPlan or Nothing,
''' and Item casts it directly.
''' </summary>
Public Class colFlightPlans
    Implements System.Collections.ICollection

#Region " Attributes "

    Private pcoFlightPlans As New ArrayList()

#End Region

#Region " Indexer "

    Default ReadOnly Property Item(ByVal index As Integer) As clsFlightPlan
        Get
            Return DirectCast(pcoFlightPlans.Item(index), clsFlightPlan)
        End Get
    End Property

#End Region

#Region " Methods "

    Public Function Add(ByVal FlightPlan As clsFlightPlan) As Integer

        'Adds an object to the end of the colFlightPlans. 
        'Returns the colFlightPlans index at which the value has been added.

        Return pcoFlightPlans.Add(FlightPlan)

    End Function

    ''' <summary>
    ''' The index may be 0 to Count. Passing Count appends at the end.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByRef FlightPlan As clsFlightPlan)

        'Inserts an element into the colFlightPlans at the specified index.

        pcoFlightPlans.Insert(index, FlightPlan)

    End Sub

    Public Sub Remove(ByRef FlightPlan As clsFlightPlan)

        'Removes a specific object from the colFlightPlans. 

        pcoFlightPlans.Remove(FlightPlan)

    End Sub

    Public Sub RemoveAt(ByVal index As Integer)

        'Removes the elements at the specified index of the Flight Plan column. 

        pcoFlightPlans.RemoveAt(index)

    End Sub

    Public Function IndexOf(ByRef FlightPlan As clsFlightPlan) As Integer

        'Searches for the specified object, and returns the zero-based index of 
        'the first occurrence within the entire Flight Plan column.

        Return pcoFlightPlans.IndexOf(FlightPlan)

    End Function

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property


    Public Sub Replace( _
                    ByRef SourceFlightPlan As clsFlightPlan, _
                    ByRef DestFlightPlan As clsFlightPlan _
                )

        'Erstatter et objekt med et andet objekt

        Dim myIndex As Integer

        myIndex = IndexOf(SourceFlightPlan)
        ' A flight plan that is not found gives index -1, so RemoveAt throws and the list is
        ' left as it was.
        Replace(myIndex, DestFlightPlan)

    End Sub

    ''' <summary>
    ''' RemoveAt shifts later plans down one and Insert shifts them back, so the new plan lands
    ''' at the old position. Passing Count as the index makes RemoveAt throw before the insert
    ''' runs.
    ''' </summary>
    Public Sub Replace( _
                    ByVal index As Integer, _
                    ByRef FlightPlan As clsFlightPlan _
                )

        'Erstatter et objekt med et andet objekt

        pcoFlightPlans.RemoveAt(index)
        pcoFlightPlans.Insert(index, FlightPlan)

    End Sub

    Public Sub Sort()
        ' Uses each plan's IComparable implementation and throws if the plans have none.
        ' Indexes saved before sorting no longer match.
        pcoFlightPlans.Sort()
    End Sub

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
        ' The target array needs room for Count items from index onward, and its element type
        ' must accept clsFlightPlan.
        pcoFlightPlans.CopyTo(array, index)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return pcoFlightPlans.Count
        End Get
    End Property

#End Region

#Region " Implement IEnumerable "

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.ICollection.GetEnumerator
        Return pcoFlightPlans.GetEnumerator
    End Function

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return pcoFlightPlans.IsSynchronized
        End Get
    End Property

#End Region

End Class
