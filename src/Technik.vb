''' <summary>
''' Holds one record with an ID, Jmeno and Prijmeni, plus flags for a pending edit, insert and
''' delete. Callers set these flags directly, since the class has no Edit or Cancel. Update sends
''' each flagged change to DB_technik and keeps the TechnikList set through Parent in step, so
''' Parent must be assigned before an insert or a delete.
''' </summary>
Public Class Technik

    Private mvarID As String
    Private mvarPrijmeni As String
    Private mvarJmeno As String

    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean

    Private mvarParent As TechnikList


    Public Property Parent() As TechnikList
        Get
            Parent = mvarParent
        End Get
        Set(ByVal val As TechnikList)
            ' The first assignment always succeeds, including Nothing. Any later assignment raises
            ' an error.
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
            ' Unlike the item class above, a pending delete alone makes the record Dirty.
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
    Public Property Jmeno() As String
        Get
            Jmeno = mvarJmeno
        End Get
        Set(ByVal val As String)
            mvarJmeno = val
        End Set
    End Property

    Public Property Prijmeni() As String
        Get
            Prijmeni = mvarPrijmeni
        End Get
        Set(ByVal val As String)
            mvarPrijmeni = val
        End Set
    End Property

    ''' <summary>
    ''' Runs edit, insert and delete in that order. A failed step shows a message and keeps its flag
    ''' so a later call can retry it, and Exit Try still lets the next step run. Exceptions from the
    ''' database layer pass through with the flags unchanged. The result is False when a step failed.
    ''' </summary>
    Public Function Update() As Boolean

        Dim d As New DB_technik

        If Me.IsEdit Then

            Try
                If Not (d.Update(Me.ID, Me.Jmeno, Me.Prijmeni)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                    Exit Try
                End If
                Me.IsEdit = False
            Catch ex As Exception
                Throw
            End Try

        End If

        If Me.IsNew Then

            Try
                ' The caller must set ID before the insert, because Insert receives the ID rather
                ' than generating one and returns only success or failure.
                If Not (d.Insert(Me.ID, Me.Jmeno, Me.Prijmeni)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Chyba aplikace !")
                    Exit Try
                Else
                    ' The row already exists in the database here, so Parent must be set or this
                    ' line throws.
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
                    ' Exit Function returns without assigning Update, so the result is the default
                    ' False. This matches the flag check below, because IsDeleted is still set.
                    Exit Function
                Else
                    Me.Parent.Remove(Me)
                    Me.IsDeleted = False
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
        Update = Not (Me.IsEdit Or Me.IsNew Or Me.IsDeleted)
    End Function

End Class
