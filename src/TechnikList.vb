' Holds Technik objects in a CollectionBase list that also implements IBindingList, so bound
' controls can follow its changes. Every change made through List passes through the
' CollectionBase completion overrides at the end, which raise ListChanged with the matching change
' type and index. The separate RecordsCountChanged event fires only from Add with IsNewRecord set
' and from Remove by object. Sort picks a field and runs an in-place recursive quicksort whose
' Partition swaps items through List, so sorting also raises ItemChanged for each assignment. Find
' does a case-insensitive prefix search on ID or Prijmeni, and GetIndex locates an item by ID.
Imports System.ComponentModel
Public Class TechnikList
    Inherits System.Collections.CollectionBase
    Implements IBindingList


    ''' <summary>
    ''' Code of the field the list was last sorted by, as set by Sort: 0 for ID, 1 for Prijmeni. It
    ''' starts at 0 even before any sort, and SortedBy exposes it.
    ''' </summary>
    Private mvarSortetBy As Integer = 0

    ''' <summary>
    ''' Separate from ListChanged: raised by Add only when IsNewRecord is True and by
    ''' Remove(oMember), but never by Remove(index) or AddNew.
    ''' </summary>
    Public Event RecordsCountChanged()

    ''' <summary>
    ''' With IsNewRecord False (the default), only ListChanged fires, through OnInsertComplete;
    ''' passing True also raises RecordsCountChanged.
    ''' </summary>
    Public Sub Add(ByVal oTemp As Technik, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oTemp)
        If (IsNewRecord) Then
            RaiseEvent RecordsCountChanged()
        End If
    End Sub

    ''' <summary>
    ''' An index outside 0 to Count - 1 shows a message box and leaves the list unchanged instead of
    ''' throwing; a valid one raises ListChanged (ItemDeleted) but not RecordsCountChanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        ' Check to see if there is a record at the supplied index.
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Public Sub Remove(ByRef oMember As Technik)
        ' Removes at the position IndexOf reports for oMember, then signals RecordsCountChanged
        ' after the ItemDeleted notification raised by OnRemoveComplete.
        List.RemoveAt(List.IndexOf(oMember))
        RaiseEvent RecordsCountChanged()
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Technik
        Get
            ' Casts the stored object back to Technik; Partition reads pivots and swap values
            ' through this property.
            Return CType(List.Item(index), Technik)
        End Get
    End Property

    ''' <summary>
    ''' Walks the list and stops at the first item whose ID equals oTechnik.ID, returning its
    ''' position. When nothing matches, or the list is empty, the counter passes every item and the
    ''' result equals Count, so callers must compare it with Count.
    ''' </summary>
    Public Function GetIndex(ByRef oTechnik As Technik) As Integer
 
        Dim iIndex As Integer = 0
        Dim oCurrentObject As Technik

        For Each oCurrentObject In List
            If (oCurrentObject.ID = oTechnik.ID) Then
                Exit For
            End If
            iIndex += 1
        Next
        Return iIndex
    End Function

    ''' <summary>
    ''' FieldName is a digit passed as a string: "0" sorts by ID and "1" by Prijmeni. Technik has no
    ''' Kontakt, Ulice or Obec, so "2" to "4", like any other value, leave both the order and SortedBy
    ''' unchanged.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)

        ' Both sorts cover the whole list, 0 to Count - 1. On an empty list the upper bound is -1,
        ' so QuickSort does nothing, yet SortedBy is still updated.
        Select Case FieldName
            Case "0"
                QuickSort("ID", 0, List.Count - 1)
                mvarSortetBy = 0
            Case "1"
                QuickSort("PRIJMENI", 0, List.Count - 1)
                mvarSortetBy = 1
            Case "2"
            Case "3"
            Case "4"
        End Select
    End Sub


    ''' <summary>
    ''' Selects the field Find searches; Find tests only for ID, so any other value searches
    ''' Prijmeni.
    ''' </summary>
    Public Enum TechnikListFindBy
        ID = 0
        Prijmeni = 1
    End Enum
    ''' <summary>
    ''' Returns the index of the first item, in current list order, whose chosen field starts with
    ''' FindText, with case ignored by lowering both sides. For example, "ab" matches an ID "AB12"
    ''' but not "A". An empty or Nothing FindText returns -1 at once, as does no match.
    ''' </summary>
    Public Function Find(ByVal FindText As String, ByVal FindField As TechnikListFindBy) As Integer
        Dim i As Integer = -1
        If (FindText = "") Then Return i


        For i = 0 To List.Count - 1
            Dim oTemp As Technik
            oTemp = Item(i)
            If (FindField = TechnikListFindBy.ID) Then
                ' A field shorter than FindText cannot start with it, and this check also keeps
                ' Substring within the string.
                If (FindText.Length <= oTemp.ID.Length) Then
                    If (oTemp.ID.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0) Then
                        Return i
                    End If
                End If
            Else
                If (FindText.Length <= oTemp.Prijmeni.Length) Then
                    If (oTemp.Prijmeni.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0) Then
                        Return i
                    End If
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Recursive quicksort over the inclusive range nLower to nUpper: Partition puts one pivot in
    ''' its final place, and the two sides are then sorted separately. Ranges of zero or one item
    ''' end the recursion.
    ''' </summary>
    Private Sub QuickSort(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer)
        'Sort 
        Dim nSplit As Integer

        If (nLower < nUpper) Then
            nSplit = Partition(FieldName, nLower, nUpper)
            QuickSort(FieldName, nLower, nSplit - 1)
            QuickSort(FieldName, nSplit + 1, nUpper)
        End If
    End Sub

    ''' <summary>
    ''' The pivot is the first element's field value. Scans from both ends move items that compare
    ''' greater than the pivot to the right and those less than or equal to it to the left, using
    ''' culture-sensitive String.CompareTo; the pivot is then swapped into place and its index
    ''' returned. Example on IDs [B,C,A]: C and A swap to give [B,A,C], then the pivot moves to
    ''' index 1, giving [A,B,C] and returning 1.
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        'Partition List
        Dim Pivot As Object
        Dim nLeft As Integer
        Dim nRight As Integer
        Dim Temp As Object

        nLeft = nLower + 1
        Select Case FieldName
            Case "ID"
                Pivot = Item(nLower).ID
            Case "PRIJMENI"
                Pivot = Item(nLower).Prijmeni
        End Select
        nRight = nUpper

        ' The outer loop repeats until the scans cross. Each inner loop rechecks nLeft <= nRight,
        ' so neither index leaves the range.
        While (nLeft <= nRight)
            While (nLeft <= nRight)
                Select Case FieldName
                    Case "ID"
                        If (Item(nLeft).ID.CompareTo(Pivot) > 0) Then Exit While
                    Case "PRIJMENI"
                        If (Item(nLeft).Prijmeni.CompareTo(Pivot) > 0) Then Exit While
                End Select
                nLeft = nLeft + 1
            End While
            While (nLeft <= nRight)
                Select Case FieldName
                    Case "ID"
                        If (Item(nRight).ID.CompareTo(Pivot) <= 0) Then Exit While
                    Case "PRIJMENI"
                        If (Item(nRight).Prijmeni.CompareTo(Pivot) <= 0) Then Exit While
                End Select
                nRight = nRight - 1
            End While

            ' Swaps only when both scans stopped on a misplaced pair before crossing; each write
            ' through List raises ListChanged (ItemChanged) via OnSetComplete.
            If nLeft < nRight Then
                'Swap Items
                Temp = Item(nLeft)
                List(nLeft) = Item(nRight)
                List(nRight) = Temp
                nLeft = nLeft + 1
                nRight = nRight - 1
            End If
        End While
        'When nLeft >= nRight, nRight = index
        Temp = Item(nLower)
        List(nLower) = Item(nRight)
        List(nRight) = Temp
        Return nRight
    End Function

    ''' <summary>
    ''' Reports the code from the last Sort call that matched a field, or 0 if none has.
    ''' </summary>
    Public ReadOnly Property SortedBy() As Integer
        Get
            Return mvarSortetBy
        End Get
    End Property

#Region "IBindingList"
    ''' <summary>
    ''' Raised by the completion overrides below, which cover Add, AddNew, both Remove overloads,
    ''' Clear and the swaps made by Partition.
    ''' </summary>
    Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged

    ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get

    End Property

    ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Appends a default Technik and returns it; the add raises ListChanged (ItemAdded) but not
    ''' RecordsCountChanged.
    ''' </summary>
    Function AddNew() As Object Implements IBindingList.AddNew
        Dim Item As New Technik
        List.Add(Item)
        Return Item
    End Function

    ''' <summary>
    ''' False tells binding clients that IBindingList searching is not offered; the Find(String,
    ''' TechnikListFindBy) overload does the searching instead.
    ''' </summary>
    ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' False tells binding clients that IBindingList sorting is not offered; ordering goes through
    ''' Sort instead.
    ''' </summary>
    ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
        Get
            Return False
        End Get
    End Property

    ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
        Get

        End Get
    End Property

    Sub AddIndex([property] As PropertyDescriptor) Implements IBindingList.AddIndex

    End Sub

    Sub ApplySort([property] As PropertyDescriptor, direction As ListSortDirection) Implements IBindingList.ApplySort

    End Sub

    Function Find([property] As PropertyDescriptor, key As Object) As Integer Implements IBindingList.Find

    End Function

    Sub RemoveIndex([property] As PropertyDescriptor) Implements IBindingList.RemoveIndex

    End Sub

    Sub RemoveSort() Implements IBindingList.RemoveSort

    End Sub

    ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
        Get

        End Get

    End Property
    ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
        Get

        End Get
    End Property

    Protected Overrides Sub OnClearComplete()
        ' Clear is reported as a Reset at index 0, since no single index describes the change.
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.Reset, 0))
    End Sub

    Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub

    Protected Overrides Sub OnSetComplete(index As Integer, oldValue As Object, newValue As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemChanged, index))
    End Sub
#End Region

End Class
