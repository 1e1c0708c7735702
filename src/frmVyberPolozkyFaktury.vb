''' <summary>
''' Lets the user move orders between two grid-bound lists, the ones still available and the ones
''' picked for an invoice. The caller must assign PolozkyKVyberu and VybranePolozky before the form
''' loads, because Load binds them to the grids. Each move takes the selected rows out of one list
''' and adds them to the other. It also sets the item's two flags, PridanoDoFaktury and
''' VyjmutoZFaktury, to opposite values. Double-clicking a grid does the same as that grid's button.
''' </summary>
Public Class frmVyberPolozkyFaktury

    Public VybranePolozky As ZakazkaList
    Public PolozkyKVyberu As ZakazkaList
    Dim oList As ZakazkaList

    Private Sub frmVyberPolozkyFaktury_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turning off auto-generation keeps the grid to its designer-defined columns instead of
        ' one column per public property.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = PolozkyKVyberu

        DataGridView2.AutoGenerateColumns = False
        DataGridView2.DataSource = VybranePolozky
    End Sub

    Private Sub btnPridatDoFaktury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPridatDoFaktury.Click
        For Each oRow As DataGridViewRow In DataGridView1.SelectedRows
            Dim oZakazka As Zakazka = CType(oRow.DataBoundItem, Zakazka)
            PolozkyKVyberu.Remove(oZakazka)
            VybranePolozky.Add(oZakazka, False)
            ' The two flags are always set as a pair, so after any move exactly one of them is
            ' true.
            oZakazka.PridanoDoFaktury = True
            oZakazka.VyjmutoZFaktury = False
        Next
    End Sub

    Private Sub btnVyjmoutZFaktury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVyjmoutZFaktury.Click
        For Each oRow As DataGridViewRow In DataGridView2.SelectedRows
            Dim oZakazka As Zakazka = CType(oRow.DataBoundItem, Zakazka)
            PolozkyKVyberu.Add(oZakazka, False)
            VybranePolozky.Remove(oZakazka)
            oZakazka.PridanoDoFaktury = False
            oZakazka.VyjmutoZFaktury = True
        Next
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The handler ignores sender and e, so a double-click moves every selected row, not only
        ' the clicked cell.
        btnPridatDoFaktury_Click(sender, e)
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        btnVyjmoutZFaktury_Click(sender, e)
    End Sub
End Class
