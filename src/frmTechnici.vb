''' <summary>
''' Lists technician records in a grid and opens a detail dialog in a mode chosen by toolbar button
''' or double-click. Load fetches every record once into tmpFormList, which stays bound to the grid
''' and is the state all handlers share. Edit, delete and view hand the dialog the record under the
''' grid's current position, while new hands it a fresh record linked to the list. After an OK
''' result the grid is only repainted, not reloaded, so it shows whatever the dialog changed in the
''' bound objects.
''' </summary>
Public Class frmTechnici
    ''' <summary>
    ''' Filled in Load and bound to the grid; it is also set as the Parent of records created by the
    ''' new button.
    ''' </summary>
    Dim tmpFormList As TechnikList

    Private Sub frmTechnici_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpFormEng As TechnikEng = New TechnikEng()
        tmpFormList = tmpFormEng.GetTechnikAll
        ' Only the columns defined on the grid at design time are shown, not one per property of
        ' Technik.
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.DataSource = tmpFormList
    End Sub


    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Dim frm As New frmTechnici_polozka
        frm.Rezim = frmTechnici_polozka.Rezimy.Edit

        Dim oBM As BindingManagerBase

        ' Asks for the binding manager of the same source and member the grid uses, so Current is
        ' the row the grid highlights.
        oBM = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)

        frm.oTechnik = CType(oBM.Current, Technik)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim frm As New frmTechnici_polozka
        frm.Rezim = frmTechnici_polozka.Rezimy.Novy
        frm.oTechnik = New Technik
        frm.oTechnik.IsNew = True
        ' Links the new record to the displayed list before the dialog saves it.
        frm.oTechnik.Parent = Me.tmpFormList
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        Dim frm As New frmTechnici_polozka
        frm.Rezim = frmTechnici_polozka.Rezimy.Delete

        Dim oBM As BindingManagerBase

        oBM = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)

        frm.oTechnik = CType(oBM.Current, Technik)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click
        Dim frm As New frmTechnici_polozka
        frm.Rezim = frmTechnici_polozka.Rezimy.View

        Dim oBM As BindingManagerBase

        oBM = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)

        frm.oTechnik = CType(oBM.Current, Technik)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Keeps a double-click on an empty grid from opening the edit dialog with no current
        ' record.
        If tmpFormList IsNot Nothing AndAlso tmpFormList.Count > 0 Then
            Me.OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        ' Runs on every cursor move, so the record buttons are enabled only while the list holds
        ' at least one record.
        If tmpFormList.Count > 0 Then
            OpenToolStripButton.Enabled = True
            DeleteToolStripButton.Enabled = True
            ViewToolStripButton.Enabled = True
        Else
            OpenToolStripButton.Enabled = False
            DeleteToolStripButton.Enabled = False
            ViewToolStripButton.Enabled = False
        End If
    End Sub
End Class
