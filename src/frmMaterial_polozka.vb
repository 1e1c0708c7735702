Public Class frmMaterial_polozka
    Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum

    ''' <summary>
    ''' Nothing makes this 0, which matches none of the Rezimy values.
    ''' </summary>
    Public Rezim As Rezimy = Nothing

    Public oMaterial As Material


    Private Sub frmMaterial_polozka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (Rezim = Rezimy.Edit Or Rezim = Rezimy.Delete Or Rezim = Rezimy.View) Then
            LoadFromObject(oMaterial)
        End If

        ' The ID is given by DB_material.Insert, so txtID stays read-only in every mode.
        If (Rezim = Rezimy.View Or Rezim = Rezimy.Delete) Then
            FormReadOnly()
        Else
            FormWrite()
        End If
    End Sub

    Private Function LoadFromObject(ByRef tmpObject As Material)
        txtID.Text = tmpObject.ID
        txtNazev.Text = tmpObject.Nazev
        txtMJ.Text = tmpObject.MJ
        txtCena.Text = tmpObject.Cena
    End Function

    ''' <summary>
    ''' The price is read in the current culture (in cs-CZ "12,5" is 12.5); empty or non-numeric
    ''' text is saved as 0.
    ''' </summary>
    Private Function LoadFromForm(ByRef tmpObject As Material)
        tmpObject.Nazev = txtNazev.Text
        tmpObject.MJ = txtMJ.Text

        If IsNumeric(txtCena.Text) Then
            tmpObject.Cena = CDbl(txtCena.Text)
        Else
            tmpObject.Cena = 0
        End If
    End Function

    Private Sub FormReadOnly()
        Me.txtNazev.ReadOnly = True
        Me.txtMJ.ReadOnly = True
        Me.txtCena.ReadOnly = True
    End Sub

    Private Sub FormWrite()
        Me.txtNazev.ReadOnly = False
        Me.txtMJ.ReadOnly = False
        Me.txtCena.ReadOnly = False
    End Sub

    ''' <summary>
    ''' cmdOK has DialogResult OK, so the dialog closes with OK after this handler in every mode,
    ''' View included; Storno (cmdCancel) closes it with Cancel and saves nothing.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Select Case Rezim
            Case Rezimy.Novy
                LoadFromForm(oMaterial)
                oMaterial.Update()
            Case Rezimy.Edit
                LoadFromForm(oMaterial)
                oMaterial.IsEdit = True
                oMaterial.Update()
            Case Rezimy.Delete
                oMaterial.IsDeleted = True
                oMaterial.Update()
        End Select
    End Sub
End Class
