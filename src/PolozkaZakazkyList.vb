''' <summary>
''' Holds PolozkaZakazky objects in a data-bindable list for grids. Each add, removal, replacement
''' and clear made through CollectionBase's List ends in a hook that raises ListChanged with the
''' matching change type and index. RecordsCountChanged fires only from Add with IsNewRecord set and
''' from Remove by object. Sort applies an in-place quicksort on id and records the key in SortedBy,
''' and NextItem reads the first element.
''' </summary>
Public Class PolozkaZakazkyList
    Inherits System.Collections.CollectionBase
    Implements System.ComponentModel.IBindingList
    ''' <summary>
    ''' Defaults to 0, the same value Sort stores after sorting by id, so SortedBy cannot tell an
    ''' unsorted list from one sorted by id.
    ''' </summary>
    Dim mvarSortetBy As Integer = Nothing 'not sortet

    Public Event RecordsCountChanged()

    ''' <summary>
    ''' The item is always appended and ListChanged ItemAdded raised; IsNewRecord only adds the
    ''' RecordsCountChanged notification.
    ''' </summary>
    Public Sub Add(ByVal otemp As Laborator.PolozkaZakazky, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(otemp)

        If IsNewRecord = True Then
            RaiseEvent RecordsCountChanged()
        End If

    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message box and changes nothing; a valid one raises
        ' ListChanged ItemDeleted only.
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub


    Public Sub Remove(ByRef oTemp As Laborator.PolozkaZakazky)
        ' A missing oTemp makes IndexOf return -1, so RemoveAt throws ArgumentOutOfRangeException
        ' and no event is raised.
        List.RemoveAt(List.IndexOf(oTemp))
        RaiseEvent RecordsCountChanged()
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Laborator.PolozkaZakazky
        Get
            Return CType(List(index), Laborator.PolozkaZakazky)
        End Get
    End Property
    Public ReadOnly Property NextItem() As Laborator.PolozkaZakazky

        Get
            ' Always the element at position 0, not a moving cursor; on an empty list the indexer
            ' throws ArgumentOutOfRangeException.
            Return CType(List.Item(0), Laborator.PolozkaZakazky)
        End Get
    End Property


    ''' <summary>
    ''' Key "0" sorts by id. PolozkaZakazky has no ICO, Kontakt, Ulice or Obec, so "1" to "4", like
    ''' any other key, leave the order and SortedBy unchanged.
    ''' Each swap writes through List, so bound grids receive ItemChanged events during the sort.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)
        ' Key "0" sorts the whole range 0 to Count-1; an empty list gives an upper bound of -1,
        ' and QuickSort does nothing.
        Select Case FieldName

            Case "0"
                QuickSort("ID", 0, List.Count - 1)
                mvarSortetBy = 0
            Case "1"
            Case "2"
            Case "3"
            Case "4"
        End Select
    End Sub


    ''' <summary>
    ''' Sorts both sides of the pivot slot Partition returns. Already ordered input splits off one
    ''' element per level, so the recursion depth then reaches the element count.
    ''' </summary>
    Private Sub QuickSort(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer)
        If nLower < nUpper Then
            Dim mid As Integer = Partition(FieldName, nLower, nUpper)
            QuickSort(FieldName, nLower, mid - 1)
            QuickSort(FieldName, mid + 1, nUpper)
        End If
    End Sub
    ''' <summary>
    ''' The element at nLower is the pivot; i skips ids not greater than it, j skips ids greater
    ''' than it, and a pair stopped on the wrong sides is swapped. The pivot then goes to j, which
    ''' is returned. Example with ids 4, 7, 1: i stops at 7 and j at 1, they swap to 4, 1, 7, the
    ''' scans cross with j at 1, and the pivot swap gives 1, 4, 7 with a result of 1.
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        Dim i As Integer = nLower + 1, j As Integer
        Dim x As Object
        Dim temp As Object
        Select Case FieldName

            Case "ID"
                x = Me.Item(nLower).id
        End Select
        j = nUpper

        While i <= j
            While i <= j
                Select Case FieldName

                    Case "ID"
                        ' Ids equal to the pivot stay on the left side; only a greater id stops
                        ' this scan.
                        If Me.Item(i).id.CompareTo(x) > 0 Then Exit While

                End Select
                i += 1
            End While
            While i <= j
                Select Case FieldName

                    Case "ID"
                        ' Stops at the first id from the right that is not greater than the pivot.
                        If Me.Item(j).id.CompareTo(x) <= 0 Then Exit While

                End Select
                j -= 1
            End While

            ' Once i passes j the scans have crossed, and j marks the last slot of the not-greater
            ' side.
            If (i < j) Then
                temp = Me.Item(i)
                List(i) = Me.Item(j)
                List(j) = temp
                i += 1
                j -= 1
            End If
        End While
        ' Puts the pivot between the two sides; when no other id was smaller or equal, j is still
        ' nLower and the pivot swaps with itself.
        temp = Me.Item(nLower)
        List(nLower) = Me.Item(j)
        List(j) = temp
        Return j
    End Function

    ''' <summary>
    ''' Reports the last key Sort applied; later adds, removals or edits do not reset it.
    ''' </summary>
    Public ReadOnly Property SortedBy() As Integer
        Get
            Return (mvarSortetBy)
        End Get
    End Property

    Public Event ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged

    ''' <summary>
    ''' True because the hooks at the end raise ListChanged for each change made through List.
    ''' </summary>
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Appends a blank PolozkaZakazky for a grid's new row; ItemAdded fires, but
    ''' RecordsCountChanged does not.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim oNew As New Laborator.PolozkaZakazky
        List.Add(oNew)
        Return oNew
    End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' With sorting reported as unsupported, bound controls do not request it; ordering comes only
    ''' from Sort(String).
    ''' </summary>
    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    Public Sub AddIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex

    End Sub

    Public Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort

    End Sub

    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find

    End Function

    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex

    End Sub

    Public Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort

    End Sub

    Public ReadOnly Property SortDirection() As System.ComponentModel.ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
        Get

        End Get
    End Property

    Public ReadOnly Property SortProperty() As System.ComponentModel.PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
        Get

        End Get
    End Property

    Protected Overrides Sub OnClearComplete()
        ' After Clear, Reset with index 0 tells bound controls to reload the whole list.
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))
    End Sub

    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemAdded, index))
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' The index is where the removed element stood before its removal.
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, index))
    End Sub
End Class
