Public Class frmFaktury_polozka
    Public Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum
    Public Rezim As Rezimy
    Public oFaktura As Faktura
    Public oZakazkaList As ZakazkaList

    Private Sub frmFaktury_polozka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Zde na formu připojuju DataBindings na vlastnosti ktere jsou kriticke 
        'a ktere se nemeni nezavisle na vsech ostatnich polozkach tzn. s nima neni nutna podobna prace 
        ' jako s ostatnimi polozkami. 
        txtID.DataBindings.Add("Text", oFaktura, "ID")
        dtpVystaveni.DataBindings.Add("Value", oFaktura, "DatumVystaveni")
        dtpSplatnosti.DataBindings.Add("Value", oFaktura, "DatumSplatnosti")


        'Zde nacitame data pro fakturu pro prohlizeni a editaci
        If Rezim = Rezimy.Edit Or Rezim = Rezimy.Delete Or Rezim = Rezimy.View Then
            LoadFromObject(oFaktura)
            ' In the other modes the grid and the customer check use the invoice's own orders.
            oZakazkaList = oFaktura.PolozkyFaktury
        End If

        'Pri prohlizeni a mazani nelze formular editovat
        If Rezim = Rezimy.View Or Rezim = Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
            If Rezim = Rezimy.Edit Then
                txtID.ReadOnly = True
            End If
        End If

        'Polozky faktury jsou vypsany v GRIDu
        If Rezim = Rezimy.Novy Then
            ' A new invoice hides its items and OK until a customer is set and the invoice is
            ' stored.
            GroupBox2.Visible = False
            cmdOK.Visible = False
            cmdCancel.Visible = False
            cmdZadejPolozkuFaktury.Visible = True
            cmdStornoNoveZakazky.Visible = True

            'zde vytvorim nove temp ZakazkaList
            oZakazkaList = New ZakazkaList
            ' nastavime pro mekke naskakovaci polozky vychozi hodnoty protoze uzivatel je vetsinou necha a tyhle jsou nejtypictejsi

            cbStav.SelectedIndex = oFaktura.Stav
            cbFormaUhrady.SelectedIndex = oFaktura.FormaUhrady
        Else
            GroupBox2.Visible = True
            cmdOK.Visible = True
            cmdCancel.Visible = True
            cmdZadejPolozkuFaktury.Visible = False
            cmdStornoNoveZakazky.Visible = False
        End If

        'nakonec ty polozky faktury nabindime do gridu 
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = oZakazkaList
    End Sub

    Private Sub LoadFromObject(ByRef tmpObject As Faktura)
        txtCena.Text = tmpObject.Cena
        txtText.Text = tmpObject.Text
        ' Zakaznik must be set for every invoice opened in Edit, View or Delete mode.
        txtZakaznik.Text = tmpObject.Zakaznik.Nazev

        cbStav.SelectedIndex = tmpObject.Stav
        cbFormaUhrady.SelectedIndex = tmpObject.FormaUhrady

    End Sub
    Private Sub LoadFromForm(ByRef tmpObject As Faktura)
        tmpObject.Text = txtText.Text
        tmpObject.Stav = cbStav.SelectedIndex
        tmpObject.FormaUhrady = cbFormaUhrady.SelectedIndex
    End Sub


    Private Sub FormReadOnly()

        btnZakaznikVyber.Enabled = False
        dtpVystaveni.Enabled = False
        dtpSplatnosti.Enabled = False
        cbStav.Enabled = False
        cbFormaUhrady.Enabled = False

        ' Disabling the items group stops orders being attached or removed while viewing or
        ' deleting.
        GroupBox2.Enabled = False

        txtText.Enabled = False

    End Sub

    Private Sub FormWrite()

        btnZakaznikVyber.Enabled = True
        dtpVystaveni.Enabled = True
        dtpSplatnosti.Enabled = True

        txtText.Enabled = True


    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim oSetting As New Setting
        Select Case Rezim
            Case Rezimy.Novy
                LoadFromForm(oFaktura)
                ' In Novy mode OK only appears after cmdZadejPolozkuFaktury has stored the
                ' invoice, so this is saved as an edit of an existing row.
                oFaktura.IsEdit = True
                oFaktura.Update()
            Case Rezimy.Edit
                LoadFromForm(oFaktura)
                oFaktura.IsEdit = True
                oFaktura.Update()
            Case Rezimy.Delete
                Dim tmpZakazka As Zakazka
                ' Every attached order is released and saved before the invoice itself is marked
                ' deleted.
                For Each tmpZakazka In oZakazkaList
                    tmpZakazka.VyjmutoZFaktury = True
                    tmpZakazka.Update()
                Next
                'zde porovname cislo fakture s posledni hodnotou SEttingu CisloFaktury a pokud je to ta posledni
                'vytvorena faktura tak ji "vezmeme zpet tim ze zmensime Setting o jednicku
                'pokud je to jina faktura tak se setting nemeni protoze on byl stejne posunut.
                oSetting.LoadSetting()
                ' Setting.CisloFaktury holds the last issued invoice number. Only the newest
                ' invoice hands its number back. With the setting at 57, deleting invoice 57
                ' stores 56, so the next invoice is 57 again. Deleting invoice 55 leaves the
                ' setting at 57.
                If oFaktura.CisloFaktury = oSetting.CisloFaktury Then
                    oSetting.CisloFaktury = oSetting.CisloFaktury - 1
                    oSetting.SaveSetting()
                End If
                oFaktura.IsDeleted = True
                oFaktura.Update()
        End Select
    End Sub


    Private Sub btnZakaznikVyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakaznikVyber.Click
        'aby uzivatel nemohl menit zakaznika na fakture a to zpusobilo nejake pokazene nebo nesoucine data v tabulce
        'zakazek tato prace bude povolena pouze pokud v dane fakture neni zatim zadana zadna zakazka.

        'musim napred udelat novy vyberFirmForm .. jinak se to neobnovi a kurzor tam bude furt ukazat stejne ..
        Dim frmVyberFirmu As New frmVyberFirmu

        ' The customer can change only while no orders are attached, because the attached orders
        ' belong to that customer.
        If oZakazkaList.Count < 1 Then
            ' ovlivnuju defaulni hodnotu na formulari pro vyber firem .. tak aby to uzivatele navadelo na stejnou firmu
            If oFaktura.ZakaznikID <> "" Then
                frmVyberFirmu.DefaultMember = oFaktura.Zakaznik
            End If
            ' model oFaktura je nezavisly na vzhledu formulare, prirazuje se az po potvrzeni vyberu
            If frmVyberFirmu.ShowDialog = Windows.Forms.DialogResult.OK Then
                oFaktura.Zakaznik = frmVyberFirmu.SelectedMember
                txtZakaznik.Text = frmVyberFirmu.SelectedMember.Nazev
                ' Choosing a customer replaces any text already typed with that customer's
                ' suggested invoice text.
                txtText.Text = frmVyberFirmu.SelectedMember.NavrhovanyTextFaktury
            End If
        Else
            MsgBox("Není možno měnit zakázníka, pokud má zadané zakázky do faktury. Před touto činností nejprve odstraňte zakázky z faktury !", MsgBoxStyle.Exclamation)
        End If

    End Sub
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        OpenToolStripButton_Click(sender, e)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frm As New frmPolozkaZakazky_polozka()
        frm.Rezim = frmPolozkaZakazky_polozka.Rezimy.Edit
        Dim bmPolozkyFaktur_vydane As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frm.oPolozkaZakazky = bmPolozkyFaktur_vydane.Current
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If

    End Sub
    Private Sub DeleteToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frm As New frmPolozkaZakazky_polozka()
        frm.Rezim = frmPolozkaZakazky_polozka.Rezimy.Delete
        Dim bmPolozkyFaktur_vydane As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frm.oPolozkaZakazky = bmPolozkyFaktur_vydane.Current
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub ViewToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frm As New frmPolozkaZakazky_polozka()
        frm.Rezim = frmPolozkaZakazky_polozka.Rezimy.View
        Dim bmPolozkyFaktur_vydane As BindingManagerBase = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frm.oPolozkaZakazky = bmPolozkyFaktur_vydane.Current
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub cmdZadejPolozkuFaktury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZadejPolozkuFaktury.Click
        LoadFromForm(oFaktura)
        If oFaktura.ZakaznikID = "" Then
            MsgBox("Není zadán ZÁKAZNÍK !!!")
            Exit Sub
        Else
            oFaktura.Update()
            txtID.Text = oFaktura.ID
            oFaktura.IsEdit = True
            GroupBox2.Visible = True
            cmdOK.Visible = True
            cmdCancel.Visible = True
            cmdZadejPolozkuFaktury.Visible = False
            cmdStornoNoveZakazky.Visible = False
        End If
    End Sub


    Private Sub btnVyberPolozkyFaktury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVyberPolozkyFaktury.Click
        Dim frm As New frmVyberPolozkyFaktury()
        Dim tmpVolneZakazky As ZakazkaList
        Dim tmpZakazka As Zakazka
        Dim tmpCena As Double = 0.0

        tmpVolneZakazky = (New ZakazkaEng).GetVolneZakazkyByIDFirmy(oFaktura.ZakaznikID)

        frm.VybranePolozky = oZakazkaList
        frm.PolozkyKVyberu = tmpVolneZakazky

        ' The dialog result is not checked, so the flags it sets are saved whichever way it
        ' closes.
        frm.ShowDialog()


        'U vsech Zakazek, ktere byly vyjmuty z faktury, ulozim zmenu
        'proto musim projit vsechny Zakazky a updatovat ty zmenene Typu vyjmute
        For Each tmpZakazka In tmpVolneZakazky
            If tmpZakazka.VyjmutoZFaktury Then
                tmpZakazka.Update()
            End If
        Next
        'U vsech Zakazek, ktere byly pridany do faktury, nastavim vazbu na Fakturu
        'a zaroven sectu cenu vsech polozek faktury
        For Each tmpZakazka In oZakazkaList
            If tmpZakazka.PridanoDoFaktury Then
                tmpZakazka.Faktura = oFaktura
                tmpZakazka.Update()
            End If
            ' The total counts every order in the list, not just the ones added now. For example,
            ' 1200 + 800 gives 2000.
            tmpCena = tmpCena + tmpZakazka.Cena
        Next
        txtCena.Text = tmpCena

        oFaktura.Cena = tmpCena
        oFaktura.IsEdit = True
        oFaktura.Update()
    End Sub


End Class
