' A modal picker that loads all Technik items through TechnikEng into a grid and returns the
' chosen one in SelectedMember. DefaultMember, if set before loading, is preselected. Each handler
' sets the binding manager's Position together with the grid selection, because cmdOK_Click reads
' the result from Current. The txtID box drives the choice: typing jumps to a matching ID, arrow
' keys step through rows, and a new technician can be added.
Imports System.Windows.Forms

Public Class frmVyberTechnika

    Public DefaultMember As Technik
    ''' <summary>
    ''' Filled by cmdOK_Click from the current binding item and left unchanged when there is no
    ''' current item.
    ''' </summary>
    Public SelectedMember As Technik
    Private oList As TechnikList

    ''' <summary>
    ''' Focus goes back to txtID on every activation, so typing and arrow keys reach its handlers.
    ''' </summary>
    Private Sub frmVyberTechnika_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtID.Focus()
    End Sub
    Private Sub frmVyberTechnika_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oEng As New TechnikEng
        oList = oEng.GetTechnikAll
        ' With AutoGenerateColumns off, only the columns defined on the grid are shown.
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.DataSource = oList

        ' The index is used as a row only when it is below Count.
        If Not DefaultMember Is Nothing AndAlso oList.GetIndex(DefaultMember) < oList.Count Then
            Me.DataGridView1.Rows(oList.GetIndex(DefaultMember)).Selected = True
            ' cmdOK reads the binding manager's Current, so the position is set as well.
            Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember).Position = oList.GetIndex(DefaultMember)
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim oCm As BindingManagerBase
        oCm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' Current throws when there is no current item, for example when the list is empty; that
        ' case is reported and turned into Cancel.
        Try
            SelectedMember = oCm.Current
        Catch ex As Exception
            MsgBox("Není vybrán žádný technik !!!", MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try

    End Sub

    ''' <summary>
    ''' Double-click behaves like the OK button. The grid has no DialogResult of its own, so it is
    ''' set here, unless cmdOK_Click cancelled.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Call cmdOK_Click(sender, e)
        If Me.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown

        Dim oCm As BindingManagerBase
        oCm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' Arrow keys move the binding position, and with it the grid's current row, while focus
        ' stays in the text box.
        If e.KeyCode = Keys.Down Then
            oCm.Position = oCm.Position + 1
        End If

        If e.KeyCode = Keys.Up Then
            oCm.Position = oCm.Position - 1
        End If

    End Sub


    Private Sub txtID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.TextChanged

        Dim oCm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' A result of -1 means no ID matches the trimmed text, and the selection stays as it was.
        Dim intIndex As Integer = oList.Find(Me.txtID.Text.Trim, TechnikList.TechnikListFindBy.ID)

        If intIndex > -1 Then
            Me.DataGridView1.Rows(intIndex).Selected = True
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells.Item(0)
            oCm.Position = intIndex
        End If

    End Sub

    Private Sub cmdPridejTechnika_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPridejPacose.Click

        Dim oFrm As New frmTechnici_polozka
        oFrm.Rezim = frmTechnici_polozka.Rezimy.Novy

        Dim oCm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        ' The new Technik gets oList as Parent and the typed text as its ID, so an ID that found
        ' no match can be used for the new entry.
        oFrm.oTechnik = New Technik
        oFrm.oTechnik.IsNew = True
        oFrm.oTechnik.Parent = oList
        oFrm.oTechnik.ID = Me.txtID.Text

        If oFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' After OK, the last grid row is selected, scrolled into view and made current.
            Me.DataGridView1.Refresh()
            Me.DataGridView1.Rows(Me.DataGridView1.RowCount - 1).Selected = True
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells.Item(0)
            oCm.Position = Me.DataGridView1.RowCount - 1
        End If

    End Sub

End Class
