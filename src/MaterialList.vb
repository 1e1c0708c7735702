' Holds Material objects in a CollectionBase and exposes them to data binding through
' IBindingList, raising ListChanged from the CollectionBase completion hooks on each insert,
' removal, replacement or clear. RecordsCountChanged is raised only by Add with IsNewRecord set
' and by Remove(oMember). Sort accepts the same codes as the other lists but sorts only by Nazev,
' through a QuickSort/Partition pair that swaps items in place. mvarSortetBy records the code for
' SortedBy.
Imports System.Collections
Imports System.ComponentModel

Public Class MaterialList
    Inherits CollectionBase
    Implements IBindingList
    Private mvarSortetBy As Integer = 0


    Public Event RecordsCountChanged()


    ''' <summary>
    ''' Appends at the end, raising ItemAdded; RecordsCountChanged follows only when IsNewRecord is
    ''' True.
    ''' </summary>
    Public Sub Add(ByVal oMember As Material, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oMember)

        If IsNewRecord = True Then RaiseEvent RecordsCountChanged()
    End Sub

    ''' <summary>
    ''' An out-of-range index shows a message box instead of throwing; a valid one raises
    ''' ItemDeleted but not RecordsCountChanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    ''' <summary>
    ''' The item must be in the list, since IndexOf gives -1 for a missing one and RemoveAt(-1)
    ''' throws.
    ''' </summary>
    Public Sub Remove(ByRef oMember As Material)
        List.RemoveAt(List.IndexOf(oMember))
        RaiseEvent RecordsCountChanged()
    End Sub


    ''' <summary>
    ''' Positional default property; the index must be between 0 and Count - 1.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As Material
        Get
            Return (CType(List.Item(index), Material))
        End Get
    End Property

    ''' <summary>
    ''' Only "0" sorts, ascending by Nazev; for an empty list nUpper is -1 and QuickSort returns at
    ''' once.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)
        Select Case FieldName
            Case "0"
                Me.QuickSort("Nazev", 0, List.Count - 1)
                mvarSortetBy = 0
            ' Material has no ICO, Kontakt, Ulice or Obec, so "1" to "4" change neither the order
            ' nor SortedBy.
            Case "1"
            Case "2"
            Case "3"
            Case "4"

        End Select
    End Sub

    ''' <summary>
    ''' Recursive quicksort over nLower..nUpper inclusive; the pivot index from Partition is final
    ''' and is excluded from both halves.
    ''' </summary>
    Private Sub QuickSort(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer)
        Dim nPivot As Integer
        If nLower < nUpper Then
            nPivot = Partition(FieldName, nLower, nUpper)
            QuickSort(FieldName, nLower, nPivot - 1)
            QuickSort(FieldName, nPivot + 1, nUpper)
        End If
    End Sub


    ''' <summary>
    ''' Same first-item-pivot scheme as the other lists: items not above the pivot go left, larger
    ''' ones right, and the pivot's final index is returned. Example with "B","C","A": nLeft stops
    ''' at "C" (1), nRight at "A" (2), they swap to "B","A","C", the pointers cross, and the pivot
    ''' swaps with index 1 giving "A","B","C".
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        'Get Partitioning Element
        Dim Pivot As Object
        Dim nLeft As Integer = nLower + 1
        Dim nRight As Integer = nUpper
        Dim Temp As Object
        ' FieldName must be "Nazev", the only name Sort passes; otherwise the scans compare
        ' nothing and the order is undefined.
        Select Case FieldName
            Case "Nazev"
                Pivot = Me.Item(nLower).Nazev
        End Select

        While nLeft <= nRight
            ' Exit While here leaves this scan loop, not the Select, because Select is not a loop;
            ' the scan stops at the first Nazev above the pivot. Nazev must not be Nothing on any
            ' item.
            While nLeft <= nRight
                Select Case FieldName
                    Case "Nazev"
                        If CType(Me.Item(nLeft).Nazev, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) > 0 Then Exit While
                End Select
                nLeft += 1
            End While
            ' Moves left past items above the pivot and stops at the first one not above it, the
            ' counterpart of the left scan.
            While nLeft <= nRight
                Select Case FieldName
                    Case "Nazev"
                        If CType(Me.Item(nRight).Nazev, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) <= 0 Then Exit While
                End Select
                nRight -= 1
            End While
            ' Each assignment through List raises ItemChanged via OnSetComplete, so a swap
            ' produces two notifications.
            If nLeft < nRight Then
                Temp = Me.Item(nLeft)
                List(nLeft) = Me.Item(nRight)
                List(nRight) = Temp
                nLeft += 1
                nRight -= 1
            End If
        End While
        ' nRight now marks the last item not above the pivot, so putting the pivot there completes
        ' the partition.
        Temp = Me.Item(nLower)
        List(nLower) = Me.Item(nRight)
        List(nRight) = Temp
        Return nRight
    End Function

    ReadOnly Property SortedBy As Integer
        Get
            Return mvarSortetBy
        End Get
    End Property

#Region "IBindingList"

    Public Event ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged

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
    ''' Appends an empty Material for binding, raising ItemAdded but not RecordsCountChanged.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim tmp As New Material
        List.Add(tmp)
        Return tmp
    End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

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

    ''' <summary>
    ''' These hooks run after CollectionBase finishes each change and map it to the matching
    ''' ListChanged type; Reset carries index 0.
    ''' </summary>
    Protected Overloads Overrides Sub OnClearComplete()
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.Reset, 0))
    End Sub

    Protected Overloads Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemAdded, index))
    End Sub

    Protected Overloads Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemDeleted, index))
    End Sub

    Protected Overloads Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemChanged, index))
    End Sub

#End Region

End Class
