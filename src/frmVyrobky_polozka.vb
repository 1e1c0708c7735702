''' <summary>
''' Shows, edits, creates or deletes one Vyrobek, with the mode chosen by Rezim. The caller sets
''' Rezim and oVyrobek before the form loads. Load copies the object into the controls in every mode
''' except Novy, and locks them for View and Delete. On OK, Novy and Edit copy the controls back
''' into the same object and call Update, and Edit also sets IsEdit. Delete only sets IsDeleted
''' before Update, and View has no OK branch, so nothing is written.
''' </summary>
Public Class frmVyrobky_polozka

    Public Rezim As Rezimy
    Public oVyrobek As Vyrobek

    Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum

    Private Sub frmVyrobky_polozka_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' A Rezim left at its default of 0 matches none of these modes, so the fields stay blank
        ' and editable, and OK later does nothing.
        If Rezim = Rezimy.Edit Or Rezim = Rezimy.Delete Or Rezim = Rezimy.View Then
            LoadFromObject(oVyrobek)
        End If

        If Rezim = Rezimy.View Or Rezim = Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
            ' Only a new record lets the user type an ID; editing keeps the loaded one fixed.
            If Rezim = Rezimy.Edit Then txtID.ReadOnly = True
        End If
    End Sub

    Private Function LoadFromObject(ByRef tmpObject As Vyrobek)
        txtID.Text = tmpObject.ID
        txtNazev.Text = tmpObject.Nazev
        txtCenaPriv.Text = tmpObject.CenaPriv
        txtCenaStanov.Text = tmpObject.CenaStanov
        txtCenaMater.Text = tmpObject.CenaMaterial
        txtCenaUnie.Text = tmpObject.CenaUnie
        CheckBoxRabat.Checked = tmpObject.Rabat
    End Function

    Private Function LoadFromForm(ByRef tmpObject As Vyrobek)
        tmpObject.ID = txtID.Text
        tmpObject.Nazev = txtNazev.Text

        ' Any price text that IsNumeric rejects, such as "abc" or an empty box, is stored as 0
        ' rather than raising an error.
        If IsNumeric(txtCenaPriv.Text) Then
            tmpObject.CenaPriv = CDbl(txtCenaPriv.Text)
        Else
            tmpObject.CenaPriv = 0
        End If

        If IsNumeric(txtCenaUnie.Text) Then
            tmpObject.CenaUnie = CDbl(txtCenaUnie.Text)
        Else
            tmpObject.CenaUnie = 0
        End If

        If IsNumeric(txtCenaStanov.Text) Then
            tmpObject.CenaStanov = CDbl(txtCenaStanov.Text)
        Else
            tmpObject.CenaStanov = 0
        End If

        If IsNumeric(txtCenaMater.Text) Then
            tmpObject.CenaMaterial = CDbl(txtCenaMater.Text)
        Else
            tmpObject.CenaMaterial = 0
        End If

        tmpObject.Rabat = CheckBoxRabat.Checked

    End Function

    Private Sub FormReadOnly()
        txtID.ReadOnly = True
        txtNazev.ReadOnly = True

        txtCenaPriv.ReadOnly = True
        txtCenaStanov.ReadOnly = True
        txtCenaMater.ReadOnly = True
        txtCenaUnie.ReadOnly = True
        CheckBoxRabat.Enabled = False
    End Sub

    Private Sub FormWrite()
        txtID.ReadOnly = False
        txtNazev.ReadOnly = False

        txtCenaPriv.ReadOnly = False
        txtCenaStanov.ReadOnly = False
        txtCenaMater.ReadOnly = False
        txtCenaUnie.ReadOnly = False

        CheckBoxRabat.Enabled = True
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As System.EventArgs) Handles cmdOK.Click
        Select Case Rezim
            Case Rezimy.Novy
                ' oVyrobek must already hold an object here, even for a new record, since the form
                ' copies into it rather than creating one.
                LoadFromForm(oVyrobek)
                oVyrobek.Update()
            Case Rezimy.Edit
                LoadFromForm(oVyrobek)
                oVyrobek.IsEdit = True
                oVyrobek.Update()

            Case Rezimy.Delete
                ' Deletion marks the object and reuses Update; the controls are not read back
                ' first.
                oVyrobek.IsDeleted = True
                oVyrobek.Update()

        End Select
    End Sub

    Private Sub txtCenaStanov_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCenaStanov.TextChanged

    End Sub
End Class
