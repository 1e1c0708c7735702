''' <summary>
''' Holds one invoice: its customer, issue and due dates, payment method, state, text and price,
''' plus three change flags that drive Update. Reading Zakaznik or PolozkyFaktury fetches the
''' customer or the invoice's orders through CompanyEng and ZakazkaEng when nothing is held yet.
''' Update writes pending changes through DB_faktura and keeps the owning FakturaList in step. It
''' adds the invoice to that list after a successful insert and removes it after a successful
''' delete, so Parent must be set before Update runs with IsNew or IsDeleted. Dirty reports whether
''' any flag is still set.
''' </summary>
Public Class Faktura

    Private mvarID As String
    Private mvarZakaznikID As String
    Private mvarDatumVystaveni As Date
    Private mvarDatumSplatnosti As Date
    Private mvarCompany As Company
    Private mvarFirma As String
    Private mvarFormaUhrady As Integer
    Private mvarStav As Integer
    Private mvarText As String
    Private mvarCena As Double
    Private mvarZakazkaList As ZakazkaList
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    Private mvarParent As FakturaList

#Region "Vlastnosti typu Obsahuje"
#Region "Parent"
    Public Property Parent() As FakturaList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal vNewValue As FakturaList)

            ' Parent can be set once: the first value that is not Nothing sticks, and any later
            ' set raises error vbObjectError + 32144. Assigning Nothing while it is unset leaves
            ' it unset, so a real parent can still follow.
            If mvarParent Is Nothing Then
                mvarParent = vNewValue
            Else
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property
#End Region

#End Region
#Region "Dirty"
    Public ReadOnly Property Dirty() As Boolean
        Get

            ' True while any of the edit, new or delete flags is set, so after an Update call it
            ' is always the opposite of Update's result, since both test the same three flags.
            If Me.mvarIsEdit Or Me.mvarIsNew Or Me.mvarIsDeleted Then
                Dirty = True
            Else
                Dirty = False
            End If

        End Get
    End Property
#End Region
#Region "IsEdit"
    Public Property IsEdit() As Boolean
        Get
            IsEdit = mvarIsEdit
        End Get
        Set(ByVal Value As Boolean)

            mvarIsEdit = Value
        End Set
    End Property
#End Region
#Region "IsNew"
    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal Value As Boolean)

            mvarIsNew = Value
        End Set
    End Property
#End Region
#Region "IsDeleted"
    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal Value As Boolean)

            mvarIsDeleted = Value
        End Set
    End Property
#End Region

    Public Property ID() As String
        Get
            ID = mvarID

        End Get
        Set(ByVal Value As String)
            mvarID = Value

        End Set
    End Property
    Public ReadOnly Property CisloFaktury() As String
        Get
            ' The invoice number is the ID itself, so it changes whenever Update stores the ID
            ' returned by an insert.
            CisloFaktury = ID

        End Get
    End Property
    Public Property DatumVystaveni() As Date
        Get
            DatumVystaveni = mvarDatumVystaveni

        End Get
        Set(ByVal Value As Date)
            mvarDatumVystaveni = Value

        End Set
    End Property
    Public Property DatumSplatnosti() As Date
        Get
            DatumSplatnosti = mvarDatumSplatnosti
        End Get
        Set(ByVal Value As Date)
            mvarDatumSplatnosti = Value
        End Set
    End Property
    Public Property Zakaznik() As Company

        Get
            ' While no Company object is held, every read asks CompanyEng for the customer by
            ' mvarZakaznikID, so each read can reach the data layer.
            If mvarCompany Is Nothing Then
                Dim _Eng As New CompanyEng
                Zakaznik = _Eng.GetCompanyByID(mvarZakaznikID)
            Else
                Zakaznik = mvarCompany
            End If

        End Get
        Set(ByVal Value As Company)
            ' Setting a customer copies only its id and name into ZakaznikID and Firma. A Nothing
            ' value throws on Value.id.
            mvarZakaznikID = Value.id
            mvarFirma = Value.Nazev
        End Set
    End Property
    Public Property Firma() As String
        Get
            Firma = mvarFirma

        End Get
        Set(ByVal Value As String)
            mvarFirma = Value
        End Set
    End Property
    Public Property ZakaznikID() As String
        Get
            ZakaznikID = mvarZakaznikID

        End Get
        Set(ByVal Value As String)
            mvarZakaznikID = Value

        End Set
    End Property
    Public ReadOnly Property Zakaznik_nazev()
        Get
            ' Declared without a type, so it returns Object. Reading it goes through Zakaznik and
            ' may query the customer.
            Zakaznik_nazev = Zakaznik.Nazev
        End Get
    End Property
    Public Property Stav() As Integer
        Get
            Stav = mvarStav
        End Get
        Set(ByVal Value As Integer)
            mvarStav = Value
        End Set
    End Property
    Public Property FormaUhrady() As Integer
        Get
            FormaUhrady = mvarFormaUhrady
        End Get
        Set(ByVal Value As Integer)
            mvarFormaUhrady = Value
        End Set
    End Property
    Public ReadOnly Property FormaUhradyPopis() As String
        Get
            ' 0 gives "bankovním převodem" (bank transfer) and 1 gives "v hotovosti" (in cash).
            ' Any other code comes back as its number in text, e.g. 2 gives "2".
            Select Case mvarFormaUhrady
                Case 0
                    FormaUhradyPopis = "bankovním převodem"
                Case 1
                    FormaUhradyPopis = "v hotovosti"

                Case Else
                    FormaUhradyPopis = mvarFormaUhrady
            End Select

        End Get
    End Property
    Public ReadOnly Property PolozkyFaktury() As ZakazkaList
        Get
            ' Orders are loaded once by the current invoice ID and then reused. If the lookup
            ' returns Nothing, the field stays empty and the next read tries again.
            If mvarZakazkaList Is Nothing Then
                Dim _eng As New ZakazkaEng
                mvarZakazkaList = _eng.GetZakazkyByIDFaktury(mvarID)
            End If
            PolozkyFaktury = mvarZakazkaList
        End Get
    End Property
    Public ReadOnly Property StavPopis() As String

        Get
            ' 0 reads "Předáno" (handed over) and 1 reads "Zaplaceno" (paid). Other states come
            ' back as their number in text.
            Select Case mvarStav
                Case 0
                    StavPopis = "Předáno"
                Case 1
                    StavPopis = "Zaplaceno"

                Case Else
                    StavPopis = mvarStav
            End Select

        End Get
    End Property
    Public Property Text() As String
        Get
            Text = mvarText

        End Get
        Set(ByVal Value As String)
            mvarText = Value

        End Set
    End Property

    Public Property Cena() As Double
        Get
            Cena = mvarCena

        End Get
        Set(ByVal Value As Double)
            mvarCena = Value

        End Set
    End Property
    ''' <summary>
    ''' Steps run in the order edit, insert, delete. A failed step shows a message and keeps its
    ''' flag, so a later Update retries it, and the result is False while any flag is left.
    ''' </summary>
    Public Function Update() As Boolean
        Dim _db As New DB_faktura
        If Me.IsEdit Then
            Try
                ' A False result keeps IsEdit set but does not stop the insert and delete steps
                ' below from running in the same call.
                If _db.Update(ID, mvarZakaznikID, mvarFirma, mvarDatumVystaveni, mvarDatumSplatnosti, mvarFormaUhrady, Text, Stav, Cena) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    mvarIsEdit = False
                End If
            Catch
                Throw
            End Try


        End If
        If Me.IsNew Then
            ' Insert's return value becomes the invoice ID, and a value below zero marks a failed
            ' insert.
            Me.ID = _db.Insert(mvarZakaznikID, mvarZakaznikID, Firma, mvarDatumVystaveni, mvarDatumSplatnosti, mvarFormaUhrady, Text, Stav, Cena)
            If Me.ID < 0 Then
                MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
            Else
                ' The invoice joins its parent list only after a successful insert, with True as
                ' Add's second argument. Parent must already be set or this line throws.
                Me.Parent.Add(Me, True)
                mvarIsNew = False
            End If
        End If
        If Me.IsDeleted Then
            Try
                ' On a failed delete, Exit Function returns False at once, leaving IsDeleted set
                ' and the invoice still in its parent list.
                If _db.Delete(Me.ID) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Function
                Else
                    Me.Parent.Remove(Me)
                    mvarIsDeleted = False
                End If

            Catch
                Throw
            End Try
        End If
        Return Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function
End Class
