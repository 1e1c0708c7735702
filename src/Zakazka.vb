''' <summary>
''' Holds one Zakazka record in memory, together with change flags that decide what Update writes
''' through DB_zakazka. Setters only change fields, so callers must set IsEdit, IsNew, IsDeleted,
''' VyjmutoZFaktury or PridanoDoFaktury themselves. The Zakaznik, Pacient, Technik and Faktura
''' objects are looked up through their engine classes by the stored IDs whenever no object is held.
''' The PolozkyZakazky list is loaded once by the order ID and then kept. After a successful insert
''' or delete, Update also adds the order to, or removes it from, the ZakazkaList held in Parent.
''' </summary>
Public Class Zakazka
    Private mvarID As String
    Private mvarZakaznikID As String
    Private mvarPacientRC As String
    Private mvarPacientJmeno As String
    Private mvarTechnikID As String
    Private mvarTechnikJmeno As String
    Private mvarFakturaID As String
    Private mvarDatumZadani As DateTime
    Private mvarDatumDokonceni As DateTime
    Private mvarPacient As Pacient
    Private mvarCompany As Company
    Private mvarTechnik As Technik
    Private mvarFirma As String
    Private mvarFaktura As Faktura
    Private mvarStav As Integer
    Private mvarCena As Double
    Private mvarPolozkyZakazkyList As PolozkaZakazkyList
    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    Private mvarVyjmutoZFaktury As Boolean
    Private mvarPridanoDoFaktury As Boolean
    Private mvarParent As ZakazkaList
    ''' <summary>
    ''' Parent can be assigned only while it is Nothing. A second assignment raises error
    ''' vbObjectError + 32144, even when it is the same list.
    ''' </summary>
    Public Property Parent() As ZakazkaList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal Value As ZakazkaList)
            If mvarParent Is Nothing Then
                mvarParent = Value
            Else
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only the edit, new and deleted flags count here. An order with only VyjmutoZFaktury or
    ''' PridanoDoFaktury set reports False, yet Update still has work to do for it.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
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
        Set(ByVal Value As Boolean)
            mvarIsEdit = Value
        End Set
    End Property
    Public Property IsNew() As Boolean
        Get
            IsNew = mvarIsNew
        End Get
        Set(ByVal Value As Boolean)
            mvarIsNew = Value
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
    Public Property VyjmutoZFaktury() As Boolean
        Get
            VyjmutoZFaktury = mvarVyjmutoZFaktury
        End Get
        Set(ByVal Value As Boolean)
            mvarVyjmutoZFaktury = Value
        End Set
    End Property
    Public Property PridanoDoFaktury() As Boolean
        Get
            Return mvarPridanoDoFaktury
        End Get
        Set(ByVal Value As Boolean)
            mvarPridanoDoFaktury = Value
        End Set
    End Property
    Public Property ID() As String
        Get
            Return mvarID
        End Get
        Set(ByVal Value As String)
            mvarID = Value
        End Set
    End Property
    Public Property DatumZadani() As DateTime
        Get
            Return mvarDatumZadani
        End Get
        Set(ByVal Value As DateTime)
            mvarDatumZadani = Value
        End Set
    End Property
    Public Property DatumDokonceni() As DateTime
        Get
            Return mvarDatumDokonceni
        End Get
        Set(ByVal Value As DateTime)
            mvarDatumDokonceni = Value
        End Set
    End Property
    Public Property Zakaznik() As Company
        Get
            ' The looked-up company is returned without being stored, so every read while
            ' mvarCompany is Nothing queries again by mvarZakaznikID.
            If mvarCompany Is Nothing Then
                Dim oEng As New CompanyEng
                Return oEng.GetCompanyByID(mvarZakaznikID)
            End If
            Return mvarCompany
        End Get
        Set(ByVal Value As Company)
            ' The setter copies only the ID, via CStr, and the name into Firma. It leaves
            ' mvarCompany unchanged, and a Nothing value throws here.
            mvarZakaznikID = CStr(Value.id)
            mvarFirma = Value.Nazev
        End Set
    End Property
    Public Property Firma() As String
        Get
            Return mvarFirma
        End Get
        Set(ByVal Value As String)
            mvarFirma = Value
        End Set
    End Property
    Public Property Pacient() As Pacient
        Get
            ' The lookup result is not kept, so reads repeat the query until the setter assigns an
            ' object, which keeps both the object and its RC.
            If mvarPacient Is Nothing Then
                Dim oEng As New PacientEng
                Return oEng.GetPacientByRC(mvarPacientRC)
            End If
            Return mvarPacient
        End Get
        Set(ByVal Value As Pacient)
            mvarPacientRC = Value.RC
            mvarPacient = Value
        End Set
    End Property
    Public Property Technik() As Technik
        Get
            ' Same pattern as Pacient: a fresh lookup by mvarTechnikID on each read until an
            ' object is assigned.
            If mvarTechnik Is Nothing Then
                Dim oEng As New TechnikEng
                Return oEng.GetTechnikByID(mvarTechnikID)
            End If
            Return mvarTechnik
        End Get
        Set(ByVal Value As Technik)
            mvarTechnikID = Value.ID
            mvarTechnik = Value
        End Set
    End Property
    Public Property Faktura() As Faktura
        Get
            ' Same pattern: a fresh lookup by mvarFakturaID on each read until an object is
            ' assigned.
            If mvarFaktura Is Nothing Then
                Dim oEng As New FakturaEng
                Return oEng.GetFakturaByID(mvarFakturaID)
            End If
            Return mvarFaktura
        End Get
        Set(ByVal Value As Faktura)
            mvarFakturaID = Value.ID
            mvarFaktura = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting an ID directly here, or through PacientRC, TechnikID or FakturaID, leaves any held
    ''' object in place. The matching object getter then keeps returning the old object.
    ''' </summary>
    Public Property ZakaznikID() As String
        Get
            Return mvarZakaznikID
        End Get
        Set(ByVal Value As String)
            mvarZakaznikID = Value
        End Set
    End Property
    Public Property PacientRC() As String
        Get
            Return mvarPacientRC
        End Get
        Set(ByVal Value As String)
            mvarPacientRC = Value
        End Set
    End Property
    Public Property PacientJmeno() As String
        Get
            Return mvarPacientJmeno
        End Get
        Set(ByVal Value As String)
            mvarPacientJmeno = Value
        End Set
    End Property
    Public Property TechnikID() As String
        Get
            Return mvarTechnikID
        End Get
        Set(ByVal Value As String)
            mvarTechnikID = Value
        End Set
    End Property
    Public Property TechnikJmeno() As String
        Get
            Return mvarTechnikJmeno
        End Get
        Set(ByVal Value As String)
            mvarTechnikJmeno = Value
        End Set
    End Property
    Public Property FakturaID() As String
        Get
            Return mvarFakturaID
        End Get
        Set(ByVal Value As String)
            mvarFakturaID = Value
        End Set
    End Property
    Public Property Stav() As Integer
        Get
            Return mvarStav
        End Get
        Set(ByVal Value As Integer)
            mvarStav = Value
        End Set
    End Property
    Public ReadOnly Property PolozkyZakazky() As PolozkaZakazkyList
        Get
            ' The list is loaded from mvarID as it is at the first read and reused afterwards. A
            ' read before the ID is set caches the list for a Nothing ID.
            If mvarPolozkyZakazkyList Is Nothing Then
                Dim oEng As New PolozkaZakazkyEng
                mvarPolozkyZakazkyList = oEng.GetPolozkyZakazkyByIDZakazky(mvarID)
            End If
            Return mvarPolozkyZakazkyList
        End Get
    End Property
    Public Property Cena() As Double
        Get
            Return mvarCena
        End Get
        Set(ByVal Value As Double)
            mvarCena = Value
        End Set
    End Property
    Public ReadOnly Property Fakturovano() As Boolean
        Get
            ' Only Nothing counts as not invoiced; an empty FakturaID still gives True.
            If FakturaID Is Nothing Then
                Return False
            End If
            Return True
        End Get
    End Property
    Public ReadOnly Property StavPopis() As String
        Get
            ' Values 0 to 3 get Czech labels, and any other value shows as its digits, so Stav 5
            ' gives "5".
            Select Case mvarStav
                Case 0
                    Return "Zahájeno"
                Case 1
                    Return "Rozpracováno"
                Case 2
                    Return "Dokončeno"
                Case 3
                    Return "Odevzdáno"
                Case Else
                    Return CStr(mvarStav)
            End Select
        End Get
    End Property
    ''' <summary>
    ''' The pending changes are applied in a fixed order: edit, insert, delete, removal from
    ''' invoice, addition to invoice. Each flag is cleared only after its step succeeds. A failed
    ''' step shows a message and leaves its flag set, so a later call retries it, and the result
    ''' is False while any flag is left.
    ''' </summary>
    Public Function Update() As Boolean
        ' One DB_zakazka instance serves every step below.
        Dim Inserter As New DB_zakazka
        If IsEdit Then
            Try
                If Not Inserter.Update(ID, _
                                      mvarZakaznikID, _
                                      Firma, _
                                      mvarPacientRC, _
                                      mvarPacientJmeno, _
                                      mvarTechnikID, _
                                      mvarTechnikJmeno, _
                                      mvarDatumZadani, _
                                      mvarDatumDokonceni, _
                                      Stav, _
                                      Cena) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    IsEdit = False
                End If
            Catch
                ' A rethrown exception skips all later steps and leaves this flag set.
                Throw
            End Try
        End If
        If IsNew Then
            ' The ID is overwritten with whatever Insert returns, even on failure. A negative
            ' number marks failure, and a non-numeric result makes the CType below throw.
            Me.ID = Inserter.Insert(mvarZakaznikID, _
                                      Firma, _
                                      mvarPacientRC, _
                                      mvarPacientJmeno, _
                                      mvarTechnikID, _
                                      mvarTechnikJmeno, _
                                      mvarDatumZadani, _
                                      mvarDatumDokonceni, _
                                      Stav, _
                                      Cena)
            If CType(Me.ID, Double) < 0 Then
                MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
            Else
                ' Parent must already be set here, or the call fails on Nothing.
                Me.Parent.Add(Me, True)
                IsNew = False
            End If
        End If
        If IsDeleted Then
            Try
                If Not Inserter.Delete(ID) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' Parent must be set here as well; the order leaves the owning list only after
                    ' the database delete succeeds.
                    Me.Parent.Remove(Me)
                    IsDeleted = False
                End If
            Catch
                Throw
            End Try
        End If
        If VyjmutoZFaktury Then
            Try
                If Not Inserter.VyjmoutZFaktury(ID) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    VyjmutoZFaktury = False
                End If
            Catch
                Throw
            End Try
        End If
        If PridanoDoFaktury Then
            Try
                ' The current FakturaID is sent, so it has to be set before the flag is acted on.
                If Not Inserter.PridatDoFaktury(ID, FakturaID) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    PridanoDoFaktury = False
                End If
            Catch
                Throw
            End Try
        End If
        ' The result is True only when every one of the five flags has been cleared.
        Return Not (IsEdit Or IsNew Or IsDeleted Or VyjmutoZFaktury Or PridanoDoFaktury)
    End Function
End Class
