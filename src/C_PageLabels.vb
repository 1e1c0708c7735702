' Holds one label-sheet layout (page size, corner offsets, spacing, grid size and font) with edit,
' new and delete flags, and writes it back through DBPagesLabel. Callers first mark what they
' intend with Edit, AddNew or Delete, then call Update, which sends each flagged change to the
' data layer and clears that flag on success; Cancel drops the marks instead. The owning
' C_SeznamPagesLabels is reached through Parent, which Update uses to check Page_ID uniqueness
' before an insert and to take the record out of the list after a delete.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing
Imports System.Data.OleDb
Public Class C_PageLabels
    Private mvarPage_ID As String
    Private mvarAddress As String
    Private mvarPageSizeWidth As Integer
    Private mvarPageSizeHeight As Integer
    Private mvarLeftCornerDistanc As Integer
    Private mvarUpCornerDistanc As Integer
    Private mvarColumnsDistanc As Integer
    Private mvarRowsDistanc As Integer
    Private mvarColumnsCount As Integer
    Private mvarRowsCount As Integer
    Private mvarPageLabelsFont As Font

    ''' <summary>
    ''' Snapshot filled by Edit so that Cancel can roll back; it holds whatever values were current
    ''' at the last Edit call.
    ''' </summary>
    Dim old_mvarPage_ID As String
    Dim old_mvarAddress As String
    Dim old_mvarPageSizeWidth As Integer
    Dim old_mvarPageSizeHeight As Integer
    Dim old_mvarLeftCornerDistanc As Integer
    Dim old_mvarUpCornerDistanc As Integer
    Dim old_mvarColumnsDistanc As Integer
    Dim old_mvarRowsDistanc As Integer
    Dim old_mvarColumnsCount As Integer
    Dim old_mvarRowsCount As Integer
    Dim old_mvarPageLabelsFont As Font

    Private mvarIsNew As Boolean
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    Private mvarParent As C_SeznamPagesLabels
    ''' <summary>
    ''' Can be set only once: the first assignment stores the owner, and any later one, even with
    ''' the same list, raises error vbObjectError + 32144, which is why C_SeznamPagesLabels.Add
    ''' assigns it only while it is still Nothing.
    ''' </summary>
    Public Property Parent() As C_SeznamPagesLabels
        Get
            Parent = mvarParent
        End Get
        Set(ByVal value As C_SeznamPagesLabels)
            If mvarParent Is Nothing Then
                mvarParent = value
            Else
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
                Exit Property
            End If
        End Set
    End Property
    ''' <summary>
    ''' True while any of the edit, new or deleted flags is set; C_SeznamPagesLabels.Update calls
    ''' Update only on records for which this is True.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            If (mvarIsEdit Or mvarIsNew Or mvarIsDeleted) Then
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
    Public Property Page_ID() As String
        Get
            Page_ID = mvarPage_ID
        End Get
        Set(ByVal value As String)
            mvarPage_ID = value
        End Set
    End Property
    Public Property Address() As String
        Get
            Address = mvarAddress
        End Get
        Set(ByVal value As String)
            mvarAddress = value
        End Set
    End Property
    Public Property PageSizeWidth() As Integer
        Get
            PageSizeWidth = mvarPageSizeWidth
        End Get
        Set(ByVal value As Integer)
            mvarPageSizeWidth = value
        End Set
    End Property
    Public Property PageSizeHeight() As Integer
        Get
            PageSizeHeight = mvarPageSizeHeight
        End Get
        Set(ByVal value As Integer)
            mvarPageSizeHeight = value
        End Set
    End Property
    Public Property LeftCornerDistanc() As Integer
        Get
            LeftCornerDistanc = mvarLeftCornerDistanc
        End Get
        Set(ByVal value As Integer)
            mvarLeftCornerDistanc = value
        End Set
    End Property
    Public Property UpCornerDistanc() As Integer
        Get
            UpCornerDistanc = mvarUpCornerDistanc
        End Get
        Set(ByVal value As Integer)
            mvarUpCornerDistanc = value
        End Set
    End Property
    Public Property ColumnsDistanc() As Integer
        Get
            ColumnsDistanc = mvarColumnsDistanc
        End Get
        Set(ByVal value As Integer)
            mvarColumnsDistanc = value
        End Set
    End Property
    Public Property RowsDistanc() As Integer
        Get
            RowsDistanc = mvarRowsDistanc
        End Get
        Set(ByVal value As Integer)
            mvarRowsDistanc = value
        End Set
    End Property
    Public Property ColumnsCount() As Integer
        Get
            ColumnsCount = mvarColumnsCount
        End Get
        Set(ByVal value As Integer)
            mvarColumnsCount = value
        End Set
    End Property
    Public Property RowsCount() As Integer
        Get
            RowsCount = mvarRowsCount
        End Get
        Set(ByVal value As Integer)
            mvarRowsCount = value
        End Set
    End Property
    Public Property PageLabelsFont() As Font
        Get
            PageLabelsFont = mvarPageLabelsFont
        End Get
        Set(ByVal value As Font)
            mvarPageLabelsFont = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the ten current values into the old_ fields before marking the record edited, so a
    ''' later Cancel has something to restore; a second Edit overwrites the snapshot with the values
    ''' current at that moment.
    ''' </summary>
    Public Sub Edit()
        old_mvarPage_ID = mvarPage_ID
        old_mvarAddress = mvarAddress
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarLeftCornerDistanc = mvarLeftCornerDistanc
        old_mvarUpCornerDistanc = mvarUpCornerDistanc
        old_mvarColumnsDistanc = mvarColumnsDistanc
        old_mvarRowsDistanc = mvarRowsDistanc
        old_mvarColumnsCount = mvarColumnsCount
        old_mvarRowsCount = mvarRowsCount
        mvarIsEdit = True
    End Sub
    Public Sub Delete()
        mvarIsDeleted = True
    End Sub
    Public Sub AddNew()
        mvarIsNew = True
    End Sub
    ''' <summary>
    ''' Clears the delete and new marks in every case, but restores the snapshot only when the
    ''' record is in edit mode; afterwards Dirty is False.
    ''' </summary>
    Public Sub Cancel()
        mvarIsDeleted = False
        If mvarIsEdit Then
            mvarPage_ID = old_mvarPage_ID
            mvarAddress = old_mvarAddress
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarLeftCornerDistanc = old_mvarLeftCornerDistanc
            mvarUpCornerDistanc = old_mvarUpCornerDistanc
            mvarColumnsDistanc = old_mvarColumnsDistanc
            mvarRowsDistanc = old_mvarRowsDistanc
            mvarColumnsCount = old_mvarColumnsCount
            mvarRowsCount = old_mvarRowsCount
            mvarIsEdit = False
        End If
        mvarIsNew = False
    End Sub
    Public Property IsDeleted() As Boolean
        Get
            IsDeleted = mvarIsDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarIsDeleted = value
        End Set
    End Property
    ''' <summary>
    ''' Handles the three flags in the order edit, new, delete, each on its own, and returns True if
    ''' at least one step succeeded. A data-layer call that returns False shows a message and leaves
    ''' its flag set, so the record stays dirty; exceptions are rethrown unchanged. A duplicate
    ''' Page_ID on a new record returns False at once, so a delete mark on the same object is not
    ''' handled in that call.
    ''' </summary>
    Public Function Update() As Boolean
        Dim oPage As New DBPagesLabel
        Dim retValue As Boolean = False
        If IsEdit Then
            Try
                If (Not oPage.UpdatePage(Page_ID, Address, PageSizeWidth, PageSizeHeight, LeftCornerDistanc, UpCornerDistanc, ColumnsDistanc, RowsDistanc, ColumnsCount, RowsCount, PageLabelsFont)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    ' Leaves IsEdit set, so the next Update tries the change again.
                    Exit Try
                End If
                IsEdit = False
                retValue = True
            Catch
                Throw
            End Try
        End If
        If IsNew Then
            ' Requires Parent to be set: uniqueness is checked against the other objects in the
            ' owning list.
            If Parent.IsUnique(Me) Then
                Try
                    If (Not oPage.InsertPage(Page_ID, Address, PageSizeWidth, PageSizeHeight, LeftCornerDistanc, UpCornerDistanc, ColumnsDistanc, RowsDistanc, ColumnsCount, RowsCount, PageLabelsFont)) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        Exit Try
                    End If
                    IsNew = False
                    retValue = True
                Catch
                    Throw
                End Try
            Else
                Return (False)
            End If
        End If
        If IsDeleted Then
            Try
                If (Not oPage.DeletePage(Page_ID)) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Try
                End If
                ' Removal happens while IsDeleted is still True, which makes the list raise
                ' RecordsCountChanged; clearing the flag first would suppress that event.
                Parent.Remove(Me)
                IsDeleted = False
                retValue = True
            Catch
                Throw
            End Try
        End If
        Return (retValue)
    End Function
End Class
