' Holds one envelope print layout (page size, sender and receiver text with positions and fonts,
' rotation, logo placement) as an editable record that tracks whether it is new, edited or marked
' for deletion. Callers call Edit before changing properties so the old_ fields hold a snapshot
' that Cancel can copy back; AddNew and Delete only raise flags. Update then pushes each pending
' change through DBEnvelopes and clears the matching flag on success. The owning C_SeznamEnvelopes
' collection, assigned once through Parent, is asked for uniqueness before an insert and drops the
' object after a delete.
Imports System.Runtime.Serialization.Formatters.Binary
Imports FirebirdSql.Data.FirebirdClient
Public Class C_Envelope
    ''' <summary>
    ''' Current values behind the public properties, handed in this same order to UpdatePage and
    ''' InsertPage.
    ''' </summary>
    Private mvarPage_ID As String
    Private mvarPageSizeWidth As Integer
    Private mvarPageSizeHeight As Integer
    Private mvarPageLeftMargin As Integer
    Private mvarReceiver As String
    Private mvarSender As String
    Private mvarPrintSender As Boolean
    Private mvarSender_Left As Integer
    Private mvarSender_Top As Integer
    Private mvarReceiver_Left As Integer
    Private mvarReceiver_Top As Integer
    Private mvarRotate As Boolean
    Private mvarSender_Font As System.Drawing.Font
    Private mvarReceiver_Font As System.Drawing.Font
    Private mvarPrintImage As Boolean
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer
    Private mvarImageLogoHeight As Integer
    Private mvarImageLogoWidth As Integer


    ''' <summary>
    ''' Snapshot written only by Edit and read only by Cancel; the two font fields hold references
    ''' to the same Font objects as the current fields, not separate copies.
    ''' </summary>
    Private old_mvarPage_ID As String
    Private old_mvarAddress As String
    Private old_mvarPageSizeWidth As Integer
    Private old_mvarPageSizeHeight As Integer
    Private old_mvarPageLeftMargin As Integer
    Private old_mvarReceiver As String
    Private old_mvarSender As String
    Private old_mvarPrintSender As Boolean
    Private old_mvarSender_Left As Integer
    Private old_mvarSender_Top As Integer
    Private old_mvarReceiver_Left As Integer
    Private old_mvarReceiver_Top As Integer
    Private old_mvarRotate As Boolean
    Private old_mvarSender_Font As System.Drawing.Font
    Private old_mvarReceiver_Font As System.Drawing.Font
    Private old_mvarPrintImage As Boolean
    Private old_mvarImageLogoTop As Integer
    Private old_mvarImageLogoLeft As Integer
    Private old_mvarImageLogoHeight As Integer
    Private old_mvarImageLogoWidth As Integer


    'local variable to hold parent object reference
    'Private variables for behavior
    Private mvarIsNew As Boolean
    ''' <summary>
    ''' Pending-change flags read by Dirty and by Update, which handles them in the order edit, new,
    ''' delete.
    ''' </summary>
    Private mvarIsEdit As Boolean
    Private mvarIsDeleted As Boolean
    ''' <summary>
    ''' Owning collection; Update needs it for IsUnique on insert and for Remove after delete, so it
    ''' must be set before those paths run.
    ''' </summary>
    Private mvarParent As C_SeznamEnvelopes


    ''' <summary>
    ''' Write-once: assigning Nothing while still unset leaves it unset, so a later assignment still
    ''' works, but once a collection is held any further assignment raises the error below, even
    ''' with the same collection.
    ''' </summary>
    Public Property Parent() As C_SeznamEnvelopes
        Get
            ' Used when referencing parent collection object
            Parent = mvarParent
        End Get
        Set(ByVal Value As C_SeznamEnvelopes)
            ' Make sure parent is only set once
            If mvarParent Is Nothing Then
                mvarParent = Value
            Else
                ' Tell developer they are doing it wrong.
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

    ''' <summary>
    ''' True while any change is pending; it turns False again only after Cancel, or after Update
    ''' has cleared every flag that was set.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Setting True here does not take the snapshot that Edit takes, so a later Cancel would copy
    ''' back whatever the old_ fields held before, which is the field defaults if Edit was never
    ''' called.
    ''' </summary>
    Public Property IsEdit() As Boolean
        Get
            Return mvarIsEdit
        End Get
        Set(ByVal Value As Boolean)
            mvarIsEdit = Value
        End Set
    End Property
    Public Property IsNew() As Boolean
        Get
            Return mvarIsNew
        End Get
        Set(ByVal Value As Boolean)
            mvarIsNew = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain accessors: none of these setters validates input or marks the object edited, so
    ''' callers must call Edit first for Cancel to restore and for Update to write the change.
    ''' </summary>
    Public Property Page_ID() As String
        Get
            Page_ID = mvarPage_ID
        End Get
        Set(ByVal Value As String)
            mvarPage_ID = Value
        End Set
    End Property
    Public Property PageSizeWidth() As Integer
        Get
            PageSizeWidth = mvarPageSizeWidth
        End Get
        Set(ByVal Value As Integer)
            mvarPageSizeWidth = Value
        End Set
    End Property
    Public Property PageSizeHeight() As Integer
        Get
            PageSizeHeight = mvarPageSizeHeight
        End Get
        Set(ByVal Value As Integer)
            mvarPageSizeHeight = Value
        End Set
    End Property
    Public Property PageLeftMargin() As Integer
        Get
            PageLeftMargin = mvarPageLeftMargin
        End Get
        Set(ByVal Value As Integer)
            mvarPageLeftMargin = Value
        End Set
    End Property
    Public Property Receiver() As String
        Get
            Receiver = mvarReceiver
        End Get
        Set(ByVal Value As String)
            mvarReceiver = Value
        End Set
    End Property
    Public Property Sender() As String
        Get
            Sender = mvarSender
        End Get
        Set(ByVal Value As String)
            mvarSender = Value
        End Set
    End Property
    Public Property PrintSender() As Boolean
        Get
            PrintSender = mvarPrintSender
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintSender = Value
        End Set
    End Property
    Public Property Sender_Left() As Integer
        Get
            Sender_Left = mvarSender_Left
        End Get
        Set(ByVal Value As Integer)
            mvarSender_Left = Value
        End Set
    End Property
    Public Property Sender_Top() As Integer
        Get
            Sender_Top = mvarSender_Top
        End Get
        Set(ByVal Value As Integer)
            mvarSender_Top = Value
        End Set
    End Property
    Public Property Receiver_Left() As Integer
        Get
            Receiver_Left = mvarReceiver_Left
        End Get
        Set(ByVal Value As Integer)
            mvarReceiver_Left = Value
        End Set
    End Property
    Public Property Receiver_Top() As Integer
        Get
            Receiver_Top = mvarReceiver_Top
        End Get
        Set(ByVal Value As Integer)
            mvarReceiver_Top = Value
        End Set
    End Property
    Public Property Rotate() As Boolean
        Get
            Rotate = mvarRotate
        End Get
        Set(ByVal Value As Boolean)
            mvarRotate = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the caller's Font reference as is, so the object shares that Font with whoever passed
    ''' it in.
    ''' </summary>
    Public Property Sender_Font() As System.Drawing.Font
        Get
            Sender_Font = mvarSender_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            mvarSender_Font = Value
        End Set
    End Property
    Public Property Receiver_Font() As System.Drawing.Font
        Get
            Receiver_Font = mvarReceiver_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            mvarReceiver_Font = Value
        End Set
    End Property
    Public Property PrintImage() As Boolean
        Get
            PrintImage = mvarPrintImage
        End Get
        Set(ByVal Value As Boolean)
            mvarPrintImage = Value
        End Set
    End Property
    Public Property ImageLogoTop() As Integer
        Get
            ImageLogoTop = mvarImageLogoTop
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoTop = Value
        End Set
    End Property
    Public Property ImageLogoLeft() As Integer
        Get
            ImageLogoLeft = mvarImageLogoLeft
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoLeft = Value
        End Set
    End Property
    Public Property ImageLogoHeight() As Integer
        Get
            ImageLogoHeight = mvarImageLogoHeight
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoHeight = Value
        End Set
    End Property
    Public Property ImageLogoWidth() As Integer
        Get
            ImageLogoWidth = mvarImageLogoWidth
        End Get
        Set(ByVal Value As Integer)
            mvarImageLogoWidth = Value
        End Set
    End Property
    ''' <summary>
    ''' Copies every current value into the old_ fields and then marks the object edited. Calling
    ''' Edit twice overwrites the first snapshot: with Sender_Left at 10, Edit, set 25, Edit, set
    ''' 40, Cancel gives 25, not 10.
    ''' </summary>
    Public Sub Edit()
        old_mvarPage_ID = mvarPage_ID
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarPageLeftMargin = mvarPageLeftMargin
        old_mvarReceiver = mvarReceiver
        old_mvarSender = mvarSender
        old_mvarPrintSender = mvarPrintSender
        old_mvarSender_Left = mvarSender_Left
        old_mvarSender_Top = mvarSender_Top
        old_mvarReceiver_Left = mvarReceiver_Left
        old_mvarReceiver_Top = mvarReceiver_Top
        old_mvarRotate = mvarRotate
        old_mvarSender_Font = mvarSender_Font
        old_mvarReceiver_Font = mvarReceiver_Font
        old_mvarPrintImage = mvarPrintImage
        old_mvarImageLogoTop = mvarImageLogoTop
        old_mvarImageLogoLeft = mvarImageLogoLeft
        old_mvarImageLogoHeight = mvarImageLogoHeight
        old_mvarImageLogoWidth = mvarImageLogoWidth
        mvarIsEdit = True
    End Sub
    ''' <summary>
    ''' Only flags the object; the row is deleted and the object removed from Parent when Update
    ''' runs.
    ''' </summary>
    Public Sub Delete()
        ' Flag object for deletion
        mvarIsDeleted = True
    End Sub
    ''' <summary>
    ''' Only flags the object; the property values already set are what Update inserts once
    ''' Parent.IsUnique accepts them.
    ''' </summary>
    Public Sub AddNew()
        mvarIsNew = True
    End Sub
    ''' <summary>
    ''' Drops every pending change; this restores values only if Edit ran, and it never removes the
    ''' object from Parent.
    ''' </summary>
    Public Sub Cancel()

        ' The delete flag is cleared whether or not the object was in edit mode.
        mvarIsDeleted = False

        ' was it in edit mode?
        If mvarIsEdit Then
            ' Need to reset all values to what they were
            ' prior to beginning edit.. 
            ' Typically this is done with member variables
            ' that are used to store old values.
            mvarPage_ID = old_mvarPage_ID
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarPageLeftMargin = old_mvarPageLeftMargin
            mvarReceiver = old_mvarReceiver
            mvarSender = old_mvarSender
            mvarPrintSender = old_mvarPrintSender
            mvarSender_Left = old_mvarSender_Left
            mvarSender_Top = old_mvarSender_Top
            mvarReceiver_Left = old_mvarReceiver_Left
            mvarReceiver_Top = old_mvarReceiver_Top
            mvarRotate = old_mvarRotate
            mvarSender_Font = old_mvarSender_Font
            mvarReceiver_Font = old_mvarReceiver_Font
            mvarPrintImage = old_mvarPrintImage
            mvarImageLogoTop = old_mvarImageLogoTop
            mvarImageLogoLeft = old_mvarImageLogoLeft
            mvarImageLogoHeight = old_mvarImageLogoHeight
            mvarImageLogoWidth = old_mvarImageLogoWidth
            mvarIsEdit = False
        End If
        ' A new object keeps its current values and stays in the parent collection; it is simply
        ' no longer due for an insert.
        mvarIsNew = False
    End Sub
    Public Property IsDeleted() As Boolean
        Get
            Return mvarIsDeleted
        End Get
        Set(ByVal Value As Boolean)
            mvarIsDeleted = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs the edit, insert and delete branches in that order, so one object can hit more than one
    ''' of them in a single call. It returns True if any branch succeeded, so a successful update
    ''' followed by a failed delete still returns True.
    ''' </summary>
    Public Function Update() As Boolean
        ' Local variables
        Dim oDBEnvelopes As DBEnvelopes = New Laborator.DBEnvelopes()
        Dim bolReturnVal As Boolean = False

        If Me.IsEdit Then
            Try
                Dim blnRetValue As Boolean
                blnRetValue = oDBEnvelopes.UpdatePage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth)
                ' On a False result the message box is shown and Exit Try skips clearing IsEdit,
                ' so the object stays dirty and a later Update tries again.
                If blnRetValue = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Try
                End If
                Me.IsEdit = False
                bolReturnVal = True
            Catch
                ' Rethrows the original exception unchanged; no flag has been cleared at this
                ' point.
                Throw
            End Try
        End If

        If Me.IsNew Then
            ' A False from IsUnique returns at once, leaving IsNew set and skipping the delete
            ' branch even if that flag is set too.
            If Me.Parent.IsUnique(Me) = True Then
                Try
                    Dim blnRetValue As Boolean
                    blnRetValue = oDBEnvelopes.InsertPage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth)

                    ' As with the edit branch, a False result leaves IsNew set so the insert can
                    ' be retried.
                    If blnRetValue = False Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                        Exit Try
                    End If
                    Me.IsNew = False
                    bolReturnVal = True
                Catch
                    Throw
                End Try
            Else
                Return False
            End If

        End If


        ' The delete branch uses only Page_ID; the other values are not sent.
        If Me.IsDeleted Then
            Try
                Dim blnRetValue As Boolean
                blnRetValue = oDBEnvelopes.DeletePage(Page_ID)
                If blnRetValue = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Exit Try
                End If
                ' The object leaves the collection only after the database delete reports success,
                ' so a failed delete leaves it both listed and flagged.
                Me.Parent.Remove(Me)
                Me.IsDeleted = False
                bolReturnVal = True
            Catch
                Throw
            End Try
        End If
        Return bolReturnVal
    End Function

End Class
