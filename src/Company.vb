''' <summary>
''' Keeps one customer record in string properties, together with flags for changes that are waiting
''' to be saved. Edit copies most fields into the old_ fields, and Cancel copies them back. AddNew,
''' Edit and Delete only set the IsNew, IsEdit and IsDeleted flags. Update then sends the flagged
''' changes through DB_companies and adds the object to, or removes it from, the CompanyList held in
''' Parent. Parent has to be set before an Update that inserts or deletes, because those steps call
''' its Add and Remove methods.
''' </summary>
Public Class Company
    ''' <summary>
    ''' Typed String, but the id property has no As clause, so it hands the text back as Object; the
    ''' test in Update compares that value with 0 by converting the stored text to a number.
    ''' </summary>
    Private mvarid As String 'local copy
    Private mvarICO As String 'local copy
    Private mvarDICO As String 'local copy
    Private mvarJmeno As String 'local copy
    Private mvarPrijmeni As String 'local copy
    Private mvarNazev As String 'local copy
    Private mvarSidlo_firmy_cp As String 'local copy
    Private mvarSidlo_firmy_ulice As String 'local copy
    Private mvarSidlo_firmy_obec As String 'local copy
    Private mvarSidlo_firmy_PSC As String 'local copy
    Private mvarFakt_adresa_cp As String
    Private mvarFakt_adresa_ulice As String
    Private mvarFakt_adresa_obec As String
    Private mvarFakt_adresa_PSC As String
    Private mvarBanka As String 'local copy
    Private mvarKod_banky As String 'local copy
    Private mvarCislo_uctu As String 'local copy
    Private mvarKontakt As String 'local copy
    Private mvarNavrhovanyTextFaktury As String 'local copy
    Private mvarDeleted As Boolean 'local copy


    ''' <summary>
    ''' Snapshot written by Edit and read back by Cancel. Edit does not copy Banka, Kod_banky or
    ''' Deleted, so Cancel leaves any changes to those as they are.
    ''' </summary>
    Private old_mvarICO As String
    Private old_mvarDICO As String 'local copy
    Private old_mvarNazev As String 'local copy
    Private old_mvarJmeno As String
    Private old_mvarPrijmeni As String
    Private old_mvarSidlo_firmy_cp As String
    Private old_mvarSidlo_firmy_ulice As String
    Private old_mvarSidlo_firmy_obec As String
    Private old_mvarSidlo_firmy_PSC As String
    Private old_mvarFakt_adresa_cp As String
    Private old_mvarFakt_adresa_ulice As String
    Private old_mvarFakt_adresa_obec As String
    Private old_mvarFakt_adresa_PSC As String
    Private old_mvarCislo_uctu As String
    Private old_mvarKontakt As String
    Private old_mvarNavrhovanyTextFaktury As String
    Private old_mvarDeleted As Boolean

    ''' <summary>
    ''' Pending-change flags. They are cleared by Cancel, by a successful step of Update, or
    ''' directly by the loaders in CompanyEng.
    ''' </summary>
    Private mvarIsNew As Boolean 'local copy
    Private mvarIsEdit As Boolean 'local copy
    Private mvarIsDeleted As Boolean 'local copy
    Private mvarParent As CompanyList 'local copy
    Public Property id()
        Get
            id = mvarid
        End Get
        Set(ByVal vData)
            mvarid = vData
        End Set
    End Property

    Public Property Parent() As CompanyList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal vData As CompanyList)
            ' Can be set only once. A second assignment raises vbObjectError + 32144, so the owning
            ' list cannot change.
            If mvarParent Is Nothing Then
                'set the value
                mvarParent = vData
            Else
                'error
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reports pending work from IsEdit or IsNew only; a record marked just by Delete reads as not
    ''' dirty.
    ''' </summary>
    Public ReadOnly Property [Dirty]() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Then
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
        Set(ByVal vData As Boolean)
            mvarIsEdit = vData
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal vData As Boolean)
            mvarIsNew = vData
        End Set
    End Property

    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal Value As Boolean)
            mvarIsDeleted = Value
        End Set
    End Property

    ''' <summary>
    ''' Call this before changing fields, so that Cancel has values to restore. Calling it a second
    ''' time overwrites the snapshot, so Cancel goes back only as far as the last Edit.
    ''' </summary>
    Public Sub Edit()
        old_mvarICO = Me.ICO

        old_mvarDICO = Me.DICO
        old_mvarNazev = Me.Nazev
        old_mvarJmeno = Me.Jmeno
        old_mvarPrijmeni = Me.Prijmeni
        old_mvarSidlo_firmy_cp = Me.Sidlo_firmy_cp
        old_mvarSidlo_firmy_ulice = Me.Sidlo_firmy_ulice
        old_mvarSidlo_firmy_obec = Me.Sidlo_firmy_obec
        old_mvarSidlo_firmy_PSC = Me.Sidlo_firmy_PSC
        old_mvarFakt_adresa_cp = Me.Fakt_adresa_cp
        old_mvarFakt_adresa_ulice = Me.Fakt_adresa_ulice
        old_mvarFakt_adresa_obec = Me.Fakt_adresa_obec
        old_mvarFakt_adresa_PSC = Me.Fakt_adresa_PSC
        old_mvarCislo_uctu = Me.Cislo_uctu
        old_mvarKontakt = Me.Kontakt
        old_mvarNavrhovanyTextFaktury = Me.NavrhovanyTextFaktury

        mvarIsEdit = True
    End Sub

    ''' <summary>
    ''' Only sets the flag; the database row and the Parent list stay unchanged until Update runs.
    ''' </summary>
    Public Sub Delete()
        mvarIsDeleted = True
    End Sub

    ''' <summary>
    ''' Always clears IsDeleted and IsNew, but restores field values only when IsEdit is set. A new
    ''' record that was never put through Edit therefore keeps whatever was typed into it.
    ''' </summary>
    Public Sub Cancel()
        Me.IsDeleted = False
        If mvarIsEdit Then
            Me.ICO = old_mvarICO

            Me.DICO = old_mvarDICO
            Me.Nazev = old_mvarNazev
            Me.Jmeno = old_mvarJmeno
            Me.Prijmeni = old_mvarPrijmeni
            Me.Sidlo_firmy_cp = old_mvarSidlo_firmy_cp
            Me.Sidlo_firmy_ulice = old_mvarSidlo_firmy_ulice
            Me.Sidlo_firmy_obec = old_mvarSidlo_firmy_obec
            Me.Sidlo_firmy_PSC = old_mvarSidlo_firmy_PSC
            Me.Fakt_adresa_cp = old_mvarFakt_adresa_cp
            Me.Fakt_adresa_ulice = old_mvarFakt_adresa_ulice
            Me.Fakt_adresa_obec = old_mvarFakt_adresa_obec
            Me.Fakt_adresa_PSC = old_mvarFakt_adresa_PSC
            Me.Cislo_uctu = old_mvarCislo_uctu
            Me.Kontakt = old_mvarKontakt
            Me.NavrhovanyTextFaktury = old_mvarNavrhovanyTextFaktury

            mvarIsEdit = False
        End If
        mvarIsNew = False
    End Sub

    ''' <summary>
    ''' Marks the record for insertion. Nothing is written and no id is assigned until Update runs.
    ''' </summary>
    Public Sub AddNew()
        mvarIsNew = True
    End Sub

    Public Property Jmeno() As String
        Get
            Jmeno = mvarJmeno
        End Get
        Set(ByVal vData As String)
            mvarJmeno = vData
        End Set
    End Property

    Public Property Prijmeni() As String
        Get
            Prijmeni = mvarPrijmeni
        End Get
        Set(ByVal vData As String)
            mvarPrijmeni = vData
        End Set
    End Property

    Public Property Sidlo_firmy_cp() As String
        Get
            Sidlo_firmy_cp = mvarSidlo_firmy_cp
        End Get
        Set(ByVal vData As String)
            mvarSidlo_firmy_cp = vData
        End Set
    End Property
    Public Property Sidlo_firmy_ulice() As String
        Get
            Sidlo_firmy_ulice = mvarSidlo_firmy_ulice
        End Get
        Set(ByVal vData As String)
            mvarSidlo_firmy_ulice = vData
        End Set
    End Property
    Public Property Sidlo_firmy_obec() As String
        Get
            Sidlo_firmy_obec = mvarSidlo_firmy_obec
        End Get
        Set(ByVal vData As String)
            mvarSidlo_firmy_obec = vData
        End Set
    End Property
    Public Property Sidlo_firmy_PSC() As String
        Get
            Sidlo_firmy_PSC = mvarSidlo_firmy_PSC
        End Get
        Set(ByVal vData As String)
            mvarSidlo_firmy_PSC = vData
        End Set
    End Property

    Public Property Fakt_adresa_cp() As String
        Get
            Fakt_adresa_cp = mvarFakt_adresa_cp
        End Get
        Set(ByVal vData As String)
            mvarFakt_adresa_cp = vData
        End Set
    End Property
    Public Property Fakt_adresa_ulice() As String
        Get
            Fakt_adresa_ulice = mvarFakt_adresa_ulice
        End Get
        Set(ByVal vData As String)
            mvarFakt_adresa_ulice = vData
        End Set
    End Property
    Public Property Fakt_adresa_obec() As String
        Get
            Fakt_adresa_obec = mvarFakt_adresa_obec
        End Get
        Set(ByVal vData As String)
            mvarFakt_adresa_obec = vData
        End Set
    End Property
    Public Property Fakt_adresa_PSC() As String
        Get
            Fakt_adresa_PSC = mvarFakt_adresa_PSC
        End Get
        Set(ByVal vData As String)
            mvarFakt_adresa_PSC = vData
        End Set
    End Property
    Public Property Banka() As String
        Get
            Banka = mvarBanka
        End Get
        Set(ByVal vData As String)
            mvarBanka = vData
        End Set
    End Property


    Public Property Kod_banky() As String
        Get
            Kod_banky = mvarKod_banky
        End Get
        Set(ByVal vData As String)
            mvarKod_banky = vData
        End Set
    End Property

    Public Property Cislo_uctu() As String
        Get
            Cislo_uctu = mvarCislo_uctu
        End Get
        Set(ByVal vData As String)
            mvarCislo_uctu = vData
        End Set
    End Property

    Public Property Kontakt() As String
        Get
            Kontakt = mvarKontakt
        End Get
        Set(ByVal vData As String)
            mvarKontakt = vData
        End Set
    End Property

    Public Property Nazev() As String
        Get
            Nazev = mvarNazev
        End Get
        Set(ByVal vData As String)
            mvarNazev = vData
        End Set
    End Property

    Public Property ICO() As String
        Get
            ICO = mvarICO
        End Get
        Set(ByVal vData As String)
            mvarICO = vData
        End Set
    End Property
    Public Property DICO() As String
        Get
            DICO = mvarDICO
        End Get
        Set(ByVal vData As String)
            mvarDICO = vData
        End Set
    End Property


    Public Property NavrhovanyTextFaktury() As String
        Get
            NavrhovanyTextFaktury = mvarNavrhovanyTextFaktury
        End Get
        Set(ByVal vData As String)
            mvarNavrhovanyTextFaktury = vData
        End Set
    End Property

    ''' <summary>
    ''' Separate from IsDeleted. The loaders set it from the DELETED column, and Update's edit step
    ''' passes it to the database; Delete() does not touch it.
    ''' </summary>
    Public Property Deleted() As Boolean
        Get
            Deleted = mvarDeleted
        End Get
        Set(ByVal vData As Boolean)
            mvarDeleted = vData
        End Set
    End Property


    ''' <summary>
    ''' Steps run in the order edit, insert, delete, so one call can do more than one of them. A
    ''' failure shows a message box and leaves the matching flag set, and the result is False.
    ''' </summary>
    Public Function Update() As Boolean
        ' A fresh data-layer object is created on every call, and all three steps share it.
        Dim db_companies As New DB_companies
        If Me.IsEdit Then
            Try
                With Me
                    ' Only these fields are written. Banka, Kod_banky, Cislo_uctu and the
                    ' Fakt_adresa fields are not passed, so changes to them are not saved by this
                    ' step.
                    If Not db_companies.Update(Me.id, .Nazev, .Jmeno, .Prijmeni, .Sidlo_firmy_ulice, .Sidlo_firmy_cp, .Sidlo_firmy_obec, .Sidlo_firmy_PSC, .ICO, .DICO, .NavrhovanyTextFaktury, .Kontakt, Me.Deleted) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        ' Leaves the Try with IsEdit still True, so the insert and delete checks
                        ' below still run and the final result is False.
                        Exit Try
                    End If
                    Me.IsEdit = False
                End With
            Catch
                ' Rethrows the exception unchanged, so the flags stay as they were for the caller
                ' to inspect.
                Throw
            End Try
        End If

        If Me.IsNew Then
            Try
                With Me
                    ' The value returned by Insert becomes the id. A negative value is treated as
                    ' failure below; for example, -1 triggers the message and IsNew stays True.
                    .id = db_companies.Insert(.Nazev, .Jmeno, .Prijmeni, .Sidlo_firmy_ulice, .Sidlo_firmy_cp, .Sidlo_firmy_obec, .Sidlo_firmy_PSC, .ICO, .DICO, .NavrhovanyTextFaktury, .Kontakt)
                    If Me.id < 0 Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        Exit Try
                    End If
                    ' Passes True here, while the loader passes False. This line throws if Parent
                    ' was never assigned.
                    .Parent.Add(Me, True)
                    Me.IsNew = False
                End With
            Catch
                Throw
            End Try
        End If

        If Me.IsDeleted Then
            Try
                With Me
                    If Not db_companies.Delete(Me.id) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        ' Unlike the other two steps, this leaves the function at once. The return
                        ' value is never assigned, so the caller gets False.
                        Exit Function
                    End If
                    ' Removes the object from its owning list only after the database delete
                    ' succeeds.
                    .Parent.Remove(Me)
                    Me.IsDeleted = False
                End With
            Catch
                Throw
            End Try
        End If
        ' True only when every flagged step has cleared its flag. For example, if the edit
        ' succeeds but the insert returns -1, IsNew is still set and the result is False.
        Return Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function

    Public Function Load() As Boolean
        Return True
    End Function

    Public Function Unload() As Boolean
    End Function
End Class
