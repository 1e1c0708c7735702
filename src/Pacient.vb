''' <summary>
''' Holds one patient record (RC, names and address parts) with three pending-change flags, and
''' Update flushes pending changes to the database through DB_pacient. RC is the key passed to every
''' DB_pacient call here, and Insert only reports success without handing back a key, so RC must be
''' filled in before the record is inserted. After a successful insert or delete, Update adds the
''' record to or removes it from the owning PacientList, which therefore has to be set through
''' Parent first.
''' </summary>
Public Class Pacient

    Private mvarRC As String
    Private mvarPrijmeni As String
    Private mvarJmeno As String
    Private mvarCP As String
    Private mvarUlice As String
    Private mvarMesto As String
    Private mvarPSC As String


    Private mvarIsNew As Boolean        ' local copy
    Private mvarIsEdit As Boolean       ' local copy
    Private mvarIsDeleted As Boolean    ' local copy
    Private mvarParent As PacientList    ' local copy

    ' ****************************************
    '  Parent property code
    ' ****************************************
    Public Property Parent() As PacientList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal vData As PacientList)
            ' Parent is write-once: a second assignment while a list is held raises error
            ' vbObjectError + 32144, while a first assignment of Nothing leaves it open to be set
            ' later.
            If mvarParent Is Nothing Then mvarParent = vData Else Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
        End Set
    End Property
    Public ReadOnly Property Dirty() As Boolean
        Get
            ' Any one flag makes the record dirty; the result of Update is the negation of this
            ' same test.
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
    Public Property RC() As String
        Get
            RC = mvarRC
        End Get
        Set(ByVal value As String)
            mvarRC = value
        End Set
    End Property
    Public Property Jmeno() As String
        Get
            Jmeno = mvarJmeno
        End Get
        Set(ByVal value As String)
            mvarJmeno = value
        End Set
    End Property
    Public Property Prijmeni() As String
        Get
            Prijmeni = mvarPrijmeni
        End Get
        Set(ByVal value As String)
            mvarPrijmeni = value
        End Set
    End Property
    Public Property CP() As String
        Get
            CP = mvarCP
        End Get
        Set(ByVal value As String)
            mvarCP = value
        End Set
    End Property
    Public Property Ulice() As String
        Get
            Ulice = mvarUlice
        End Get
        Set(ByVal value As String)
            mvarUlice = value
        End Set
    End Property
    Public Property Mesto() As String
        Get
            Mesto = mvarMesto
        End Get
        Set(ByVal value As String)
            mvarMesto = value
        End Set
    End Property
    Public Property PSC() As String
        Get
            PSC = mvarPSC
        End Get
        Set(ByVal value As String)
            mvarPSC = value
        End Set
    End Property

    Public Function Update() As Boolean
        ' A new DB_pacient is created for each call; no database object is kept on the record
        ' between calls.
        Dim oDB As New DB_pacient

        ' Steps run in the order edit, insert, delete, so one call can apply several when more
        ' than one flag is set. A failed step shows a message and keeps the flag for a later
        ' Update, and the result is False while any flag is left. Exceptions are rethrown with
        ' the flag still set.
        If Me.IsEdit Then
            Try
                If oDB.Update(Me.RC, Me.Jmeno, Me.Prijmeni, Me.CP, Me.Ulice, Me.Mesto, Me.PSC) = False Then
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
                ' On success the record goes into Parent with True as the second argument and
                ' IsNew is cleared; on False the flag stays for a later Update.
                If oDB.Insert(Me.RC, Me.Jmeno, Me.Prijmeni, Me.CP, Me.Ulice, Me.Mesto, Me.PSC) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    Me.Parent.Add(Me, True)
                    Me.IsNew = False
                End If
            Catch
                Throw
            End Try
        End If

        If Me.IsDeleted Then
            Try
                ' The same RC that identified the row for Update and Insert selects the row to
                ' delete; when IsNew and IsDeleted are both set, the insert runs first and the
                ' delete follows in this same call.
                If oDB.Delete(Me.RC) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                End If
            Catch
                Throw
            End Try
        End If
        ' Example: IsNew is set and Insert returns False, so IsNew stays True and Update returns
        ' False even though no exception was raised.
        Return Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function
End Class
