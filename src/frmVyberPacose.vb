''' <summary>
''' Lets the user pick a patient from the full list loaded at form load and bound to the grid, and
''' hands the choice back in SelectedMember. Typing in the RC or surname box re-sorts the shared
''' list by that field and moves both the grid highlight and the binding manager position to the
''' index Find returns, keeping the two in step. The OK button and a double-click read the binding
''' manager's current item, not the grid selection. A new patient can be added through the item form
''' in new mode, prefilled from both search boxes.
''' </summary>
Public Class frmVyberPacose
    Public DefaultMember As Pacient
    Public SelectedMember As Pacient

    ''' <summary>
    ''' Shared by every handler and filled in Load. The search boxes re-sort it, and the indices
    ''' Find returns are used directly as grid row and binding positions.
    ''' </summary>
    Dim oList As PacientList

    Private Sub frmVyberPacose_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        txtRC.Focus()
    End Sub

    Private Sub frmVyberPacose_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim oListE As New PacientEng
        oList = oListE.GetPacientsAll

        ' With generated columns turned off, the grid shows only the columns defined on it.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = oList
        ' DefaultMember must be set before the form loads. The position moves too, because
        ' cmdOK_Click reads oBM.Current, not the grid highlight.
        If Not DefaultMember Is Nothing AndAlso oList.GetIndex(DefaultMember) < oList.Count Then
            DataGridView1.Rows(oList.GetIndex(DefaultMember)).Selected = True
            DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember).Position = oList.GetIndex(DefaultMember)
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim oBM As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Try
            ' If reading or casting the current item fails, the user is warned, DialogResult
            ' becomes Cancel, and SelectedMember keeps its previous value.
            SelectedMember = CType(oBM.Current, Pacient)
        Catch ex As Exception
            MsgBox("Není vybrán žádný pacient !!!", MsgBoxStyle.Exclamation)
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Reuses the OK logic. A failed read leaves DialogResult at Cancel; otherwise it becomes
        ' OK before the form closes.
        cmdOK_Click(sender, e)
        If Me.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub txtRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRC.KeyDown
        Dim oBM As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)

        ' Focus stays in txtRC, which gets it on Activated, so the arrow keys step the current row
        ' here.
        If e.KeyCode = Keys.Down Then
            oBM.Position += 1
        End If

        If e.KeyCode = Keys.Up Then
            oBM.Position -= 1
        End If
    End Sub

    Private Sub txtRC_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRC.TextChanged
        ' Sorts only when the list isn't already ordered by RC. For example, after a surname
        ' search SortedBy is 1, so the first RC keystroke re-sorts and later ones don't.
        If oList.SortedBy <> 0 Then
            oList.Sort("0")
        End If
        Dim oBM As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Dim i As Integer = oList.Find(txtRC.Text.Trim, PacientList.PacientListFindBy.RC)
        ' -1 means no match, and the previous selection and position are left as they are.
        If i > -1 Then
            DataGridView1.Rows(i).Selected = True
            ' Scrolls the grid so the matched row is the first one shown.
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBM.Position = i
        End If
    End Sub

    Private Sub txtPrijmeni_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPrijmeni.TextChanged
        ' Follows the same pattern as the RC search, using sort key 1 and the surname field.
        If oList.SortedBy <> 1 Then
            oList.Sort("1")
        End If
        Dim oBM As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Dim i As Integer = oList.Find(txtPrijmeni.Text.Trim, PacientList.PacientListFindBy.Prijmeni)
        If i > -1 Then
            DataGridView1.Rows(i).Selected = True
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBM.Position = i
        End If
    End Sub

    Private Sub cmdPridejPacose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPridejPacose.Click
        Dim fPacient As New frmPacienti_polozka
        fPacient.Rezim = frmPacienti_polozka.Rezimy.Novy
        Dim oBM As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        fPacient.oPacient = New Pacient
        fPacient.oPacient.IsNew = True
        ' Parent links the new patient to the shown list. After OK, the code treats the grid's
        ' last row as the new patient and selects it both in the grid and in the binding manager.
        fPacient.oPacient.Parent = oList
        fPacient.oPacient.RC = txtRC.Text
        fPacient.oPacient.Prijmeni = txtPrijmeni.Text
        If fPacient.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
            DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBM.Position = DataGridView1.RowCount - 1
        End If
    End Sub
End Class
