Public Class frmPolozkaZakazky_polozka

    Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum
    ''' <summary>
    ''' Nothing on an enum gives 0, which matches no mode, so Load only unlocks the form and OK
    ''' closes without saving.
    ''' </summary>
    Public Rezim As Rezimy = Nothing
    Public oPolozkaZakazky As PolozkaZakazky

    ''' <summary>
    ''' This also runs when the product picker closes, so the quantity is selected again.
    ''' </summary>
    Private Sub frmPolozkaZakazky_polozka_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtPocetMJ.SelectAll()
        txtPocetMJ.Focus()
    End Sub
    Private Sub frmPolozkaZakazky_polozka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Rezim = frmPolozkaZakazky_polozka.Rezimy.Edit Or Rezim = frmPolozkaZakazky_polozka.Rezimy.Delete Or Rezim = frmPolozkaZakazky_polozka.Rezimy.View Then
            LoadFromObject(oPolozkaZakazky)
        End If
        If Rezim = frmPolozkaZakazky_polozka.Rezimy.View Or Rezim = frmPolozkaZakazky_polozka.Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
        End If
        ' The picker opens during Load, so oPolozkaZakazky must already be set, as it is for the
        ' other modes.
        If Rezim = frmPolozkaZakazky_polozka.Rezimy.Novy Then
            btnVyberVyrobek_Click(sender, e)
        End If
    End Sub
    'nahrajeme data z objektu do formulare
    Private Function LoadFromObject(ByRef tmpObject As PolozkaZakazky)
        txtKod.Text = tmpObject.VyrobekID
        txtNazevVyrobku.Text = tmpObject.Nazev_vyrobku
        txtCenaMj.Text = tmpObject.CenaMJ
        txtPocetMJ.Text = tmpObject.PocetMJ
        ' Example: 12.5 per unit times 4 units gives 50.
        txtCenaCelkem.Text = tmpObject.CenaMJ * tmpObject.PocetMJ
    End Function
    'data z formulare nahrajeme do objektu 
    Private Function LoadFromForm(ByRef tmpObject As PolozkaZakazky)

        ' Any values set inside this block are overwritten by the form values written below, so
        ' the form's price and name are what get saved.
        If tmpObject.VyrobekID <> txtKod.Text Then 'pokud se jedná o jiný výrobek
            tmpObject.VyrobekID = txtKod.Text
            tmpObject.CenaMJ = tmpObject.Vyrobek.CenaPriv 'poakd mame VyrobekID tak muzem nacist novy vyrobek i povodni cenu za Mj dle soucasneho funkce klienta 
            tmpObject.Nazev_vyrobku = tmpObject.Vyrobek.Nazev
        End If
        tmpObject.VyrobekID = txtKod.Text
        tmpObject.PocetMJ = txtPocetMJ.Text
        ' A price that is not a number is saved as 0.
        If IsNumeric(txtCenaMj.Text) Then
            tmpObject.CenaMJ = txtCenaMj.Text 'cena zu upravena
        Else
            tmpObject.CenaMJ = 0
        End If
        tmpObject.Nazev_vyrobku = txtNazevVyrobku.Text
    End Function
    Private Sub FormReadOnly()
        txtPocetMJ.ReadOnly = True
        btnVyberVyrobek.Enabled = False
    End Sub
    Private Sub FormWrite()
        txtPocetMJ.ReadOnly = False
        btnVyberVyrobek.Enabled = True
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Select Case Rezim
            Case frmPolozkaZakazky_polozka.Rezimy.Novy
                LoadFromForm(oPolozkaZakazky)
                oPolozkaZakazky.Update()
            Case frmPolozkaZakazky_polozka.Rezimy.Edit
                LoadFromForm(oPolozkaZakazky)
                oPolozkaZakazky.IsEdit = True 'nastavim na true jinak se volani neprovede
                oPolozkaZakazky.Update()
            Case frmPolozkaZakazky_polozka.Rezimy.Delete
                oPolozkaZakazky.IsDeleted = True 'nastavim na true jinak se volani neprovede
                oPolozkaZakazky.Update()
        End Select
        ' This result is returned in every mode, including View, where nothing is saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    'vyber vyrobku
    Private Sub btnVyberVyrobek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVyberVyrobek.Click
        Dim VyrobekVyber As frmVyberVyrobek = New frmVyberVyrobek
        If oPolozkaZakazky.VyrobekID <> "" Then
            VyrobekVyber.DefaultMember = oPolozkaZakazky.Vyrobek 'pokud uz neco mam nactene tak to ulozim jako default 
        End If
        ' On cancel, the fields and the selected product stay as they were.
        If VyrobekVyber.ShowDialog = Windows.Forms.DialogResult.OK Then
            oPolozkaZakazky.Vyrobek = VyrobekVyber.SelectedMember
            txtNazevVyrobku.Text = oPolozkaZakazky.Vyrobek.Nazev
            txtKod.Text = oPolozkaZakazky.Vyrobek.ID
            ' Setting the price raises its TextChanged, which recomputes the total.
            txtCenaMj.Text = oPolozkaZakazky.Vyrobek.CenaPriv
            txtPocetMJ.SelectAll()
            txtPocetMJ.Focus()
        End If
    End Sub

    Private Sub txtCenaMj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCenaMj.TextChanged
        ' Setting the price while the quantity box is still empty puts "0" in it first.
        If Not IsNumeric(txtPocetMJ.Text) Then
            Try
                txtPocetMJ.Text = Convert.ToDouble(txtPocetMJ.Text).ToString 'pokud mame nejaka divna data, ktera nejsou cislo ale da se na cislo prevest tak se jednoduse prevedou napriklad null na 0 
            Catch ex As Exception
                txtPocetMJ.Text = "0"
            End Try

        End If
        If IsNumeric(txtCenaMj.Text) Then
            txtCenaCelkem.Text = txtCenaMj.Text * txtPocetMJ.Text
        Else
            txtCenaCelkem.Text = 0
        End If
    End Sub

    Private Sub NUDPocetMJ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNumeric(txtCenaMj.Text) Then
            txtCenaCelkem.Text = txtCenaMj.Text * txtPocetMJ.Text
        Else
            txtCenaCelkem.Text = 0
        End If
    End Sub

    Private Sub txtPocetMJ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPocetMJ.KeyPress
        e.Handled = True
        'chceme aby to bylo jen cisilco plus tecka nebo carka
        If e.KeyChar = "." Or e.KeyChar = "," Or IsNumeric(e.KeyChar) Or e.KeyChar = ChrW(8) Then
            e.Handled = False
        End If
        'pokud mas enter tak skoc na OK
        If e.KeyChar = ChrW(13) Then
            cmdOK.Focus()
        End If
    End Sub

    Private Sub txtPocetMJ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPocetMJ.TextChanged
        If Not IsNumeric(txtPocetMJ.Text) Then
            Try
                txtPocetMJ.Text = Convert.ToDouble(txtPocetMJ.Text).ToString 'pokud mame nejaka divna data, ktera nejsou cislo ale da se na cislo prevest tak se jednoduse prevedou napriklad null na 0 
            Catch ex As Exception
                txtPocetMJ.Text = "0"
            End Try
        End If
        If IsNumeric(txtCenaMj.Text) Then
            txtCenaCelkem.Text = txtCenaMj.Text * txtPocetMJ.Text
        Else
            txtCenaCelkem.Text = 0
        End If
    End Sub

End Class
