' Holds Company objects in a CollectionBase and exposes them to data binding through IBindingList,
' raising ListChanged from the CollectionBase completion hooks whenever an item is inserted,
' removed, replaced or the list is cleared. A second event, RecordsCountChanged, is raised only by
' Add with IsNewRecord set and by Remove. Sort picks a field by code and runs an in-place
' QuickSort/Partition pair, recording the code in mvarSortetBy for SortedBy. ItemICO, GetIndex,
' Item and Find give lookups by ICO, by id, by position and by prefix text.
Imports System.Collections
Imports System.ComponentModel

Public Class CompanyList
    Inherits CollectionBase
    Implements IBindingList
    ''' <summary>
    ''' Code of the last field Sort actually sorted by, 0 to 4; it starts at 0 and is left unchanged
    ''' when Sort receives an unknown code.
    ''' </summary>
    Private mvarSortetBy As Integer = 0


    ''' <summary>
    ''' Signals that the number of records changed; unlike ListChanged it is raised only by Add with
    ''' IsNewRecord set to True and by Remove(oFirma), not by AddNew or Clear.
    ''' </summary>
    Public Event RecordsCountChanged()

    ''' <summary>
    ''' Codes that Sort takes. Sort has no code for Prijmeni, so that order stays as it is.
    ''' </summary>
    Enum CompanyListSortedBy
        Nazev = 0
        RodneCislo = 1
        Prijmeni = 5
    End Enum

    ''' <summary>
    ''' Selects which field Find(FindText, FindField) matches against; each member has its own
    ''' branch there.
    ''' </summary>
    Enum CompanyListFindBy
        Nazev
        Prijmeni
        ICO
    End Enum

    ''' <summary>
    ''' Appends to the end, which raises ListChanged ItemAdded through OnInsertComplete;
    ''' RecordsCountChanged follows only when IsNewRecord is True, so loading existing rows can skip
    ''' it.
    ''' </summary>
    Public Sub Add(ByVal oFirma As Company, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oFirma)

        If IsNewRecord = True Then RaiseEvent RecordsCountChanged()
    End Sub

    ''' <summary>
    ''' The item must be in the list, since IndexOf returns -1 for a missing one and RemoveAt(-1)
    ''' throws; ListChanged ItemDeleted is raised before RecordsCountChanged.
    ''' </summary>
    Public Sub Remove(ByRef oFirma As Company)
        List.RemoveAt(List.IndexOf(oFirma))
        RaiseEvent RecordsCountChanged()
    End Sub

    ''' <summary>
    ''' The default property, so Me(x) looks up by ICO rather than by position; it returns the first
    ''' Company whose ICO is numeric and equals nICO, or Nothing when none matches.
    ''' </summary>
    Default Public ReadOnly Property ItemICO(ByVal nICO As Integer) As Company
        Get
            Dim oCompItem As Company

            For Each orecord As Company In List
                ' IsNumeric must stay first: AndAlso then skips the numeric comparison for an ICO
                ' that could not be converted to a number.
                If (IsNumeric(orecord.ICO) AndAlso orecord.ICO = nICO) Then
                    oCompItem = orecord
                    Exit For
                End If
            Next
            Return oCompItem
        End Get
    End Property

    ''' <summary>
    ''' Matches on id, not on reference, so a different Company instance with the same id is found
    ''' too; when nothing matches, the loop runs out and the result equals Count.
    ''' </summary>
    Public Function GetIndex(ByRef oFirma As Company) As Integer
        Dim i As Integer = 0

        For Each Item As Company In List
            If (Item.id = oFirma.id) Then
                Exit For
            End If
            i = i + 1
        Next
        Return i
    End Function

    ''' <summary>
    ''' Positional access, used by Partition and Find; the index must be between 0 and Count - 1.
    ''' </summary>
    Public ReadOnly Property Item(ByVal index As Integer) As Company
        Get
            Return (CType(List.Item(index), Company))
        End Get
    End Property

    ''' <summary>
    ''' Codes "0" to "4" sort ascending by Nazev, ICO, Kontakt, Ulice or Obec and record the code;
    ''' any other string does nothing. An empty list passes nUpper = -1, which QuickSort ignores.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)
        Select Case FieldName
            Case "0"
                Me.QuickSort("Nazev", 0, List.Count - 1)
                mvarSortetBy = 0
            Case "1"
                Me.QuickSort("ICO", 0, List.Count - 1)
                mvarSortetBy = 1
            Case "2"
                Me.QuickSort("Kontakt", 0, List.Count - 1)
                mvarSortetBy = 2
            Case "3"
                Me.QuickSort("Ulice", 0, List.Count - 1)
                mvarSortetBy = 3
            Case "4"
                Me.QuickSort("Obec", 0, List.Count - 1)
                mvarSortetBy = 4

        End Select
    End Sub

    ''' <summary>
    ''' Recursive quicksort over nLower..nUpper inclusive; ranges of zero or one item end the
    ''' recursion, and the pivot index returned by Partition is already final, so it is excluded
    ''' from both halves.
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
    ''' Uses the first item as pivot, scans from both ends and returns the pivot's final index.
    ''' Example on Nazev "C","A","D","B": nLeft passes "A" and stops at "D" (2), nRight stops at "B"
    ''' (3); they swap to "C","A","B","D", pointers cross at 3/2, the pivot swaps with index 2
    ''' giving "B","A","C","D", and 2 is returned.
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        Dim Pivot As Object
        ' The pivot sits at nLower, so scanning starts one past it.
        Dim nLeft As Integer = nLower + 1
        Dim nRight As Integer = nUpper
        Dim Temp As Object
        ' FieldName must be one of the five names Sort passes; any other value leaves Pivot as
        ' Nothing.
        Select Case FieldName
            Case "Nazev"
                Pivot = Me.Item(nLower).Nazev
            Case "ICO"
                Pivot = Me.Item(nLower).ICO
            Case "Kontakt"
                Pivot = Me.Item(nLower).Kontakt
            Case "Ulice"
                Pivot = Me.Item(nLower).Sidlo_firmy_ulice
            Case "Obec"
                Pivot = Me.Item(nLower).Sidlo_firmy_obec

        End Select

        While nLeft <= nRight
            Select Case FieldName
                Case "Nazev"
                    ' Nazev and ICO have no null guard here: a Nothing value cannot be compared,
                    ' so these fields must be set on every item before sorting by them.
                    While ((nLeft <= nRight) AndAlso (CType(Me.Item(nLeft).Nazev, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) <= 0))
                        nLeft += 1
                    End While
                Case "ICO"
                    While ((nLeft <= nRight) AndAlso (CType(Me.Item(nLeft).ICO, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) <= 0))
                        nLeft += 1
                    End While
                Case "Kontakt"
                    ' A DBNull or Nothing field scores 0, so it counts as not above the pivot and
                    ' stays on the left; a real value against a null pivot scores 1, so it counts
                    ' as above. Null values therefore end up at the front.
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nLeft).Kontakt) And Me.Item(nLeft).Kontakt IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nLeft).Kontakt, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) <= 0))
                        nLeft += 1
                    End While
                Case "Ulice"
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nLeft).Sidlo_firmy_ulice) And Me.Item(nLeft).Sidlo_firmy_ulice IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nLeft).Sidlo_firmy_ulice, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) <= 0))
                        nLeft += 1
                    End While
                Case "Obec"
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nLeft).Sidlo_firmy_obec) And Me.Item(nLeft).Sidlo_firmy_obec IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nLeft).Sidlo_firmy_obec, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) <= 0))
                        nLeft += 1
                    End While

            End Select
            ' The right scan moves left past items above the pivot, using the same null scoring as
            ' the left scan.
            Select Case FieldName
                Case "Nazev"
                    While ((nLeft <= nRight) AndAlso (CType(Me.Item(nRight).Nazev, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) > 0))
                        nRight -= 1
                    End While
                Case "ICO"
                    While ((nLeft <= nRight) AndAlso (CType(Me.Item(nRight).ICO, System.IComparable).CompareTo(CType(Pivot, System.IComparable)) > 0))
                        nRight -= 1
                    End While
                Case "Kontakt"
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nRight).Kontakt) And Me.Item(nRight).Kontakt IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nRight).Kontakt, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) > 0))
                        nRight -= 1
                    End While
                Case "Ulice"
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nRight).Sidlo_firmy_ulice) And Me.Item(nRight).Sidlo_firmy_ulice IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nRight).Sidlo_firmy_ulice, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) > 0))
                        nRight -= 1
                    End While
                Case "Obec"
                    While ((nLeft <= nRight) AndAlso (If(Not IsDBNull(Me.Item(nRight).Sidlo_firmy_obec) And Me.Item(nRight).Sidlo_firmy_obec IsNot Nothing, If(IsDBNull(Pivot) = True Or Pivot Is Nothing, 1, CType(Me.Item(nRight).Sidlo_firmy_obec, System.IComparable).CompareTo(CType(Pivot, System.IComparable))), 0) > 0))
                        nRight -= 1
                    End While

            End Select
            ' Each assignment through List goes through OnSetComplete, so every swap raises two
            ' ItemChanged notifications to bound controls.
            If nLeft < nRight Then
                Temp = Me.Item(nLeft)
                List(nLeft) = Me.Item(nRight)
                List(nRight) = Temp
                nLeft += 1
                nRight -= 1

            End If
        End While
        ' nRight now marks the last item not above the pivot; swapping the pivot there leaves
        ' smaller-or-equal items to its left and larger ones to its right.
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
    ''' Appends an empty Company for binding, raising ItemAdded but not RecordsCountChanged.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim tmp As New Company
        List.Add(tmp)
        Return tmp
    End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returning False keeps bound controls from calling ApplySort; ordering is done only through
    ''' Sort(FieldName).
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

    ''' <summary>
    ''' Case-insensitive prefix search returning the index of the first match, or -1. Example:
    ''' FindText "ab" matches a Nazev of "Abcd", since its first two characters lowered are "ab".
    ''' </summary>
    Public Function Find(ByVal FindText As String, ByVal FindField As CompanyListFindBy) As Integer
        Dim oCompItem As Company
        Dim retval As Integer = (-1)

        ' An empty search text would match every item as a prefix, so it returns -1 instead.
        If FindText = "" Then Return retval

        For i As Integer = 0 To List.Count - 1
            oCompItem = Me.Item(i)
            If FindField = CompanyListFindBy.Prijmeni Then
                ' Skips values shorter than the search text, which Substring could not cut; the
                ' field itself must not be Nothing, since Length is read on it.
                If (FindText.Length <= oCompItem.Prijmeni.Length) Then
                    If (oCompItem.Prijmeni.Substring(0, FindText.Length)).ToLower.CompareTo(FindText.ToLower) = 0 Then Return i
                End If
            ElseIf FindField = CompanyListFindBy.Nazev Then
                If (FindText.Length <= oCompItem.Nazev.Length) Then
                    If (oCompItem.Nazev.Substring(0, FindText.Length)).ToLower.CompareTo(FindText.ToLower) = 0 Then Return i
                End If
            ElseIf FindField = CompanyListFindBy.ICO Then
                If (FindText.Length <= oCompItem.ICO.Length) Then
                    If (oCompItem.ICO.Substring(0, FindText.Length)).ToLower.CompareTo(FindText.ToLower) = 0 Then Return i
                End If
            End If
        Next
        Return (-1)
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
    ''' These four hooks run after CollectionBase finishes each change and translate it into the
    ''' matching ListChanged type; Reset carries index 0.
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
