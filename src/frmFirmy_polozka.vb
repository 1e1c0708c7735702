''' <summary>
''' Shows one Company record in a dialog that behaves according to Rezim, which the caller must set
''' together with oMember before the form loads. On load, the record's fields are copied into the
''' text boxes for Edit, View and Delete, and the controls are then locked or unlocked. On OK, Novy
''' and Edit copy the boxes back through LoadFromForm and call Update, while Delete only sets
''' IsDeleted before Update.
''' </summary>
Public Class frmFirmy_polozka

    ''' <summary>
    ''' Nothing for an enum means 0, which matches no member, so an unset mode loads no fields,
    ''' leaves the controls writable, keeps chkDeleted visible and saves nothing on OK.
    ''' </summary>
    Public Rezim As Rezimy = Nothing
    Public oMember As Company
    Public Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum


    Private Sub frmFirmy_polozka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Bound before the mode checks, so oMember must be set before the form loads. Edits in
        ' this box reach oMember directly, not through LoadFromForm; FormReadOnly locks it.
        txtText.DataBindings.Add("Text", oMember, "NavrhovanyTextFaktury")

        If Rezim = Rezimy.Edit Or _
            Rezim = Rezimy.Delete Or _
            Rezim = Rezimy.View Then

            LoadFromObject(oMember)

        End If


        If Rezim = Rezimy.View Or _
                    Rezim = Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
        End If

        ' New records start undeleted with the flag hidden, so LoadFromForm stores False for
        ' Deleted.
        If Rezim = Rezimy.Novy Then
            chkDeleted.Checked = False
            chkDeleted.Visible = False

        End If
    End Sub


    Private Sub LoadFromObject(ByRef tmpObject As Company)

        txtICO.Text = tmpObject.ICO
        txtDIC.Text = tmpObject.DICO
        txtTelefon.Text = tmpObject.Kontakt
        txtJmeno.Text = tmpObject.Jmeno
        txtPrijmeni.Text = tmpObject.Prijmeni
        txtNazev.Text = tmpObject.Nazev
        txtCP.Text = tmpObject.Sidlo_firmy_cp
        txtUlice.Text = tmpObject.Sidlo_firmy_ulice
        txtMesto.Text = tmpObject.Sidlo_firmy_obec
        txtPSC.Text = tmpObject.Sidlo_firmy_PSC
        chkDeleted.Checked = tmpObject.Deleted

    End Sub


    ''' <summary>
    ''' Mirrors LoadFromObject field by field, except that it leaves out txtText, which reaches the
    ''' object through its binding, and it normalises the postal code.
    ''' </summary>
    Private Sub LoadFromForm(ByRef tmpObject As Company)

        tmpObject.ICO = txtICO.Text
        tmpObject.DICO = txtDIC.Text
        tmpObject.Kontakt = txtTelefon.Text
        tmpObject.Jmeno = txtJmeno.Text
        tmpObject.Prijmeni = txtPrijmeni.Text
        tmpObject.Nazev = txtNazev.Text
        tmpObject.Sidlo_firmy_cp = txtCP.Text
        tmpObject.Sidlo_firmy_ulice = txtUlice.Text
        tmpObject.Sidlo_firmy_obec = txtMesto.Text
        ' CLng drops leading zeros and rounds decimals, so "01234" is stored as "1234" and "12.6"
        ' as "13"; any non-numeric text is stored as "0".
        If IsNumeric(txtPSC.Text) Then
            tmpObject.Sidlo_firmy_PSC = CStr(CLng(txtPSC.Text))
        Else
            tmpObject.Sidlo_firmy_PSC = CStr(0)
        End If
        tmpObject.Deleted = chkDeleted.Checked

    End Sub


    Private Sub FormReadOnly()
        txtICO.ReadOnly = True
        txtDIC.ReadOnly = True
        txtTelefon.ReadOnly = True
        txtJmeno.ReadOnly = True
        txtPrijmeni.ReadOnly = True
        txtNazev.ReadOnly = True
        txtCP.ReadOnly = True
        txtUlice.ReadOnly = True
        txtMesto.ReadOnly = True
        txtPSC.ReadOnly = True
        txtText.ReadOnly = True
        chkDeleted.Enabled = False
    End Sub


    ''' <summary>
    ''' Leaves txtText.ReadOnly unchanged, so that box keeps whatever setting it already had.
    ''' </summary>
    Private Sub FormWrite()
        txtICO.ReadOnly = False
        txtDIC.ReadOnly = False
        txtTelefon.ReadOnly = False
        txtJmeno.ReadOnly = False
        txtPrijmeni.ReadOnly = False
        txtNazev.ReadOnly = False
        txtCP.ReadOnly = False
        txtUlice.ReadOnly = False
        txtMesto.ReadOnly = False
        txtPSC.ReadOnly = False
        chkDeleted.Enabled = True
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click


        Select Case Rezim

            Case Rezimy.Novy
                LoadFromForm(oMember)
                oMember.Update()

            Case Rezimy.Edit
                LoadFromForm(oMember)
                ' Novy leaves IsEdit unchanged, while Edit sets it before Update.
                oMember.IsEdit = True
                oMember.Update()

            ' Skips LoadFromForm, so changes in the boxes are not copied back, and only the
            ' deletion flag is set.
            Case Rezimy.Delete
                oMember.IsDeleted = True
                oMember.Update()

        End Select

    End Sub


End Class
