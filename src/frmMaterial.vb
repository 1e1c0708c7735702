''' <summary>
''' Shows the materials returned by MaterialEng.GetAll in a grid, and opens frmMaterial_polozka as a
''' modal dialog to create, edit, view or delete one. The loaded list is kept in tmplist. The grid
''' binds to it, a new material gets it as Parent, and its count decides whether the row buttons are
''' enabled. Each button handler sets the dialog's mode and material before ShowDialog. It repaints
''' the grid when the dialog returns OK and disposes the dialog afterwards.
''' </summary>
Public Class frmMaterial

    Private tmplist As MaterialList

    Private Sub frmMaterial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oMaterialEng As MaterialEng
        oMaterialEng = New MaterialEng
        tmplist = oMaterialEng.GetAll()
        ' With auto-generation off, the grid shows only the columns defined on it, not one column
        ' for each Material property.
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.DataSource = tmplist
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        'Edit
        Dim frmPolozka As frmMaterial_polozka
        Dim oBM As BindingManagerBase

        frmPolozka = New frmMaterial_polozka
        frmPolozka.Rezim = frmMaterial_polozka.Rezimy.Edit
        ' The grid's BindingContext, asked for the same DataSource and DataMember, returns the
        ' manager the grid uses, so Current is the material in the selected row.
        oBM = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        ' The dialog gets this same object, not a copy, so changes it makes show in the grid after
        ' Refresh.
        frmPolozka.oMaterial = CType(oBM.Current, Material)


        If frmPolozka.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Refresh only repaints the grid from the bound objects and does not load the list
            ' again from MaterialEng.
            DataGridView1.Refresh()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' whatever the dialog result.
        frmPolozka.Dispose()

    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripButton.Click
        'Delete
        Dim frmPolozka As frmMaterial_polozka
        Dim oBM As BindingManagerBase

        frmPolozka = New frmMaterial_polozka
        frmPolozka.Rezim = frmMaterial_polozka.Rezimy.Delete
        oBM = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frmPolozka.oMaterial = CType(oBM.Current, Material)

        If frmPolozka.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
        frmPolozka.Dispose()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewToolStripButton.Click
        'New
        Dim frmPolozka As frmMaterial_polozka

        frmPolozka = New frmMaterial_polozka
        frmPolozka.Rezim = frmMaterial_polozka.Rezimy.Novy
        frmPolozka.oMaterial = New Material
        frmPolozka.oMaterial.IsNew = True
        ' No grid row is read here, so New also works on an empty list; the material is linked to
        ' tmplist through Parent and is not added to it in this form.
        frmPolozka.oMaterial.Parent = tmplist

        If frmPolozka.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
        frmPolozka.Dispose()
    End Sub

    Private Sub ViewToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewToolStripButton.Click
        'View
        Dim frmPolozka As frmMaterial_polozka
        Dim oBM As BindingManagerBase

        frmPolozka = New frmMaterial_polozka
        frmPolozka.Rezim = frmMaterial_polozka.Rezimy.View
        oBM = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frmPolozka.oMaterial = CType(oBM.Current, Material)

        If frmPolozka.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
        frmPolozka.Dispose()
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Follows the Open button, so a double-click on an empty list opens nothing.
        If OpenToolStripButton.Enabled Then
            OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.CurrentCellChanged
        ' Count is checked again on every current-cell change. With 0 items, Open, Delete and View
        ' are disabled, which also blocks the double-click path.
        If tmplist.Count > 0 Then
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
