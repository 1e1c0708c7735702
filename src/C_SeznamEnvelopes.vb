' Keeps a bindable in-memory list of C_Envelope objects and exposes them to data-bound controls
' through IBindingList. Items join through Add, which attaches the list as their Parent, and leave
' through Remove, which also deletes the stored record through DBEnvelopes. Update walks the list
' and asks every dirty item to save itself. Two notifications exist: RecordsCountChanged for new
' or deleted records, and ListChanged, raised from the CollectionBase completion hooks for every
' insert, removal, replacement and clear.
Imports System.ComponentModel
Public Class C_SeznamEnvelopes
    Inherits CollectionBase
    Implements IBindingList
    Event RecordsCountChanged()
    Private mvarEnvelope As C_Envelope
    Public Property Envelope() As C_Envelope
        Get
            Envelope = mvarEnvelope
        End Get
        Set(ByVal value As C_Envelope)
            mvarEnvelope = value
        End Set
    End Property
    ''' <summary>
    ''' Parent is assigned only while it is still Nothing, so an item that already has an owner
    ''' keeps it. Both branches add the item; only an item flagged new also raises
    ''' RecordsCountChanged, so loading stored records raises no count events.
    ''' </summary>
    Public Sub Add(ByVal oPage As C_Envelope)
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
    ''' An index outside 0 to Count - 1 shows a message box instead of throwing, and the list stays
    ''' unchanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the stored record by Page_ID first, then removes the object from the list. If the
    ''' object is not in the list, IndexOf gives -1 and RemoveAt throws after the stored record has
    ''' already been deleted. RecordsCountChanged fires only when the object is still flagged
    ''' deleted at this point.
    ''' </summary>
    Public Sub Remove(ByRef oTemp As C_Envelope)
        Dim oDBEnvelopes As New DBEnvelopes
        oDBEnvelopes.DeletePage(oTemp.Page_ID)
        RemoveAt(List.IndexOf(oTemp))
        If oTemp.IsDeleted Then RaiseEvent RecordsCountChanged()
    End Sub
    ''' <summary>
    ''' Compares Page_ID with every other object in the list and skips the tested object by
    ''' reference so that it cannot match itself. Example: with items A and B listed, a new unlisted
    ''' object with Page_ID A gives False, while item A itself tested against the list gives True.
    ''' </summary>
    Public Function IsUnique(ByRef tmpTested As C_Envelope) As Boolean
        Dim tmp As C_Envelope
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

    Default Public ReadOnly Property Item(ByVal index As Integer) As C_Envelope
        Get
            Item = CType(List(index), C_Envelope)
        End Get
    End Property
    ''' <summary>
    ''' Linear search by Page_ID that returns the first match, or Nothing when none matches.
    ''' </summary>
    Public ReadOnly Property ItemName(ByVal index As String) As C_Envelope
        Get
            Dim tmp As C_Envelope
            For Each tmp In List
                If tmp.Page_ID = index Then
                    ItemName = tmp
                    Exit Property
                End If
            Next tmp
        End Get
    End Property
    ''' <summary>
    ''' Saves each dirty item in turn and returns True whatever the individual Update calls report.
    ''' </summary>
    Public Function Update() As Boolean
        Dim tmp As C_Envelope
        For Each tmp In InnerList
            If tmp.Dirty Then
                tmp.Update()
            End If
        Next tmp
        Return (True)
    End Function
#Region " IBindingList interface "
    ''' <summary>
    ''' Raised by the On*Complete overrides below, so every change made through List or RemoveAt
    ''' reaches bound controls with the affected index.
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
    ''' A clear is reported as a full Reset with index 0.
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
