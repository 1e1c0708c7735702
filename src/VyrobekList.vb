' Keeps Vyrobek objects in a CollectionBase list exposed to data binding through IBindingList.
' Changes made through List reach the CollectionBase completion overrides at the bottom, which
' raise ListChanged with the change type and index. RecordsCountChanged fires only from Add with
' IsNewRecord True and from Remove by object. Sort supports only Nazev and runs a recursive
' in-place quicksort whose swaps also raise ItemChanged. Find does a case-insensitive prefix
' search on ID or Nazev, and GetIndex finds a position by ID.
Imports System.ComponentModel
Public Class VyrobekList
    Inherits System.Collections.CollectionBase
    Implements IBindingList

    ''' <summary>
    ''' Code of the last sort applied. Only "0" (Nazev) sets it, to 0, which is also its starting
    ''' value, so SortedBy always reads 0.
    ''' </summary>
    Private mvarSortetBy As Integer = 0

    ''' <summary>
    ''' Raised by Add when IsNewRecord is True and by Remove(oMember); Remove(index) and AddNew
    ''' raise only ListChanged.
    ''' </summary>
    Public Event RecordsCountChanged()

    ''' <summary>
    ''' List.Add fires ListChanged (ItemAdded) via OnInsertComplete whatever IsNewRecord is; True
    ''' additionally raises RecordsCountChanged.
    ''' </summary>
    Public Sub Add(ByVal oMember As Vyrobek, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oMember)
        If (IsNewRecord) Then
            RaiseEvent RecordsCountChanged()
        End If
    End Sub

    ''' <summary>
    ''' An index below 0 or at least Count produces a message box and no change; an in-range one
    ''' removes the item and raises ItemDeleted without RecordsCountChanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        ' Check to see if there is a record at the supplied index.
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Public Sub Remove(ByRef oMember As Vyrobek)
        ' Removes at the first position IndexOf gives for oMember, and RecordsCountChanged follows
        ' the ItemDeleted notification.
        List.RemoveAt(List.IndexOf(oMember))
        RaiseEvent RecordsCountChanged()
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Vyrobek
        Get
            Return CType(List.Item(index), Vyrobek)
        End Get
    End Property

    ''' <summary>
    ''' Returns the position of the first item whose ID equals oVyrobek.ID. With no match, or an
    ''' empty list, the loop runs out and the value returned is Count.
    ''' </summary>
    Public Function GetIndex(ByRef oVyrobek As Vyrobek) As Integer
        Dim iIndex As Integer = 0
        Dim oCurrentObject As Vyrobek

        For Each oCurrentObject In List
            If (oCurrentObject.ID = oVyrobek.ID) Then
                Exit For
            End If
            iIndex += 1
        Next
        Return iIndex
    End Function

    ''' <summary>
    ''' FieldName is a digit passed as a string. "0" sorts by Nazev. Vyrobek has no ICO, Kontakt,
    ''' Ulice or Obec, so "1" to "4", like any other value, change neither the order nor SortedBy.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)

        ' Sorting covers 0 to Count - 1. For an empty list that range is empty, and QuickSort
        ' returns at once.
        Select Case FieldName
            Case "0"
                QuickSort("Nazev", 0, List.Count - 1)
                mvarSortetBy = 0
            Case "1"
            Case "2"
            Case "3"
            Case "4"
        End Select
    End Sub

    ''' <summary>
    ''' Sorts the inclusive range by placing one pivot with Partition, then recursing on each side
    ''' of it. A range with fewer than two items is already sorted.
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
    ''' The pivot is the first element's Nazev. Afterwards, elements before the returned index
    ''' compare &lt;= pivot and those after compare &gt; pivot, using culture-sensitive
    ''' String.CompareTo. Example on names [C,A,D,B]: D and B are swapped to give
    ''' [C,A,B,D], then the pivot moves to index 2, giving [B,A,C,D] and returning 2.
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        'Partition List
        Dim Pivot As Object
        Dim nLeft As Integer
        Dim nRight As Integer
        Dim Temp As Object

        nLeft = nLower + 1

        Select Case FieldName
            Case "Nazev"
                Pivot = Item(nLower).Nazev
        End Select
        nRight = nUpper


        ' Both inner scans stop when the indexes cross. Otherwise the left scan stops at the first
        ' Nazev above the pivot and the right scan at the first at or below it.
        While (nLeft <= nRight)
            While (nLeft <= nRight)
                Select Case FieldName
                    Case "Nazev"
                        If (Item(nLeft).Nazev.CompareTo(Pivot) > 0) Then Exit While
                End Select
                nLeft = nLeft + 1
            End While
            While (nLeft <= nRight)
                Select Case FieldName
                    Case "Nazev"
                        If (Item(nRight).Nazev.CompareTo(Pivot) <= 0) Then Exit While
                End Select
                nRight = nRight - 1
            End While

            ' A swap happens only when both scans stopped before crossing; each List assignment
            ' raises ItemChanged through OnSetComplete.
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
    Public ReadOnly Property SortedBy() As Integer
        Get
            Return mvarSortetBy
        End Get
    End Property
    ''' <summary>
    ''' Find checks only for ID; every other value, including Nazev, searches Nazev.
    ''' </summary>
    Public Enum VyrobekListFindBy
        ID = 0
        Nazev = 1
    End Enum
    ''' <summary>
    ''' Walks the list in its current order and returns the first index whose ID or Nazev begins
    ''' with FindText, comparing lowercased copies so case is ignored. For example, "pa" matches a
    ''' Nazev of "Panel". Empty or Nothing text, or no match, gives -1.
    ''' </summary>
    Public Function Find(ByVal FindText As String, ByVal FindField As VyrobekListFindBy) As Integer
        Dim i As Integer = -1
        If (FindText = "") Then Return i


        For i = 0 To List.Count - 1
            Dim oTemp As Vyrobek
            oTemp = Item(i)
            If (FindField = VyrobekListFindBy.ID) Then
                If (FindText.Length <= oTemp.ID.Length) Then
                    If (oTemp.ID.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0) Then
                        Return i
                    End If
                End If
            Else
                ' Skipping names shorter than FindText rules out a prefix match and keeps
                ' Substring within the string.
                If (FindText.Length <= oTemp.Nazev.Length) Then
                    If (oTemp.Nazev.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0) Then
                        Return i
                    End If
                End If
            End If
        Next
        Return -1
    End Function

#Region "IBindingList"
    ''' <summary>
    ''' Raised only from the completion overrides at the end of the class, so Clear, adds, removals
    ''' and sort swaps all reach bound controls.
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
    ''' Appends a new default Vyrobek and returns it to the binding client; only ListChanged
    ''' (ItemAdded) is raised.
    ''' </summary>
    Function AddNew() As Object Implements IBindingList.AddNew
        Dim Item As New Vyrobek
        List.Add(Item)
        Return Item
    End Function

    ''' <summary>
    ''' False tells binding clients that IBindingList searching is not offered; the Find(String,
    ''' VyrobekListFindBy) overload searches instead.
    ''' </summary>
    ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' False tells binding clients that IBindingList sorting is not offered; Sort orders the list
    ''' instead.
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
        ' Clear is reported as a Reset at index 0, so bound controls reload everything.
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
