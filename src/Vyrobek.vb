''' <summary>
''' Holds one product record with a name, a Rabat flag and four prices, plus flags for a pending
''' edit, insert and delete. Update sends each flagged change to DB_vyrobek and keeps the
''' VyrobekList set through Parent in step. The item class in this document keeps only a product ID
''' and gets a Vyrobek by looking it up with VyrobekEng.
''' </summary>
Public Class Vyrobek

    Private mvarID As String
    Private mvarNazev As String
    Private mvarRabat As Boolean
    Private mvarCenaStanov As Double
    Private mvarCenaUnie As Double
    Private mvarCenaPriv As Double
    Private mvarCenaMaterial As Double

    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean

    Private mvarParent As VyrobekList


    Public Property Parent() As VyrobekList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal val As VyrobekList)
            ' The first assignment always succeeds, including Nothing. Any later assignment raises
            ' an error, even one that passes the same list.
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
            ' Any of the three pending flags makes the product Dirty, including a delete on its
            ' own.
            Dirty = mvarIsEdit Or mvarIsNew Or mvarIsDeleted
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

    Public Property ID() As String
        Get
            ID = mvarID
        End Get
        Set(ByVal val As String)
            mvarID = val
        End Set
    End Property

    Public Property Nazev() As String
        Get
            Nazev = mvarNazev
        End Get
        Set(ByVal val As String)
            mvarNazev = val
        End Set
    End Property

    Public Property Rabat() As Boolean
        Get
            Rabat = mvarRabat
        End Get
        Set(ByVal val As Boolean)
            mvarRabat = val
        End Set
    End Property
    Public Property CenaStanov() As Double
        Get
            CenaStanov = mvarCenaStanov
        End Get
        Set(ByVal val As Double)
            mvarCenaStanov = val
        End Set
    End Property
    Public Property CenaUnie() As Double
        Get
            CenaUnie = mvarCenaUnie
        End Get
        Set(ByVal val As Double)
            mvarCenaUnie = val
        End Set
    End Property

    Public Property CenaPriv() As Double
        Get
            CenaPriv = mvarCenaPriv
        End Get
        Set(ByVal val As Double)
            mvarCenaPriv = val
        End Set
    End Property

    Public Property CenaMaterial() As Double
        Get
            CenaMaterial = mvarCenaMaterial
        End Get
        Set(ByVal val As Double)
            mvarCenaMaterial = val
        End Set
    End Property

    ''' <summary>
    ''' Runs the edit, insert and delete steps in that order, and each step runs only if its flag is
    ''' set. A failed step shows the message and keeps its flag so that a later call can retry it.
    ''' Exceptions from DB_vyrobek are rethrown with the flags unchanged.
    ''' </summary>
    Public Function Update() As Boolean
        Dim d As New DB_vyrobek

        If Me.IsEdit Then

            Try

                ' Update and Insert both take Rabat before Nazev, followed by the four prices. Any
                ' change to this order must match the order DB_vyrobek expects.
                If Not (d.Update(Me.ID, Me.Rabat, Me.Nazev, Me.CenaStanov, Me.CenaUnie, Me.CenaPriv, Me.CenaMaterial)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                    ' Exit Try skips the line that clears IsEdit, and control continues with the
                    ' insert step.
                    Exit Try
                End If
                Me.IsEdit = False
            Catch ex As Exception
                Throw
            End Try


        End If

        If Me.IsNew Then

            Try
                ' ID is supplied by the caller and is not generated by Insert, which returns only
                ' success or failure.
                If Not (d.Insert(Me.ID, Me.Rabat, Me.Nazev, Me.CenaStanov, Me.CenaUnie, Me.CenaPriv, Me.CenaMaterial)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                    Exit Try
                Else
                    ' Parent must be set before a new product is updated, or this line throws
                    ' after the row is already inserted.
                    Me.Parent.Add(Me, True)
                    Me.IsNew = False
                End If
            Catch ex As Exception
                Throw
            End Try

        End If

        If Me.IsDeleted Then
            Try
                If Not (d.Delete(Me.ID)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                    ' Exit Function leaves Update unassigned, so it returns False, and IsDeleted
                    ' stays set so that a later call can retry the delete.
                    Exit Function
                Else
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
        ' The result is True only when no flag is left. For example, if the edit fails and the
        ' insert succeeds, IsEdit is still set and the result is False.
        Update = Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function

End Class
