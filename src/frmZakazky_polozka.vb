''' <summary>
''' A form for viewing, creating, editing or deleting one order (oZakazka) together with its items
''' (oPolozkaZakazkyList). The caller sets Rezim and oZakazka before showing it. Load fills and
''' locks the controls to suit the mode. A new order must first be saved through
''' cmdZadejPolozkuZakazky, which checks that a patient, customer and technician are chosen, calls
''' Update and only then reveals the item group and OK/Cancel. The item toolbar opens
''' frmPolozkaZakazky_polozka on the grid's current row, and after OK the order's Cena is recomputed
''' as the sum of the item prices. cmdOK writes the form back and saves, or in Delete mode marks
''' every item and then the order deleted.
''' </summary>
Public Class frmZakazky_polozka
    Public Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum
    ''' <summary>
    ''' Nothing makes this 0, which matches no member. Left so, Load runs FormWrite and shows the
    ''' existing-order buttons but never fills the fields from oZakazka.
    ''' </summary>
    Public Rezim As Rezimy = Nothing
    Public oZakazka As Zakazka
    ''' <summary>
    ''' This is the grid's data source. Load replaces it with oZakazka.PolozkyZakazky for an
    ''' existing order and with a fresh empty list in Novy mode.
    ''' </summary>
    Public oPolozkaZakazkyList As PolozkaZakazkyList
    Private Sub frmZakazky_polozka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' oZakazka must be set before Load, since the binding reads its Cena property.
        txtCena.DataBindings.Add("Text", oZakazka, "Cena")
        If Me.Rezim = Rezimy.Edit Or Me.Rezim = Rezimy.Delete Or Me.Rezim = Rezimy.View Then
            LoadFromObject(oZakazka)
            Me.oPolozkaZakazkyList = Me.oZakazka.PolozkyZakazky
        End If
        If Me.Rezim = Rezimy.View Or Me.Rezim = Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
            If Me.Rezim = Rezimy.Edit Then
                ' The ID can be typed only in Novy mode. LoadFromForm copies txtID back into
                ' oZakazka.ID, so an unlocked box in Edit would change the order's key.
                txtID.ReadOnly = True
            End If
        End If
        'tlačítka grupy položek
        If Me.Rezim = Rezimy.Novy Then
            GroupBox2.Visible = False
            cmdOK.Visible = False
            cmdCancel.Visible = False
            cmdZadejPolozkuZakazky.Visible = True
            cmdStornoNoveZakazky.Visible = True
            Me.oPolozkaZakazkyList = New PolozkaZakazkyList
            ' LoadFromObject is skipped for a new order, so the status is taken here. Stav is used
            ' directly as the combo position, e.g. Stav 0 selects the first entry.
            Me.cbStav.SelectedIndex = Me.oZakazka.Stav
        Else
            GroupBox2.Visible = True
            cmdOK.Visible = True
            cmdCancel.Visible = True
            cmdZadejPolozkuZakazky.Visible = False
            cmdStornoNoveZakazky.Visible = False

        End If
        ' With generation off, only the grid's predefined columns are shown.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = Me.oPolozkaZakazkyList

    End Sub
    ''' <summary>
    ''' Zakaznik, Pacient and Technik must all be set on the order, or reading their names fails.
    ''' </summary>
    Private Sub LoadFromObject(ByRef tmpObject As Zakazka)
        txtID.Text = tmpObject.ID
        txtZakaznik.Text = tmpObject.Zakaznik.Nazev
        txtPacient.Text = tmpObject.Pacient.Jmeno & " " & tmpObject.Pacient.Prijmeni
        txtTechnik.Text = tmpObject.Technik.Jmeno & " " & tmpObject.Technik.Prijmeni
        dtpZadani.Value = tmpObject.DatumZadani
        dtpDokonceni.Value = tmpObject.DatumDokonceni
        cbStav.SelectedIndex = tmpObject.Stav
    End Sub
    ''' <summary>
    ''' Copies only the ID, the dates and the status. Customer, patient and technician are written
    ''' straight onto oZakazka by their selection buttons, and Cena by the item handlers.
    ''' </summary>
    Private Sub LoadFromForm(ByRef tmpObject As Zakazka)
        tmpObject.ID = txtID.Text
        tmpObject.DatumZadani = dtpZadani.Value
        tmpObject.DatumDokonceni = dtpDokonceni.Value
        tmpObject.Stav = cbStav.SelectedIndex
    End Sub
    ''' <summary>
    ''' Unlike FormWrite, this also disables the technician button, the status combo and the item
    ''' group.
    ''' </summary>
    Private Sub FormReadOnly()
        btnPacientVyber.Enabled = False
        btnZakaznikVyber.Enabled = False
        btnTechnikVyber.Enabled = False
        dtpZadani.Enabled = False
        dtpDokonceni.Enabled = False
        cbStav.Enabled = False
        GroupBox2.Enabled = False
    End Sub

    ''' <summary>
    ''' The technician button, cbStav and GroupBox2 are left in whatever state the form already had.
    ''' </summary>
    Private Sub FormWrite()
        btnPacientVyber.Enabled = True
        btnZakaznikVyber.Enabled = True
        dtpZadani.Enabled = True
        dtpDokonceni.Enabled = True
    End Sub

    ''' <summary>
    ''' Novy and Edit differ only in IsEdit being set before Update. oSetting is used only by
    ''' Delete.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim oSetting As New Setting
        Select Case Rezim
            Case Rezimy.Novy
                LoadFromForm(oZakazka)
                oZakazka.Update()
            Case Rezimy.Edit
                LoadFromForm(oZakazka)
                oZakazka.IsEdit = True
                oZakazka.Update()
            Case Rezimy.Delete
                ' The loop ends only when Count reaches 0, so it relies on NextItem or the deleted
                ' item's Update taking the item out of the list.
                While oPolozkaZakazkyList.Count > 0
                    Dim oPolozka As PolozkaZakazky = oPolozkaZakazkyList.NextItem
                    oPolozka.IsDeleted = True
                    oPolozka.Update()
                End While
                oSetting.LoadSetting()
                ' If the deleted order holds the latest label number, the stored counter steps
                ' back one, e.g. ID 120 with CisloStitku 120 leaves 119.
                If oZakazka.ID = oSetting.CisloStitku Then
                    oSetting.CisloStitku = oSetting.CisloStitku - 1
                    oSetting.SaveSetting()
                End If
                oZakazka.IsDeleted = True
                oZakazka.Update()

        End Select
    End Sub

    Private Sub btnZakaznikVyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakaznikVyber.Click
        Dim VyberFirmu As New frmVyberFirmu
        ' The customer may change only while FakturaID is empty. Once the order belongs to an
        ' invoice, a message refuses the change.
        If oZakazka.FakturaID = "" Then
            If oZakazka.ZakaznikID <> "" Then
                VyberFirmu.DefaultMember = oZakazka.Zakaznik
            End If
            If VyberFirmu.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                oZakazka.Zakaznik = VyberFirmu.SelectedMember
                txtZakaznik.Text = VyberFirmu.SelectedMember.Nazev
            End If
        Else
            MsgBox("Zakázka je přidána do faktury, nelze ji měnit zákazníka !")
        End If
    End Sub

    Private Sub btnPacientVyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPacientVyber.Click
        Dim PacientVyber As New frmVyberPacose
        ' An existing patient is preselected in the picker.
        If oZakazka.PacientRC <> "" Then
            PacientVyber.DefaultMember = oZakazka.Pacient
        End If
        If PacientVyber.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            oZakazka.Pacient = PacientVyber.SelectedMember
            ' The order stores the birth number and "Prijmeni Jmeno", while the text box shows
            ' "Jmeno Prijmeni".
            oZakazka.PacientRC = oZakazka.Pacient.RC
            oZakazka.PacientJmeno = oZakazka.Pacient.Prijmeni & " " & oZakazka.Pacient.Jmeno
            txtPacient.Text = PacientVyber.SelectedMember.Jmeno & " " & PacientVyber.SelectedMember.Prijmeni
        End If
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim oPolozkaZakazky_polozka As New frmPolozkaZakazky_polozka
        oPolozkaZakazky_polozka.Rezim = frmPolozkaZakazky_polozka.Rezimy.Novy
        oPolozkaZakazky_polozka.oPolozkaZakazky = New PolozkaZakazky
        oPolozkaZakazky_polozka.oPolozkaZakazky.IsNew = True
        ' The new item gets the list as Parent and the order's ID. In Novy mode this button is
        ' reachable only after cmdZadejPolozkuZakazky has saved the order.
        oPolozkaZakazky_polozka.oPolozkaZakazky.Parent = Me.oPolozkaZakazkyList
        oPolozkaZakazky_polozka.oPolozkaZakazky.ZakazkaID = Me.oZakazka.ID
        If oPolozkaZakazky_polozka.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The price is rebuilt from all items rather than adjusted, e.g. items of 300 and 450
            ' give 750. The late-bound tmpItem.Cena reads each item's price.
            oZakazka.Cena = 0
            For Each tmpItem As Object In oPolozkaZakazkyList
                oZakazka.Cena += tmpItem.Cena
            Next
            txtCena.Text = oZakazka.Cena.ToString
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The double-click reuses the Open handler; the cell event args pass as plain EventArgs.
        OpenToolStripButton_Click(sender, e)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click

        Dim oPolozkaZakazky_polozka As New frmPolozkaZakazky_polozka
        oPolozkaZakazky_polozka.Rezim = frmPolozkaZakazky_polozka.Rezimy.Edit
        ' The grid allows only one selected full row, so Current is the highlighted item. An order
        ' without items has no Current, so nothing opens.
        Dim bm As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        If bm.Count = 0 Then Exit Sub
        oPolozkaZakazky_polozka.oPolozkaZakazky = CType(bm.Current, PolozkaZakazky)
        If oPolozkaZakazky_polozka.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            oZakazka.Cena = 0
            For Each tmpItem As Object In oPolozkaZakazkyList
                oZakazka.Cena += tmpItem.Cena
            Next
            txtCena.Text = oZakazka.Cena.ToString
            DataGridView1.Refresh()
        End If
    End Sub
    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click

        Dim oPolozkaZakazky_polozka As New frmPolozkaZakazky_polozka
        oPolozkaZakazky_polozka.Rezim = frmPolozkaZakazky_polozka.Rezimy.Delete
        Dim bm As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        ' As in Open, an empty list leaves no current row, so nothing happens.
        If bm.Count = 0 Then Exit Sub
        oPolozkaZakazky_polozka.oPolozkaZakazky = CType(bm.Current, PolozkaZakazky)
        ' After a confirmed delete, the total is recomputed from the items still in the list.
        If oPolozkaZakazky_polozka.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            oZakazka.Cena = 0
            For Each tmpItem As Object In oPolozkaZakazkyList
                oZakazka.Cena += tmpItem.Cena
            Next
            txtCena.Text = oZakazka.Cena.ToString
            DataGridView1.Refresh()
        End If
    End Sub
    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click

        Dim oPolozkaZakazky_polozka As New frmPolozkaZakazky_polozka
        oPolozkaZakazky_polozka.Rezim = frmPolozkaZakazky_polozka.Rezimy.View
        Dim bm As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        If bm.Count = 0 Then Exit Sub
        oPolozkaZakazky_polozka.oPolozkaZakazky = CType(bm.Current, PolozkaZakazky)
        ' Viewing cannot change prices, so only the grid is redrawn.
        If oPolozkaZakazky_polozka.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub cmdZadejPolozkuZakazky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZadejPolozkuZakazky.Click
        ' Dates, status and ID are taken from the controls first, so they are saved with the order
        ' if the checks pass.
        LoadFromForm(oZakazka)
        If oZakazka.PacientRC = "" Then
            MsgBox("Není zadán pacient !!!")
            Exit Sub
        End If
        If oZakazka.ZakaznikID = "" Then
            MsgBox("Není zadán ZÁKAZNÍK !!!")
            Exit Sub
        End If
        If oZakazka.TechnikID = "" Then
            MsgBox("Není zadán TECHNIK !!!")
            Exit Sub
        End If
        ' IsEdit is set after this first save, so a later cmdOK, still in Novy mode, saves with
        ' IsEdit already True.
        oZakazka.Update()
        oZakazka.IsEdit = True
        ' Shows the ID as it stands after Update, before items are added under it.
        txtID.Text = oZakazka.ID
        GroupBox2.Visible = True
        cmdOK.Visible = True
        cmdCancel.Visible = True
        cmdZadejPolozkuZakazky.Visible = False
        cmdStornoNoveZakazky.Visible = False

    End Sub

    Private Sub btnTechnikVyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTechnikVyber.Click
        Dim TechnikVyber As New frmVyberTechnika
        ' The current technician is preselected when TechnikID is nonzero.
        If oZakazka.TechnikID <> 0 Then
            TechnikVyber.DefaultMember = oZakazka.Technik
        End If
        If TechnikVyber.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            oZakazka.Technik = TechnikVyber.SelectedMember
            oZakazka.TechnikID = oZakazka.Technik.ID
            ' As with the patient, the stored name is "Prijmeni Jmeno" and the text box shows
            ' "Jmeno Prijmeni".
            oZakazka.TechnikJmeno = oZakazka.Technik.Prijmeni & " " & oZakazka.Technik.Jmeno
            txtTechnik.Text = TechnikVyber.SelectedMember.Jmeno & " " & TechnikVyber.SelectedMember.Prijmeni
        End If
    End Sub
End Class
