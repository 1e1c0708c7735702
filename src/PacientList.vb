''' <summary>
''' Holds Pacient objects in a data-bindable list, so a grid can show them and follow each change.
''' Adds, removals, replacements and clears all go through CollectionBase's List, and its completion
''' hooks at the end raise ListChanged with the matching change type and index. A separate
''' RecordsCountChanged event fires only from Add with IsNewRecord set and from Remove by object, so
''' callers who need it must use those paths. Sort runs an in-place quicksort on one chosen field
''' and records the key in SortedBy. Find and GetIndex do linear scans, by RC or Prijmeni prefix and
''' by RC value.
''' </summary>
Public Class PacientList
    Inherits System.Collections.CollectionBase
    Implements System.ComponentModel.IBindingList
    ''' <summary>
    ''' Nothing assigned to an Integer yields 0, so SortedBy reports 0 before any sort, the same
    ''' value Sort stores after sorting by key "0".
    ''' </summary>
    Private mvarSortetBy As Integer = Nothing 'not sortet

    ''' <summary>
    ''' Raised only by Add with IsNewRecord True and by Remove(oMember); Remove by index and AddNew
    ''' do not raise it, though ListChanged still fires for them.
    ''' </summary>
    Public Event RecordsCountChanged()
    ''' <summary>
    ''' Selects the field Find matches against; any value other than RC searches Prijmeni.
    ''' </summary>
    Public Enum PacientListFindBy

        RC
        Prijmeni
    End Enum

    ''' <summary>
    ''' IsNewRecord only decides whether RecordsCountChanged fires; the item is appended in every
    ''' case, and OnInsertComplete raises ListChanged ItemAdded either way.
    ''' </summary>
    Public Sub Add(ByVal oPacient As Laborator.Pacient, Optional ByRef IsNewRecord As Boolean = False)
        List.Add(oPacient)

        If IsNewRecord = True Then
            RaiseEvent RecordsCountChanged()
        End If

    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' An out-of-range index shows a message box and removes nothing, so no event is raised;
        ' valid removals raise ListChanged ItemDeleted but not RecordsCountChanged.
        If index > Count - 1 Or index < 0 Then
            MsgBox("Index not valid!")
        Else
            List.RemoveAt(index)
        End If
    End Sub


    Public Sub Remove(ByRef oMember As Laborator.Pacient)
        ' If oMember is not in the list, IndexOf returns -1 and RemoveAt throws
        ' ArgumentOutOfRangeException before the event below is raised.
        List.RemoveAt(List.IndexOf(oMember))
        RaiseEvent RecordsCountChanged()
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Laborator.Pacient
        Get
            Return CType(List(index), Laborator.Pacient)
        End Get
    End Property

    ''' <summary>
    ''' Matches by RC value with =, not by reference, and returns the first matching position. When
    ''' nothing matches, the loop runs to the end and returns Count, not -1: three members with no
    ''' match give 3 and an empty list gives 0, so callers must compare the result with Count.
    ''' </summary>
    Public Function GetIndex(ByRef oPacient As Laborator.Pacient) As Integer
        Dim objMember As Laborator.Pacient
        Dim i As Integer = 0
        For Each objMember In List
            If objMember.RC = oPacient.RC Then
                Exit For
            End If
            i = i + 1
        Next
        Return i
    End Function

    ''' <summary>
    ''' Keys "0", "1", "3" and "4" pick RC, Prijmeni, Ulice and Mesto. Pacient has no Kontakt, so
    ''' "2", like any other key, leaves both the order and SortedBy unchanged, and an empty or
    ''' one-element list is left as is. Each swap writes through List, so bound grids receive
    ''' ItemChanged events while the sort runs.
    ''' </summary>
    Public Sub Sort(ByVal FieldName As String)
        ' Each QuickSort call covers the range 0 to Count-1; for an empty list the upper bound is
        ' -1, and QuickSort's nLower < nUpper test turns that into no work.
        Select Case FieldName
            Case "0"
                QuickSort("RC", 0, List.Count - 1)
                mvarSortetBy = 0
            Case "1"
                QuickSort("Prijmeni", 0, List.Count - 1)
                mvarSortetBy = 1
            Case "2"
            Case "3"
                QuickSort("Ulice", 0, List.Count - 1)
                mvarSortetBy = 3
            Case "4"
                QuickSort("Obec", 0, List.Count - 1)
                mvarSortetBy = 4
        End Select
    End Sub

    ''' <summary>
    ''' Returns the index of the first member whose RC or Prijmeni starts with FindText, ignoring
    ''' case through ToLower on both sides; an empty FindText returns -1 at once. Example: FindText
    ''' "NOV" against Prijmeni values "Bily", "Novak" yields 1.
    ''' </summary>
    Public Function Find(ByVal FindText As String, ByVal FindField As PacientListFindBy) As Integer
        Dim i As Integer = -1 'Not found

        If FindText = "" Then Return i

        Dim currentRow As Laborator.Pacient
        Dim nLength As Integer
        For i = 0 To List.Count - 1
            currentRow = Me.Item(i)
            Select Case FindField
                Case PacientListFindBy.RC
                    ' The length check keeps Substring from throwing when the field is shorter
                    ' than the search text; such rows are just skipped.
                    If FindText.Length <= currentRow.RC.Length Then
                        nLength = FindText.Length
                        If currentRow.RC.Substring(0, nLength).ToLower.CompareTo(FindText.ToLower) = 0 Then
                            Return i
                        End If
                    End If
                Case Else
                    If FindText.Length <= currentRow.Prijmeni.Length Then
                        nLength = FindText.Length
                        If currentRow.Prijmeni.Substring(0, nLength).ToLower.CompareTo(FindText.ToLower) = 0 Then
                            Return i
                        End If
                    End If
            End Select
        Next
        ' Reached only when no row matched the prefix.
        Return -1
    End Function

    ''' <summary>
    ''' Recurses on both sides of the pivot position Partition returns, leaving the pivot fixed. An
    ''' already ordered range splits into an empty part and n-1 elements at each level, so the
    ''' recursion depth then equals the element count.
    ''' </summary>
    Private Sub QuickSort(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer)
        If nLower < nUpper Then
            Dim mid As Integer = Partition(FieldName, nLower, nUpper)
            QuickSort(FieldName, nLower, mid - 1)
            QuickSort(FieldName, mid + 1, nUpper)
        End If
    End Sub
    ''' <summary>
    ''' Takes the element at nLower as pivot. i moves right past values not greater than it and j
    ''' moves left past greater ones, and misplaced pairs are swapped. Afterwards nLower..j-1 hold
    ''' values not greater than the pivot and j+1..nUpper greater ones, and the pivot is swapped
    ''' into j. Example with RC "5","8","2","9","1": "8" and "1" swap, the scans cross at i=3, j=2,
    ''' and the pivot goes to 2, giving "2","1","5","9","8" and a result of 2.
    ''' </summary>
    Private Function Partition(ByVal FieldName As String, ByVal nLower As Integer, ByVal nUpper As Integer) As Integer
        Dim i As Integer = nLower + 1, j As Integer
        Dim x As Object
        Dim temp As Object
        Select Case FieldName
            Case "RC"
                x = Me.Item(nLower).RC
            Case "Prijmeni"
                x = Me.Item(nLower).Prijmeni
            Case "Ulice"
                x = Me.Item(nLower).Ulice
            Case "Obec"
                x = Me.Item(nLower).Mesto
        End Select
        j = nUpper
        While i <= j
            While i <= j
                Select Case FieldName
                    Case "RC"
                        ' Stops at the first element greater than the pivot; elements equal to the
                        ' pivot stay on the low side.
                        If Me.Item(i).RC.CompareTo(x) > 0 Then Exit While
                    Case "Prijmeni"
                        If Me.Item(i).Prijmeni.CompareTo(x) > 0 Then Exit While
                    Case "Ulice"
                        ' For Ulice and Obec, Nothing and DBNull rank below any value. A null
                        ' element never stops this scan, and a non-null element stops it when the
                        ' pivot is null, so nulls gather at the start of the sorted list.
                        If Not IsDBNull(Me.Item(i).Ulice) And Me.Item(i).Ulice IsNot Nothing Then
                            If IsDBNull(x) Or x Is Nothing Then
                                Exit While
                            Else
                                If Me.Item(i).Ulice.CompareTo(x) > 0 Then Exit While
                            End If
                        End If
                    Case "Obec"
                        If Not IsDBNull(Me.Item(i).Mesto) And Me.Item(i).Mesto IsNot Nothing Then
                            If IsDBNull(x) Or x Is Nothing Then
                                Exit While
                            Else
                                If Me.Item(i).Mesto.CompareTo(x) > 0 Then Exit While
                            End If
                        End If
                End Select
                i += 1

            End While
            While i <= j
                Select Case FieldName
                    Case "RC"
                        If Me.Item(j).RC.CompareTo(x) <= 0 Then Exit While
                    Case "Prijmeni"
                        If Me.Item(j).Prijmeni.CompareTo(x) <= 0 Then Exit While
                    Case "Ulice"
                        ' Mirrors the left scan: a null element always stops here as not greater
                        ' than the pivot, and a non-null element passes when the pivot is null,
                        ' which keeps nulls on the low side.
                        If IsDBNull(Me.Item(j).Ulice) Or Me.Item(j).Ulice Is Nothing Then
                            Exit While
                        Else
                            If Not IsDBNull(x) And x IsNot Nothing Then
                                If Me.Item(j).Ulice.CompareTo(x) <= 0 Then Exit While
                            End If

                        End If

                    Case "Obec"
                        If IsDBNull(Me.Item(j).Mesto) Or Me.Item(j).Mesto Is Nothing Then
                            Exit While
                        Else
                            If Not IsDBNull(x) And x IsNot Nothing Then
                                If Me.Item(j).Mesto.CompareTo(x) <= 0 Then Exit While
                            End If

                        End If
                End Select
                j -= 1

            End While

            ' Swaps only when both scans stopped on a misplaced pair; once they cross, j marks the
            ' last slot of the low side.
            If (i < j) Then
                temp = Me.Item(i)
                List(i) = Me.Item(j)
                List(j) = temp
                i += 1
                j -= 1
            End If
        End While
        ' Puts the pivot at j; when every other element was greater, j is still nLower and the
        ' pivot swaps with itself.
        temp = Me.Item(nLower)
        List(nLower) = Me.Item(j)
        List(j) = temp
        Return j
    End Function

    ''' <summary>
    ''' Reports the last key Sort applied; later adds, removals or edits do not reset it, so the
    ''' list may no longer be in that order.
    ''' </summary>
    Public ReadOnly Property SortedBy() As Integer
        Get
            Return (mvarSortetBy)
        End Get
    End Property

    Public Event ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Implements System.ComponentModel.IBindingList.ListChanged

    ''' <summary>
    ''' True because the On...Complete overrides below raise ListChanged for each add, remove, set
    ''' and clear made through List.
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
    ''' Appends a blank Pacient for a grid's new row; OnInsertComplete raises ItemAdded, but
    ''' RecordsCountChanged does not fire.
    ''' </summary>
    Public Function AddNew() As Object Implements System.ComponentModel.IBindingList.AddNew
        Dim oNew As New Laborator.Pacient
        List.Add(oNew)
        Return oNew
    End Function

    Public ReadOnly Property SupportsSearching() As Boolean Implements System.ComponentModel.IBindingList.SupportsSearching
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' False tells data-binding consumers not to request sorting through this interface; ordering
    ''' is available only through Sort(String).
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
        ' CollectionBase calls this after Clear; Reset with index 0 tells bound controls to reread
        ' the whole list.
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, 0))
    End Sub

    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        ' Called after each List.Add or Insert, with the new element's position as the index.
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemAdded, index))
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemDeleted, index))
    End Sub

    Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        ' Called after each indexed assignment to List, including every write Partition makes.
        RaiseEvent ListChanged(Me, New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, index))
    End Sub
End Class
