''' <summary>
''' Holds one material record (ID, Nazev, Cena, MJ) together with three pending-change flags, and
''' Update writes those pending changes to the database through DB_material. Update also keeps the
''' owning MaterialList in step: it adds the record after a successful insert and removes it after a
''' successful delete, so Parent has to be assigned before an insert or delete is flushed. Dirty
''' reports whether any flag is still waiting.
''' </summary>
Public Class Material
    Private mvarID As String
    Private mvarNazev As String
    Private mvarCena As Double
    Private mvarMJ As String

    Private mvarIsNew As Boolean        ' local copy
    Private mvarIsEdit As Boolean       ' local copy
    Private mvarIsDeleted As Boolean    ' local copy
    Private mvarParent As MaterialList    ' local copy

    ' ****************************************
    '  Parent property code
    ' ****************************************
    Public Property Parent() As MaterialList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal vData As MaterialList)
            ' Parent accepts one assignment; once a list is held, any further set raises error
            ' vbObjectError + 32144. Assigning Nothing first leaves the field empty, so a later
            ' set still succeeds.
            If mvarParent Is Nothing Then mvarParent = vData Else Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
        End Set
    End Property
    Public ReadOnly Property Dirty() As Boolean
        Get
            ' True when at least one of the three flags is set; Update returns the inverse of this
            ' same test once it finishes.
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Dirty = True
            Else
                Dirty = False
            End If
        End Get
    End Property
    Public Property IsEdit() As Boolean
        Get
            IsEdit = mvarIsEdit
        End Get
        Set(ByVal value As Boolean)
            mvarIsEdit = value
        End Set
    End Property
    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal value As Boolean)
            mvarIsNew = value
        End Set
    End Property
    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarIsDeleted = value
        End Set
    End Property
    Public Property ID() As String
        Get
            ID = mvarID
        End Get
        Set(ByVal value As String)
            mvarID = value
        End Set
    End Property
    Public Property Nazev() As String
        Get
            Nazev = mvarNazev
        End Get
        Set(ByVal value As String)
            mvarNazev = value
        End Set
    End Property
    Public Property Cena() As Double
        Get
            Cena = mvarCena
        End Get
        Set(ByVal value As Double)
            mvarCena = value
        End Set
    End Property
    Public Property MJ() As String
        Get
            MJ = mvarMJ
        End Get
        Set(ByVal value As String)
            mvarMJ = value
        End Set
    End Property

    Public Overloads Function Update() As Boolean
        Dim oDB As New DB_material

        ' Steps run in the order edit, insert, delete, so one call can apply several. A failed
        ' step shows a message and leaves the flag set, so a later Update tries again, and the
        ' result is False while any flag is left.
        ' Exceptions are rethrown with the flag still set.
        If Me.IsEdit Then
            Try
                If oDB.Update(Me.ID, Me.Cena, Me.MJ, Me.Nazev) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    Me.IsEdit = False
                End If
            Catch
                Throw
            End Try
        End If

        If Me.IsNew Then
            Try
                'vrati ID
                Me.ID = oDB.Insert(Me.Cena, Me.MJ, Me.Nazev)
                ' Insert's return value replaces ID before it is checked, and a negative number
                ' marks failure. Converting it to Double throws if the returned text is not
                ' numeric, and that exception leaves through the Catch below.
                If CType(Me.ID, Double) < 0 Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' Parent must already be set.
                    Me.Parent.Add(Me, True)
                    Me.IsNew = False
                End If
            Catch
                Throw
            End Try
        End If

        If Me.IsDeleted Then
            Try
                If oDB.Delete(Me.ID) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' Delete runs after insert in the same call, so a record flagged both new and
                    ' deleted is inserted, added to Parent, then deleted and removed again.
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                End If
            Catch
                Throw
            End Try
        End If
        ' Example: the edit succeeds and the delete fails, so IsEdit is cleared but IsDeleted
        ' stays True and the result is False.
        Return Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function
End Class
