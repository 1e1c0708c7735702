' Keeps the loaded C_PageLabels layouts in a list that data-bound controls can show through
' IBindingList. Add attaches the list as each record's Parent; records later call back into it for
' the Page_ID uniqueness check before an insert and for Remove after a stored delete. Update saves
' every dirty record. RecordsCountChanged reports new or deleted records, while ListChanged comes
' from the CollectionBase completion hooks and reports each insert, removal, replacement and clear
' by index.
Imports System.ComponentModel
Public Class C_SeznamPagesLabels
    Inherits CollectionBase
    Implements IBindingList
    Event RecordsCountChanged()
    Private mvarPage As C_PageLabels
    Public Property PageLabels() As C_PageLabels
        Get
            PageLabels = mvarPage
        End Get
        Set(ByVal value As C_PageLabels)
            mvarPage = value
        End Set
    End Property
    ''' <summary>
    ''' C_PageLabels.Parent raises an error on a second assignment, so it is set only while still
    ''' Nothing; records loaded by C_PageLabelsEng arrive with Parent already set. Every record is
    ''' added, but only one flagged new raises RecordsCountChanged.
    ''' </summary>
    Public Sub Add(ByVal oPage As C_PageLabels)
        If oPage.Parent Is Nothing Then
            oPage.Parent = Me
        End If
        If oPage.IsNew = True Then
            List.Add(oPage)
            RaiseEvent RecordsCountChanged()
        Else
            List.Add(oPage)
        End If
    End Sub
    ''' <summary>
    ''' Out-of-range indexes, below 0 or at Count and above, produce a message box and no change
    ''' instead of an exception.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub
    ''' <summary>
    ''' Issues DeletePage for the record's Page_ID, then removes the object; an object not in the
    ''' list gives IndexOf -1, and RemoveAt throws once the delete has been sent.
    ''' C_PageLabels.Update calls this while IsDeleted is still True, so RecordsCountChanged fires
    ''' on that path.
    ''' </summary>
    Public Sub Remove(ByRef oTemp As C_PageLabels)
        Dim oDBPagesLabel As New DBPagesLabel
        oDBPagesLabel.DeletePage(oTemp.Page_ID)
        RemoveAt(List.IndexOf(oTemp))
        If oTemp.IsDeleted Then RaiseEvent RecordsCountChanged()
    End Sub
    ''' <summary>
    ''' Used by C_PageLabels.Update before an insert. The reference check lets a record already in
    ''' the list pass as long as no other record shares its Page_ID; for example, with X and Y
    ''' listed, changing X's Page_ID to Y's value makes X test False.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_PageLabels) As Boolean
        Dim tmp As C_PageLabels
        For Each tmp In List
            If (Not (tmp Is tmpTested)) Then
                If tmp.Page_ID = tmpTested.Page_ID Then
                    IsUnique = False
                    Exit Function
                End If
            End If
        Next tmp
        Return (True)
    End Function

    Default Public ReadOnly Property Item(ByVal index As Integer) As C_PageLabels
        Get
            Item = CType(List(index), C_PageLabels)
        End Get
    End Property
    ''' <summary>
    ''' Returns the first record whose Page_ID equals the given text, or Nothing when there is none.
    ''' </summary>
    Public ReadOnly Property ItemName(ByVal index As String) As C_PageLabels
        Get
            Dim tmp As C_PageLabels
            For Each tmp In List
                If tmp.Page_ID = index Then
                    ItemName = tmp
                    Exit Property
                End If
            Next tmp
        End Get
    End Property
    ''' <summary>
    ''' Only dirty records are saved; the result is True whatever each record's Update returns, so
    ''' failures show only through their message boxes or exceptions.
    ''' </summary>
    Public Function Update() As Boolean
        Dim tmp As C_PageLabels
        For Each tmp In InnerList
            If tmp.Dirty Then
                tmp.Update()
            End If
        Next tmp
        Return (True)
    End Function
#Region " IBindingList interface "
    ''' <summary>
    ''' Fired from the On*Complete overrides, so changes made through List, RemoveAt or Clear all
    ''' reach bound controls with the affected index.
    ''' </summary>
    Public Event ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged
    Public ReadOnly Property SupportsChangeNotification() As Boolean Implements System.ComponentModel.IBindingList.SupportsChangeNotification
        Get
            SupportsChangeNotification = True
        End Get
    End Property
    Public ReadOnly Property AllowNew() As Boolean Implements System.ComponentModel.IBindingList.AllowNew
        Get
            AllowNew = True
        End Get
    End Property
    Public ReadOnly Property AllowEdit() As Boolean Implements System.ComponentModel.IBindingList.AllowEdit
        Get
            AllowEdit = True
        End Get
    End Property
    Public ReadOnly Property AllowRemove() As Boolean Implements System.ComponentModel.IBindingList.AllowRemove
        Get
            AllowRemove = True
        End Get
    End Property
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew

    End Function
    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            SupportsSearching = False
        End Get
    End Property
    Public ReadOnly Property SupportsSorting() As Boolean Implements System.ComponentModel.IBindingList.SupportsSorting
        Get
            SupportsSorting = False
        End Get
    End Property
    Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
        Get
            IsSorted = False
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
    ''' After a clear, bound controls get a Reset with index 0 and must reread the whole list.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.Reset, 0))
    End Sub
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemAdded, index))

    End Sub
    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemDeleted, index))

    End Sub
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemChanged, index))
    End Sub
#End Region
End Class
