''' <summary>
''' Detail dialog for one Technik, driven by Rezim and oTechnik, which the caller must set before
''' showing it. Load binds the three text boxes to the object's properties, so edits go straight
''' into it, and Rezim decides which boxes are read-only. On OK the mode picks which flag to set
''' before Update, and View mode does nothing.
''' </summary>
Public Class frmTechnici_polozka
    Public Rezim As Rezimy
    Public oTechnik As Technik

    Public Enum Rezimy
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum

    Private Sub frmTechnici_polozka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binding at load time needs oTechnik to be set already.
        txtID.DataBindings.Add("Text", Me.oTechnik, "ID")
        txtJmeno.DataBindings.Add("Text", Me.oTechnik, "Jmeno")
        txtPrijmeni.DataBindings.Add("Text", Me.oTechnik, "Prijmeni")

        If (Rezim = Rezimy.Edit Or Rezim = Rezimy.Delete Or Rezim = Rezimy.View) Then
            LoadFromObject(oTechnik)
        End If

        If (Rezim = Rezimy.View Or Rezim = Rezimy.Delete) Then
            FormReadOnly()
        Else
            FormWrite()
            If Rezim = Rezimy.Edit Then
                ' Only Edit locks the ID, so an existing record keeps its ID while a new one can
                ' receive one.
                txtID.ReadOnly = True
            End If
        End If
    End Sub

    Private Function LoadFromObject(ByRef tmpObject As Technik)

    End Function

    Private Function LoadFromForm(ByRef tmpObject As Technik)

    End Function

    Private Sub FormReadOnly()
        Me.txtID.ReadOnly = True
        Me.txtJmeno.ReadOnly = True
        Me.txtPrijmeni.ReadOnly = True
    End Sub

    Private Sub FormWrite()
        Me.txtID.ReadOnly = False
        Me.txtJmeno.ReadOnly = False
        Me.txtPrijmeni.ReadOnly = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Select Case Rezim
            Case Rezimy.Novy
                LoadFromForm(oTechnik)
                ' New records rely on the IsNew flag the caller set, since no flag is set here.
                oTechnik.Update()
            Case Rezimy.Edit
                LoadFromForm(oTechnik)
                oTechnik.IsEdit = True
                oTechnik.Update()
            Case Rezimy.Delete
                ' Deletion goes through the same Update call as saving, marked only by IsDeleted.
                oTechnik.IsDeleted = True
                oTechnik.Update()
        End Select
    End Sub
End Class
