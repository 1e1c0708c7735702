' Holds Faktura objects in a CollectionBase and exposes them to data binding through IBindingList,
' raising ListChanged from the CollectionBase completion hooks on each insert, removal,
' replacement or clear. Add with IsNewRecord set moves the new item to the front and raises
' RecordsCountChanged; Remove(oTmp) also raises it, while Remove(index) and AddNew do not. There
' is no sort routine, so SortedBy reports the initial value of mvarSortetBy.
Imports System.ComponentModel

Public Class FakturaList
    Inherits CollectionBase
    Implements IBindingList
    ''' <summary>
    ''' No member of this file assigns it after its initializer, so SortedBy reports 0.
    ''' </summary>
    Private mvarSortetBy As Integer = 0


    Public Event RecordsCountChanged()


    ''' <summary>
    ''' Existing records are appended at the end; a new record is first appended, then moved to
    ''' index 0 so it appears first.
    ''' </summary>
    Public Sub Add(ByVal oTmp As Faktura, Optional ByRef IsNewRecord As Boolean = False)
        Dim i As Integer
        List.Add(oTmp)

        If IsNewRecord = True Then
            If Me.List.Count > 1 Then
                ' Bubbles the last item down by adjacent swaps, shifting the others one place
                ' right. Example: A,B plus C gives A,B,C; i = 2 swaps to A,C,B, then i = 1 swaps
                ' to C,A,B. Each assignment raises ItemChanged through OnSetComplete, two per
                ' swap.
                For i = Me.List.Count - 1 To 1 Step -1
                    Dim temp As Object = Me.List.Item(i)
                    Me.List.Item(i) = Me.List.Item(i - 1)
                    Me.List.Item(i - 1) = temp
                Next
            End If
            RaiseEvent RecordsCountChanged()
        End If
    End Sub

    ''' <summary>
    ''' An out-of-range index shows a message box instead of throwing; a valid one raises
    ''' ListChanged ItemDeleted but not RecordsCountChanged.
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
    Public Sub Remove(ByRef oTmp As Faktura)
        List.RemoveAt(List.IndexOf(oTmp))
        RaiseEvent RecordsCountChanged()
    End Sub

    ''' <summary>
    ''' Positional default property; the index must be between 0 and Count - 1.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As Faktura
        Get
            Return (CType(List.Item(index), Faktura))
        End Get
    End Property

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
    ''' Appends an empty Faktura at the end for binding, raising ItemAdded but not
    ''' RecordsCountChanged and without the move to the front that Add applies.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim tmp As New Faktura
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
    ''' These hooks run after CollectionBase finishes each change and turn it into the matching
    ''' ListChanged type for bound controls; Reset carries index 0.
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
