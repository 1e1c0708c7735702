''' <summary>
''' Shows all products from VyrobekEng in a grid and opens each one in the frmVyrobky_polozka dialog
''' to create, edit, view or delete it. Load fills tmpFormList, and every toolbar action shares that
''' list: a new item receives it as Parent, while the other modes pass the grid's current bound
''' item. After the dialog returns OK, the grid is repainted. Open, View and Delete are enabled only
''' while the list has items, and this is re-checked on each current-cell change.
''' </summary>
Public Class frmVyrobky
    ''' <summary>
    ''' The list serves as the grid's data source. It is also the Parent of new items and the count
    ''' behind button enabling.
    ''' </summary>
    Dim tmpFormList As VyrobekList

    Private Sub frmVyrobky_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim eng As New VyrobekEng
        tmpFormList = eng.GetAll
        ' With auto-generation off, the grid shows only its predefined columns.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = tmpFormList
    End Sub

    Private Sub NewToolStripButton_Click(sender As Object, e As EventArgs) Handles NewToolStripButton.Click
        Dim frm As New frmVyrobky_polozka
        frm.Rezim = frmVyrobky_polozka.Rezimy.Novy
        frm.oVyrobek = New Vyrobek
        frm.oVyrobek.IsNew = True
        ' This handler never adds the item itself. The item is only linked to the list through
        ' Parent.
        frm.oVyrobek.Parent = tmpFormList
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' Refresh only repaints the grid; it does not reload data from VyrobekEng.
            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub OpenToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenToolStripButton.Click
        Dim frm As New frmVyrobky_polozka
        frm.Rezim = frmVyrobky_polozka.Rezimy.Edit
        Dim cm As BindingManagerBase
        ' Using the same DataSource and DataMember as the grid returns its binding manager, so
        ' Current is the selected row's object.
        cm = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        frm.oVyrobek = cm.Current
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub ViewToolStripButton_Click(sender As Object, e As EventArgs) Handles ViewToolStripButton.Click
        Dim frm As New frmVyrobky_polozka
        frm.Rezim = frmVyrobky_polozka.Rezimy.View
        Dim cm As BindingManagerBase
        cm = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        frm.oVyrobek = cm.Current
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DeleteToolStripButton_Click(sender As Object, e As EventArgs) Handles DeleteToolStripButton.Click
        Dim frm As New frmVyrobky_polozka
        frm.Rezim = frmVyrobky_polozka.Rezimy.Delete
        Dim cm As BindingManagerBase
        cm = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        frm.oVyrobek = cm.Current
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking a cell opens the product in Edit mode, the same as the Open button, and
        ' only while that button is enabled.
        If OpenToolStripButton.Enabled Then
            OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        ' This tests the list size, not whether a row is actually selected.
        If (tmpFormList.Count > 0) Then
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
