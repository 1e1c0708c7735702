''' <summary>
''' Settings form that loads a Setting object when the form opens and binds its text boxes and
''' numeric controls to that object's properties. Edits flow from the controls into the object
''' through these bindings. Clicking OK saves the object.
''' </summary>
Public Class frmNastaveni

    Private oSetting As New Setting

    Private Sub frmNastaveni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The settings are loaded before the bindings are added, so each control picks up the
        ' stored values as it is bound.
        oSetting.LoadSetting()

        txtICO.DataBindings.Add("Text", oSetting, "ICO")
        txtDIC.DataBindings.Add("Text", oSetting, "DIC")
        txtNazevFirmy.DataBindings.Add("Text", oSetting, "NazevFirmy")
        txtUlice.DataBindings.Add("Text", oSetting, "Ulice")
        txtCP.DataBindings.Add("Text", oSetting, "CP")
        txtMesto.DataBindings.Add("Text", oSetting, "Mesto")
        txtPSC.DataBindings.Add("Text", oSetting, "PSC")
        txtCisloUctu.DataBindings.Add("Text", oSetting, "CisloUctu")
        txtKodBanky.DataBindings.Add("Text", oSetting, "KodBanky")
        txtNazevBanky.DataBindings.Add("Text", oSetting, "NazevBanky")
        txtUvodniTextFaktury.DataBindings.Add("Text", oSetting, "UvodniTextFaktury")
        txtSpisovaZnacka.DataBindings.Add("Text", oSetting, "SpisovaZnacka")

        NUDCisloFaktury.DataBindings.Add("Value", oSetting, "CisloFaktury")
        NUDCisloStitku.DataBindings.Add("Value", oSetting, "CisloStitku")
        NUDUcetniRok.DataBindings.Add("Value", oSetting, "UcetniRok")
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only values the bindings have already pushed into oSetting are saved.
        oSetting.SaveSetting()
    End Sub
End Class
