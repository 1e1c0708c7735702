''' <summary>
''' Šablona pro práci s položkami v seznamech(rovina pohledů)
''' </summary>
Public Class frmPacienti
    Dim tmpFormList As PacientList


    ''' <summary>
    ''' Načtení dat do formulářového seznamu
    ''' </summary>
    Private Sub frmPacienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Použijeme metody datové vrstvy pro načtení všech položek seznamu
        Dim oPacientE As New PacientEng
        ' The whole list is loaded once here. The later Refresh calls only repaint the grid and
        ' never query again.
        tmpFormList = oPacientE.GetPacientsAll()

        'naplneni DataGridView
        Me.DataGridView1.AutoGenerateColumns = False

        ' AutoGenerateColumns is off, so only the designer columns show, each matched to a Pacient
        ' property by its DataPropertyName.
        Me.DataGridView1.DataSource = tmpFormList

    End Sub
    ''' <summary>
    ''' zapnuti editace polozky
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click

        Dim frmItemEdit As New frmPacienti_polozka

        'nastaveni rezimu formulare Detail
        frmItemEdit.Rezim = frmPacienti_polozka.Rezimy.Edit

        'zjisteni aktualni polozky v gridu
        Dim cm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        'nastaveni aktualni polozky do formulare
        frmItemEdit.oPacient = CType(cm.Current, Pacient)

        'zobrazeni Detailu
        If frmItemEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            'refresh gridu
            DataGridView1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' zalozeni o vlozeni polozky
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        'nastaveni formulare
        Dim frmItemEdit As New frmPacienti_polozka

        'nastaveni rezimu formulare Novy
        frmItemEdit.Rezim = frmPacienti_polozka.Rezimy.Novy

        'vytvoreni nove polozky
        frmItemEdit.oPacient = New Pacient
        frmItemEdit.oPacient.IsNew = True
        ' Parent refers to the same list the grid is bound to. This form never adds the new item
        ' to the list itself.
        frmItemEdit.oPacient.Parent = tmpFormList

        'zobrazeni formu Detail
        If frmItemEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            'refresh gridu
            DataGridView1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Smazani polozky
    ''' </summary>
    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        ' This takes the current row from the BindingContext, the same way Open and View do.
        ' MultiSelect is off, so that is one patient.
        Dim frmItemEdit As New frmPacienti_polozka

        'nastaveni rezimu formulare Detail
        frmItemEdit.Rezim = frmPacienti_polozka.Rezimy.Delete

        'zjisteni aktualni polozky v gridu
        Dim cm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        'nastaveni aktualni polozky do formulare
        frmItemEdit.oPacient = CType(cm.Current, Pacient)

        'zobrazeni formu Detail
        If frmItemEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            'refresh gridu
            DataGridView1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Zobrazeni polozky pro vypis
    ''' </summary>
    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click
        Dim frmItemEdit As New frmPacienti_polozka

        'nastaveni rezimu formulare Detail
        frmItemEdit.Rezim = frmPacienti_polozka.Rezimy.View

        'zjisteni aktualni polozky v gridu
        Dim cm As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        'nastaveni aktualni polozky do formulare
        frmItemEdit.oPacient = CType(cm.Current, Pacient)

        'zobrazeni formu Detail
        If frmItemEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
            'refresh gridu
            DataGridView1.Refresh()
        End If

    End Sub


    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' This follows the Open button's state, so double-clicking an empty grid does not open the
        ' editor without a current item.
        If OpenToolStripButton.Enabled Then
            OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The designer starts Open, Delete and View disabled. This is the only place that turns them
    ''' on, and only when the list has at least one item.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        'Řízení ToolStripMenu
        'Není-li žádná položka povolím pouze Novy
        If tmpFormList.Count > 0 Then
            'je alespon jedna polozka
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
