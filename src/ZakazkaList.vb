' Keeps an ordered collection of Zakazka orders on top of CollectionBase and exposes it to data
' binding through IBindingList. Every insert, removal, indexed assignment and clear is reported to
' bound controls as a ListChanged event from the On*Complete hooks at the end, while
' RecordsCountChanged and RecordsSortChanged serve the application's own code. Add can move a new
' order to the front, Sort reorders the list in place with a recursive quicksort on one of four
' fields and remembers that field, and Find does a case-insensitive prefix search. The
' binding-side sort and search members report no support and are left empty.
Imports System.ComponentModel
Public Class ZakazkaList
    Inherits CollectionBase
    Implements IBindingList
    ''' <summary>
    ''' Field of the last Sort, using the codes 0 to 3 of ZakazkaListFindBy; starts at 0 and is read
    ''' back through SortedBy.
    ''' </summary>
    Private mvarSortetBy As Integer
    Sub New()
        mvarSortetBy = 0
    End Sub

    Public Event RecordsCountChanged()
    Public Event RecordsSortChanged()
    ''' <summary>
    ''' With IsNewRecord True the order is appended and then bubbled to index 0 by adjacent swaps,
    ''' so [A, B, C] plus D becomes [D, A, B, C]. Each swap writes through List.Item, so bound
    ''' controls see ItemAdded followed by ItemChanged for every shifted position.
    ''' RecordsCountChanged is raised only for new records; IsNewRecord is ByRef but never changed.
    ''' </summary>
    Public Sub Add(ByVal oTemp As Zakazka, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oTemp)
        If IsNewRecord Then
            If List.Count > 1 Then
                For i As Integer = List.Count - 1 To 1 Step -1
                    Dim oTemp2 As Object
                    oTemp2 = List.Item(i)
                    List.Item(i) = List.Item(i - 1)
                    List.Item(i - 1) = oTemp2
                Next
            End If
            RaiseEvent RecordsCountChanged()
        End If
    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' An out-of-range index only shows a message; neither branch raises RecordsCountChanged,
        ' unlike removal by object.
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Public Sub Remove(ByRef oTemp As Zakazka)
        ' IndexOf gives -1 when the order is not in the list, and CollectionBase.RemoveAt then
        ' throws ArgumentOutOfRangeException before the event is raised.
        List.RemoveAt(List.IndexOf(oTemp))
        RaiseEvent RecordsCountChanged()
    End Sub

    ''' <summary>
    ''' Default property returning the Company of the first order whose Zakaznik has a numeric ICO
    ''' equal to nICO, or Nothing when none matches; it yields a customer, not an order.
    ''' </summary>
    Default Public ReadOnly Property ItemICO(ByVal nICO As Integer) As Company
        Get
            For Each oTemp As Zakazka In List
                Dim oFirma As Company = oTemp.Zakaznik
                If IsNumeric(oFirma.ICO) AndAlso oFirma.ICO = nICO Then
                    ItemICO = oFirma
                    Exit For
                End If
            Next
        End Get
    End Property

    Public ReadOnly Property Item(ByVal index As Integer) As Zakazka
        Get
            Item = CType(List.Item(index), Zakazka)
        End Get
    End Property

    Public ReadOnly Property NextItem() As Zakazka
        Get
            ' Index 0 is where Add places new records; on an empty list this throws
            ' ArgumentOutOfRangeException.
            NextItem = CType(List.Item(0), Zakazka)
        End Get
    End Property

    Public Enum ZakazkaListFindBy
        ID = 0
        Firma = 1
        Pracovnik = 2
        Pacient = 3
    End Enum
    'SORT fuction
    'Radi podle zvoleneho pole, muze radit vzestupne nebo sestupne
    Public Sub Sort(ByVal FieldName As String)
        ' FieldName is the digit as text, "0" to "3". ID sorts with Desc True and the other three
        ' with Desc False. Any other text sorts nothing and keeps the old SortedBy, yet
        ' RecordsSortChanged is still raised.
        Select Case FieldName
            Case "0"
                QuickSort("ID", 0, List.Count - 1, True)
                mvarSortetBy = 0
            Case "1"
                QuickSort("Firma", 0, List.Count - 1)
                mvarSortetBy = 1
            Case "2"
                QuickSort("Pracovnik", 0, List.Count - 1)
                mvarSortetBy = 2
            Case "3"
                QuickSort("Pacient", 0, List.Count - 1)
                mvarSortetBy = 3
        End Select
        RaiseEvent RecordsSortChanged()
    End Sub

    Private Sub QuickSort(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer, Optional ByVal Desc As Boolean = False)
        ' Empty or one-item ranges (nLower >= nUpper) end the recursion; the pivot at J is already
        ' in its final place, so it is left out of both halves.
        If nLower < nUpper Then
            Dim J As Integer
            J = Me.Partition(FieldName, nLower, nUpper, Desc)
            Me.QuickSort(FieldName, nLower, J - 1, Desc)
            Me.QuickSort(FieldName, J + 1, nUpper, Desc)
        End If
    End Sub

    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer, Optional ByVal Desc As Boolean = False) As Integer
        Dim nIndex As Object        ' Index field value
        Dim I As Integer            ' Index variables Lower bound
        Dim J As Integer            ' Upper bound
        Dim oTemp As Object         ' Swap variable

        I = nLower + 1
        J = nUpper
        ' SELECT CASE je v celém bloku vyhodnoceno pouze jednou !
        Select Case FieldName
            Case "ID"
                nIndex = Me.Item(nLower).ID
            Case "Firma"
                nIndex = Me.Item(nLower).Firma
            Case "Pracovnik"
                nIndex = Me.Item(nLower).TechnikJmeno
            Case "Pacient"
                nIndex = Me.Item(nLower).PacientJmeno
        End Select

        ' Repeat until I and J cross
        While I <= J
            ' Find value for I which is greater than nIndex
            Select Case FieldName
                Case "ID"
                    While (I <= J) AndAlso IIf(Desc, Me.Item(I).ID.CompareTo(nIndex) < 0, Me.Item(I).ID.CompareTo(nIndex) > 0)
                        I = I + 1
                    End While
                Case "Firma"
                    While (I <= J) AndAlso IIf(Desc, Me.Item(I).Firma.CompareTo(nIndex) < 0, Me.Item(I).Firma.CompareTo(nIndex) > 0)
                        I = I + 1
                    End While
                Case "Pracovnik"
                    While (I <= J) AndAlso IIf(Desc, Me.Item(I).TechnikJmeno.CompareTo(nIndex) < 0, Me.Item(I).TechnikJmeno.CompareTo(nIndex) > 0)
                        I = I + 1
                    End While
                Case "Pacient"
                    While (I <= J) AndAlso IIf(Desc, Me.Item(I).PacientJmeno.CompareTo(nIndex) < 0, Me.Item(I).PacientJmeno.CompareTo(nIndex) > 0)
                        I = I + 1
                    End While
            End Select

            ' Find value for J which is less than nIndex
            Select Case FieldName
                Case "ID"
                    ' The item is read before I <= J is checked; J never drops below I - 1, which
                    ' is at least nLower, so the index stays in range. With Desc False, J moves
                    ' past items less than or equal to the pivot.
                    While IIf(Desc, Me.Item(J).ID.CompareTo(nIndex) >= 0, Me.Item(J).ID.CompareTo(nIndex) <= 0) AndAlso (I <= J)
                        J = J - 1
                    End While
                Case "Firma"
                    While IIf(Desc, Me.Item(J).Firma.CompareTo(nIndex) >= 0, Me.Item(J).Firma.CompareTo(nIndex) <= 0) AndAlso (I <= J)
                        J = J - 1
                    End While
                Case "Pracovnik"
                    While IIf(Desc, Me.Item(J).TechnikJmeno.CompareTo(nIndex) >= 0, Me.Item(J).TechnikJmeno.CompareTo(nIndex) <= 0) AndAlso (I <= J)
                        J = J - 1
                    End While
                Case "Pacient"
                    While IIf(Desc, Me.Item(J).PacientJmeno.CompareTo(nIndex) >= 0, Me.Item(J).PacientJmeno.CompareTo(nIndex) <= 0) AndAlso (I <= J)
                        J = J - 1
                    End While
            End Select

            ' if I and J have not crossed swap them
            If I < J Then
                oTemp = Me.Item(I)
                List.Item(I) = Me.Item(J)
                List.Item(J) = oTemp
                I = I + 1
                J = J - 1
            End If
        End While

        ' swap the lower bound with J
        oTemp = Me.Item(nLower)
        List.Item(nLower) = Me.Item(J)
        List.Item(J) = oTemp
        Partition = J
    End Function
    ''' <summary>
    ''' Returns the index of the first order whose chosen field starts with FindText, ignoring case,
    ''' or -1 for empty text or no match; fields shorter than FindText are skipped, so "abc" matches
    ''' "ABCD" but "abcde" does not.
    ''' </summary>
    Public Function Find(ByVal FindText As String, ByVal FindField As ZakazkaListFindBy) As Integer
        Find = -1
        If FindText = "" Then Exit Function

        Dim Zakazka As Zakazka
        For i As Integer = 0 To Me.List.Count - 1
            Zakazka = Item(i)
            If FindField = ZakazkaListFindBy.ID Then                                            ' By ID
                If FindText.Length <= Zakazka.ID.Length Then
                    If Zakazka.ID.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0 Then
                        Return i
                    End If
                End If
            ElseIf FindField = ZakazkaListFindBy.Pracovnik Then                                        ' By JMENO
                If FindText.Length <= Zakazka.TechnikJmeno.Length Then
                    If Zakazka.TechnikJmeno.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0 Then
                        Return i
                    End If
                End If
            ElseIf FindField = ZakazkaListFindBy.Firma Then                                    ' By nazev
                If FindText.Length <= Zakazka.Firma.Length Then
                    If Zakazka.Firma.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0 Then
                        Return i
                    End If
                End If
            ElseIf FindField = ZakazkaListFindBy.Pacient Then
                If FindText.Length <= Zakazka.PacientJmeno.Length Then
                    If Zakazka.PacientJmeno.Substring(0, FindText.Length).ToLower.CompareTo(FindText.ToLower) = 0 Then
                        Return i
                    End If
                End If
            End If
        Next
        Return -1 'Not found
    End Function
    Public ReadOnly Property SortedBy() As Integer
        Get
            Return mvarSortetBy
        End Get
    End Property
    ''' <summary>
    ''' Raised only from the On*Complete overrides below, never directly by Add or Sort.
    ''' </summary>
    Public Event ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged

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
    ''' AddNew appends a blank Zakazka at the end: bound controls get ItemAdded, but it is not moved
    ''' to index 0 and RecordsCountChanged is not raised, unlike Add with IsNewRecord True.
    ''' </summary>
    Public Overloads Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim O As New Zakazka
        List.Add(O)
        Return O
    End Function

    ''' <summary>
    ''' Searching and sorting are reported as unsupported, and IsSorted stays False even after Sort;
    ''' the IBindingList sort and search members below do nothing, Find returns 0, SortDirection
    ''' returns Ascending and SortProperty returns Nothing.
    ''' </summary>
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

    Public Overloads Sub ApplySort(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort

    End Sub

    Public Function Find(ByVal [property] As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find

    End Function

    Public Sub RemoveIndex(ByVal [property] As System.ComponentModel.PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex

    End Sub

    Public Overloads Sub RemoveSort() Implements System.ComponentModel.IBindingList.RemoveSort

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
    ''' Clear maps to a Reset notification, which tells bound controls to reread the whole list.
    ''' </summary>
    Protected Overrides Sub OnClearComplete()
        ' this method is called automatically when collection is cleared
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))
    End Sub

    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        ' this method is called after an object is added to collection
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemAdded, index))
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        ' this method is called after an object is removed
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub

    ''' <summary>
    ''' Fires for every indexed assignment, including the swaps made by Add and Partition.
    ''' </summary>
    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ' this method is called after item is changed
        RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, index))
    End Sub
End Class
