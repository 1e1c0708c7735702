' A modal picker that loads all Vyrobek items through VyrobekEng into a grid and returns the
' chosen one in SelectedMember. DefaultMember is preselected if the caller set it. Grid selection
' and the binding manager's Position move together, since cmdOK_Click reads oCm.Current. The
' txtKodVyrobku box drives the choice: typing jumps to a match, arrow keys step through rows and
' Enter accepts.
Imports System.Windows.Forms

Public Class frmVyberVyrobek

    Public DefaultMember As Vyrobek
    Public SelectedMember As Vyrobek
    Private oList As VyrobekList


    ''' <summary>
    ''' Focus goes back to the search box on every activation, so its key handlers receive input.
    ''' </summary>
    Private Sub frmVyberVyrobek_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtKodVyrobku.Focus()
    End Sub

    Private Sub frmVyberVyrobek_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim oEng As New VyrobekEng
        oList = oEng.GetAll
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.DataSource = oList

        ' The row is preselected only when the default's index is below Count.
        If Not Me.DefaultMember Is Nothing AndAlso Me.oList.GetIndex(Me.DefaultMember) < Me.oList.Count Then
            Dim oCm As BindingManagerBase
            oCm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
            Me.DataGridView1.Rows(Me.oList.GetIndex(Me.DefaultMember)).Selected = True
            ' cmdOK reads oCm.Current, so the position is set as well.
            oCm.Position = Me.oList.GetIndex(Me.DefaultMember)
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim oCm As BindingManagerBase
        oCm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' Current throws when there is no current item, such as on an empty list; the message is
        ' shown and the result becomes Cancel.
        Try
            Me.SelectedMember = oCm.Current
        Catch ex As Exception
            MsgBox("Není vybrán žádný výrobek !!!", MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try

    End Sub

    ''' <summary>
    ''' Double-click behaves like the OK button. The grid has no DialogResult of its own, so it is
    ''' set here, unless cmdOK_Click cancelled.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        cmdOK_Click(sender, e)
        If Me.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub txtKodVyrobku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodVyrobku.KeyDown

        Dim oCm As BindingManagerBase
        oCm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' Arrow keys step the binding position, which moves the grid's current row while focus
        ' stays in the text box.
        If e.KeyCode = Keys.Down Then
            oCm.Position = oCm.Position + 1
        End If

        If e.KeyCode = Keys.Up Then
            oCm.Position = oCm.Position - 1
        End If

    End Sub

    Private Sub txtKodVyrobku_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodVyrobku.KeyUp
        ' Enter stores the current item through cmdOK_Click, then closes the form with OK.
        If e.KeyCode = Keys.Enter Then
            cmdOK_Click(sender, e)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub txtKodVyrobku_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodVyrobku.TextChanged

        Dim oCm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        ' The typed code is matched by ID; -1 means no match, and the selection is left as it was.
        Dim intIndex As Integer = oList.Find(Me.txtKodVyrobku.Text.Trim, VyrobekList.VyrobekListFindBy.ID)

        If intIndex > -1 Then
            Me.DataGridView1.Rows(intIndex).Selected = True
            ' Scrolls the matched row into view.
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells.Item(0)
            oCm.Position = intIndex
        End If

    End Sub

End Class
