''' <summary>
''' Shows the companies returned by CompanyEng in a grid and opens frmFirmy_polozka as a modal
''' dialog in edit, new, delete or view mode. tmpCompanyList is both the grid's data source and the
''' Parent handed to a new Company. When a dialog returns OK the grid is refreshed, and after a
''' delete the grey shading of deleted rows is applied again. The row-based toolbar buttons follow
''' whether the list has any items.
''' </summary>
Public Class frmFirmy

    ''' <summary>
    ''' Filled once in Load and read later by the new-record handler and the button toggling in
    ''' CurrentCellChanged.
    ''' </summary>
    Dim tmpCompanyList As CompanyList


    Private Sub frmFirmy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oEngine As New CompanyEng

        tmpCompanyList = oEngine.GetZakazniciAll(False)
        ' Only the columns defined on the grid in the designer are shown, not one per Company
        ' property.
        DataGridView1.AutoGenerateColumns = False

        DataGridView1.DataSource = tmpCompanyList


        ' Runs after binding because it reads each row's DataBoundItem.
        ColorMyGrid()
    End Sub

    Public Sub ColorMyGrid()

        Dim oZakaznik As Company
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The bound object is assigned to a Company variable, so any other item type in the
            ' list would fail here.
            oZakaznik = row.DataBoundItem

            If oZakaznik.Deleted Then
                row.DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
            End If
        Next


    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click

        Dim frm As New frmFirmy_polozka

        frm.Rezim = frmFirmy_polozka.Rezimy.Edit

        Dim bm As BindingManagerBase

        ' The grid's own DataSource and DataMember select the binding manager that tracks the
        ' grid's current row, so Current is the selected Company.
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        frm.oMember = bm.Current

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click

        Dim frm As New frmFirmy_polozka

        frm.Rezim = frmFirmy_polozka.Rezimy.Novy

        Dim setting As New Setting
        setting.LoadSetting()


        frm.oMember = New Company
        ' A new company starts with this default invoice text, which the dialog can change.
        frm.oMember.NavrhovanyTextFaktury = "Faktura za provedené stomatologické práce v laboratoři dle přílohy."

        frm.oMember.IsNew = True
        ' Links the new Company to the list shown in the grid.
        frm.oMember.Parent = tmpCompanyList

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click

        Dim frm As New frmFirmy_polozka

        frm.Rezim = frmFirmy_polozka.Rezimy.Delete

        Dim bm As BindingManagerBase

        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        frm.oMember = bm.Current

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
            ' Deleted rows stay in the list, so shading is applied again rather than the row being
            ' removed.
            ColorMyGrid()
        End If

    End Sub


    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click

        Dim frm As New frmFirmy_polozka

        frm.Rezim = frmFirmy_polozka.Rezimy.View

        Dim bm As BindingManagerBase

        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        frm.oMember = bm.Current

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If

    End Sub

 
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Skipped when Open is disabled, so an empty list never opens the edit dialog.
        If OpenToolStripButton.Enabled Then
            OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick


    End Sub

    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged

        ' For example, a Count of 0 disables Open, Delete and View, while a Count of 1 or more
        ' enables all three.
        If tmpCompanyList.Count > 0 Then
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
