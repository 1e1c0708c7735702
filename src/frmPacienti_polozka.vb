' Shows one Pacient in a dialog whose behaviour depends on Rezim, and on OK saves it through the
' object's own Update. Six text boxes are data-bound directly to the object, while PSC is copied
' by hand: into the box on load, and back into the object on OK. Rezim and oPacient must be set
' before the form loads.
Option Explicit On
Option Infer Off

Public Class frmPacienti_polozka

    Public Rezim As Rezimy
    Public oPacient As Pacient

    Private Sub frmPacienti_polozka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtRC.DataBindings.Add("Text", oPacient, "RC")
        Me.txtJmeno.DataBindings.Add("Text", oPacient, "Jmeno")
        Me.txtPrijmeni.DataBindings.Add("Text", oPacient, "Prijmeni")
        Me.txtCP.DataBindings.Add("Text", oPacient, "CP")
        Me.txtUlice.DataBindings.Add("Text", oPacient, "Ulice")
        Me.txtMesto.DataBindings.Add("Text", oPacient, "Mesto")

        ' In Novy mode, PSC is not filled from the object.
        If Rezim = Rezimy.Edit Or Rezim = Rezimy.Delete Or Rezim = Rezimy.View Then
            Me.LoadFromObject(oPacient)
        End If

        If Rezim = Rezimy.View Or Rezim = Rezimy.Delete Then
            FormReadOnly()
        Else
            FormWrite()
            ' RC is locked only when editing, so it can be typed for a new patient but not changed
            ' afterwards.
            If Rezim = Rezimy.Edit Then Me.txtRC.ReadOnly = True
        End If

    End Sub

    Enum Rezimy As Integer
        Novy = 1
        Edit = 2
        View = 3
        Delete = 4
    End Enum

    Private Function LoadFromObject(ByRef tmpObject As Pacient)
        Me.txtPSC.Text = tmpObject.PSC
    End Function

    Private Function LoadFromForm(ByRef tmpObject As Pacient)
        ' For example, "12345" stores 12345, while "abc" or an empty box stores 0.
        If IsNumeric(Me.txtPSC.Text) Then
            tmpObject.PSC = CLng(Me.txtPSC.Text)
        Else
            tmpObject.PSC = 0
        End If
    End Function

    Private Sub FormReadOnly()
        Me.txtRC.ReadOnly = True
        Me.txtJmeno.ReadOnly = True
        Me.txtPrijmeni.ReadOnly = True
        Me.txtCP.ReadOnly = True
        Me.txtUlice.ReadOnly = True
        Me.txtMesto.ReadOnly = True
        Me.txtPSC.ReadOnly = True
    End Sub

    Private Sub FormWrite()
        Me.txtRC.ReadOnly = False
        Me.txtJmeno.ReadOnly = False
        Me.txtPrijmeni.ReadOnly = False
        Me.txtCP.ReadOnly = False
        Me.txtUlice.ReadOnly = False
        Me.txtMesto.ReadOnly = False
        Me.txtPSC.ReadOnly = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' New and Edit differ only by IsEdit being set. Delete ignores the form. View has no case,
        ' so OK saves nothing.
        Select Case Rezim
            Case Rezimy.Novy
                LoadFromForm(oPacient)
                oPacient.Update()

            Case Rezimy.Edit
                LoadFromForm(oPacient)
                oPacient.IsEdit = True
                oPacient.Update()

            Case Rezimy.Delete
                Me.oPacient.IsDeleted = True
                oPacient.Update()

        End Select

    End Sub

End Class
