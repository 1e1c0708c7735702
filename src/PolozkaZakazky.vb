''' <summary>
''' Holds one item record with a product ID, unit price, quantity, unit, description and product
''' name, plus three flags for a pending edit, insert and delete. Edit saves the current values so
''' that Cancel can restore them, and AddNew and Delete only set flags. Update then sends the
''' flagged changes to DB_PolozkaZakazky and adds the item to, or removes it from, the
''' PolozkaZakazkyList it belongs to. Parent must be assigned before Update runs an insert or a
''' delete, because both steps call it.
''' </summary>
Public Class PolozkaZakazky

    Private mvarID As String
    Private mvarZakazkaID As String
    Private mvarVyrobekID As String
    Private mvarCenaMJ As Double
    Private mvarPocetMJ As Double
    Private mvarMJ As String
    Private mvarDescription As String
    Private mvarNazev_vyrobku As String
    Private old_mvarVyrobekID As String
    Private old_mvarCenaMJ As Double
    Private old_mvarPocetMJ As Double
    Private old_mvarMJ As String
    Private old_mvarDescription As String
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    ''' <summary>
    ''' The owning list can be set only once through Parent. Update adds the item to this list after
    ''' a successful insert and removes it after a successful delete.
    ''' </summary>
    Private mvarParent As PolozkaZakazkyList

    ''' <summary>
    ''' The property is typed Object but is stored in a String field. Update assigns the value
    ''' returned by Insert and compares it with 0, so the comparison relies on late-bound
    ''' conversion.
    ''' </summary>
    Public Property [id]() As Object
        Get
            [id] = mvarID
        End Get
        Set(ByVal vdata As Object)
            mvarID = vdata
        End Set
    End Property


    Public Property Parent() As PolozkaZakazkyList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal val As PolozkaZakazkyList)
            ' The first assignment always succeeds, even with Nothing, and assigning Nothing
            ' leaves the next assignment open. Any later assignment raises, even one that passes
            ' the same list.
            If mvarParent Is Nothing Then
                'znamená to, že se jedná o pokus
                'o první přiřazení vlastníka
                mvarParent = val
            Else
                'vlastníka faktury nelze změnit
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            ' A pending delete on its own does not make the item Dirty here, because only the edit
            ' and insert flags are checked.
            Dirty = mvarIsEdit Or mvarIsNew
        End Get
    End Property

    Public Property IsEdit() As Boolean
        Get
            IsEdit = mvarIsEdit
        End Get
        Set(ByVal bData As Boolean)
            mvarIsEdit = bData
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal bData As Boolean)
            mvarIsNew = bData
        End Set
    End Property
    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal bData As Boolean)
            mvarIsDeleted = bData
        End Set
    End Property

    ''' <summary>
    ''' Calling Edit a second time overwrites the snapshot, so Cancel restores the values from the
    ''' latest call. The snapshot leaves out id, ZakazkaID and Nazev_vyrobku, so Cancel never
    ''' restores those three.
    ''' </summary>
    Public Sub Edit()

        old_mvarCenaMJ = CenaMJ
        old_mvarDescription = Description
        old_mvarMJ = MJ
        old_mvarPocetMJ = PocetMJ
        old_mvarVyrobekID = mvarVyrobekID

        mvarIsEdit = True
    End Sub
    Public Sub Delete()
        mvarIsDeleted = True
    End Sub
    Public Sub Cancel()

        ' Cancel clears the pending delete, edit and insert. It restores values only when Edit was
        ' called before.
        mvarIsDeleted = False

        'vrátím vlastnosti do stavu na začátku editace
        If mvarIsEdit = True Then

            CenaMJ = old_mvarCenaMJ
            Description = old_mvarDescription
            MJ = old_mvarMJ
            PocetMJ = old_mvarPocetMJ
            mvarVyrobekID = old_mvarVyrobekID
            mvarIsEdit = False

        End If

        ' An item that was added with AddNew and then cancelled is no longer inserted by Update.
        mvarIsNew = False
    End Sub
    Public Sub AddNew()
        mvarIsNew = True
    End Sub
    Public Property CenaMJ() As Double
        Get
            CenaMJ = mvarCenaMJ
        End Get
        Set(ByVal Value As Double)
            mvarCenaMJ = Value
        End Set
    End Property
    Public Property PocetMJ() As Double
        Get
            PocetMJ = mvarPocetMJ
        End Get
        Set(ByVal Value As Double)
            mvarPocetMJ = Value
        End Set
    End Property
    Public ReadOnly Property Cena() As Double
        Get
            ' The price is recalculated on every read and is never stored. For example, PocetMJ 3
            ' and CenaMJ 12.5 give 37.5.
            Cena = Me.mvarPocetMJ * mvarCenaMJ
        End Get
    End Property
    Public Property MJ() As String
        Get
            MJ = mvarMJ
        End Get
        Set(ByVal Value As String)
            mvarMJ = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Description = mvarDescription
        End Get
        Set(ByVal Value As String)
            mvarDescription = Value
        End Set
    End Property
    Public Property Nazev_vyrobku() As String
        Get
            Nazev_vyrobku = mvarNazev_vyrobku
        End Get
        Set(ByVal Value As String)
            mvarNazev_vyrobku = Value
        End Set
    End Property

    Public Property Vyrobek() As Vyrobek
        Get
            ' Each read creates a new VyrobekEng and looks the product up by the stored ID, so the
            ' result is not cached. The setter keeps only v.ID, and passing Nothing raises a
            ' NullReferenceException.
            Dim e As New VyrobekEng
            Vyrobek = e.GetVyrobekByID(mvarVyrobekID)
        End Get
        Set(ByVal v As Vyrobek)
            mvarVyrobekID = v.ID
        End Set
    End Property

    Public Property VyrobekID() As String
        Get
            VyrobekID = mvarVyrobekID
        End Get
        Set(ByVal Value As String)
            mvarVyrobekID = Value
        End Set
    End Property

    Public Property ZakazkaID() As String
        Get
            ZakazkaID = mvarZakazkaID
        End Get
        Set(ByVal Value As String)
            mvarZakazkaID = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs edit, insert and delete in that order, so an item that is both new and deleted is
    ''' inserted and then removed in one call. A failed step shows a message and leaves its flag
    ''' set, and the result is False while any flag is left.
    ''' </summary>
    Public Function Update() As Boolean

        Dim o As New DB_PolozkaZakazky


        If Me.IsEdit Then


            If o.Update(Me.id, Me.ZakazkaID, Me.VyrobekID, Nazev_vyrobku, Me.CenaMJ, Me.PocetMJ, mvarDescription) Then
                Me.IsEdit = False
            Else
                MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
            End If
        End If

        If Me.IsNew Then

            ' Insert returns the new id. A negative value, such as -1, leaves IsNew set, keeps the
            ' item out of Parent and shows the message.
            Me.id = o.Insert(Me.ZakazkaID, Me.VyrobekID, Nazev_vyrobku, Me.CenaMJ, Me.PocetMJ, mvarDescription)

            If Me.id() < 0 Then
                MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
            Else
                ' At this point the row is already inserted, so Parent must be set or this line
                ' throws.
                Me.Parent.Add(Me, True)
                Me.IsNew = False
            End If

        End If

        If Me.IsDeleted Then
            ' The Catch only rethrows, so an exception from Delete passes to the caller with
            ' IsDeleted still set.
            Try
                If Not (o.Delete(Me.id)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                Else
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False

                End If
            Catch ex As Exception
                Throw
            End Try
        End If

        Return Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function

    ''' <summary>
    ''' Load always returns True and reads nothing.
    ''' </summary>
    Public Function Load() As Boolean

        Load = False


        Load = True

    End Function

    ''' <summary>
    ''' No value is assigned, so the function returns the default False.
    ''' </summary>
    Public Function Unload() As Boolean
        'unload bez jakéhokoli dopadu
    End Function


End Class
