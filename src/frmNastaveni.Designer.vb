<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNastaveni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNastaveni))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNazevBanky = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMesto = New System.Windows.Forms.TextBox
        Me.txtKodBanky = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCisloUctu = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPSC = New System.Windows.Forms.TextBox
        Me.txtCP = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtUlice = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNazevFirmy = New System.Windows.Forms.TextBox
        Me.txtDIC = New System.Windows.Forms.TextBox
        Me.txtICO = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NUDCisloFaktury = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.NUDUcetniRok = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.NUDCisloStitku = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtUvodniTextFaktury = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSpisovaZnacka = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDCisloFaktury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDUcetniRok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDCisloStitku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNazevBanky)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtMesto)
        Me.GroupBox1.Controls.Add(Me.txtKodBanky)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtCisloUctu)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtPSC)
        Me.GroupBox1.Controls.Add(Me.txtCP)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtUlice)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNazevFirmy)
        Me.GroupBox1.Controls.Add(Me.txtDIC)
        Me.GroupBox1.Controls.Add(Me.txtICO)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 224)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Uživatel"
        '
        'txtNazevBanky
        '
        Me.txtNazevBanky.Location = New System.Drawing.Point(85, 190)
        Me.txtNazevBanky.Name = "txtNazevBanky"
        Me.txtNazevBanky.Size = New System.Drawing.Size(187, 20)
        Me.txtNazevBanky.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 190)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Název banky :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Město :"
        '
        'txtMesto
        '
        Me.txtMesto.Location = New System.Drawing.Point(85, 129)
        Me.txtMesto.Name = "txtMesto"
        Me.txtMesto.Size = New System.Drawing.Size(255, 20)
        Me.txtMesto.TabIndex = 16
        '
        'txtKodBanky
        '
        Me.txtKodBanky.Location = New System.Drawing.Point(225, 164)
        Me.txtKodBanky.Name = "txtKodBanky"
        Me.txtKodBanky.Size = New System.Drawing.Size(47, 20)
        Me.txtKodBanky.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(191, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Kód :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Banka :"
        '
        'txtCisloUctu
        '
        Me.txtCisloUctu.Location = New System.Drawing.Point(85, 164)
        Me.txtCisloUctu.Name = "txtCisloUctu"
        Me.txtCisloUctu.Size = New System.Drawing.Size(100, 20)
        Me.txtCisloUctu.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "PSČ :"
        '
        'txtPSC
        '
        Me.txtPSC.Location = New System.Drawing.Point(85, 104)
        Me.txtPSC.Name = "txtPSC"
        Me.txtPSC.Size = New System.Drawing.Size(68, 20)
        Me.txtPSC.TabIndex = 10
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(225, 78)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(26, 20)
        Me.txtCP.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(191, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ČP :"
        '
        'txtUlice
        '
        Me.txtUlice.Location = New System.Drawing.Point(85, 78)
        Me.txtUlice.Name = "txtUlice"
        Me.txtUlice.Size = New System.Drawing.Size(100, 20)
        Me.txtUlice.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ulice :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Název firmy :"
        '
        'txtNazevFirmy
        '
        Me.txtNazevFirmy.Location = New System.Drawing.Point(85, 52)
        Me.txtNazevFirmy.Name = "txtNazevFirmy"
        Me.txtNazevFirmy.Size = New System.Drawing.Size(226, 20)
        Me.txtNazevFirmy.TabIndex = 4
        '
        'txtDIC
        '
        Me.txtDIC.Location = New System.Drawing.Point(225, 24)
        Me.txtDIC.Name = "txtDIC"
        Me.txtDIC.Size = New System.Drawing.Size(115, 20)
        Me.txtDIC.TabIndex = 3
        '
        'txtICO
        '
        Me.txtICO.Location = New System.Drawing.Point(85, 24)
        Me.txtICO.Name = "txtICO"
        Me.txtICO.Size = New System.Drawing.Size(100, 20)
        Me.txtICO.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(191, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "DIČ:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IČO:"
        '
        'NUDCisloFaktury
        '
        Me.NUDCisloFaktury.Location = New System.Drawing.Point(559, 24)
        Me.NUDCisloFaktury.Maximum = New Decimal(New Integer() {20300000, 0, 0, 0})
        Me.NUDCisloFaktury.Minimum = New Decimal(New Integer() {20070000, 0, 0, 0})
        Me.NUDCisloFaktury.Name = "NUDCisloFaktury"
        Me.NUDCisloFaktury.Size = New System.Drawing.Size(120, 20)
        Me.NUDCisloFaktury.TabIndex = 1
        Me.NUDCisloFaktury.Value = New Decimal(New Integer() {20070000, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(385, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Číslo faktury :"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(375, 370)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(206, 370)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(385, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Účetní rok :"
        '
        'NUDUcetniRok
        '
        Me.NUDUcetniRok.Location = New System.Drawing.Point(559, 76)
        Me.NUDUcetniRok.Maximum = New Decimal(New Integer() {2150, 0, 0, 0})
        Me.NUDUcetniRok.Minimum = New Decimal(New Integer() {2008, 0, 0, 0})
        Me.NUDUcetniRok.Name = "NUDUcetniRok"
        Me.NUDUcetniRok.Size = New System.Drawing.Size(120, 20)
        Me.NUDUcetniRok.TabIndex = 18
        Me.NUDUcetniRok.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(385, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Číslo štítku :"
        '
        'NUDCisloStitku
        '
        Me.NUDCisloStitku.Location = New System.Drawing.Point(559, 51)
        Me.NUDCisloStitku.Maximum = New Decimal(New Integer() {20300000, 0, 0, 0})
        Me.NUDCisloStitku.Minimum = New Decimal(New Integer() {20070000, 0, 0, 0})
        Me.NUDCisloStitku.Name = "NUDCisloStitku"
        Me.NUDCisloStitku.Size = New System.Drawing.Size(120, 20)
        Me.NUDCisloStitku.TabIndex = 20
        Me.NUDCisloStitku.Value = New Decimal(New Integer() {20070000, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(29, 275)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Uvodni text faktury :"
        '
        'txtUvodniTextFaktury
        '
        Me.txtUvodniTextFaktury.Location = New System.Drawing.Point(12, 291)
        Me.txtUvodniTextFaktury.Multiline = True
        Me.txtUvodniTextFaktury.Name = "txtUvodniTextFaktury"
        Me.txtUvodniTextFaktury.Size = New System.Drawing.Size(650, 73)
        Me.txtUvodniTextFaktury.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(29, 251)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Spisová značka :"
        '
        'txtSpisovaZnacka
        '
        Me.txtSpisovaZnacka.Location = New System.Drawing.Point(130, 244)
        Me.txtSpisovaZnacka.Name = "txtSpisovaZnacka"
        Me.txtSpisovaZnacka.Size = New System.Drawing.Size(532, 20)
        Me.txtSpisovaZnacka.TabIndex = 22
        '
        'frmNastaveni
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(683, 399)
        Me.Controls.Add(Me.txtSpisovaZnacka)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtUvodniTextFaktury)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.NUDCisloStitku)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NUDUcetniRok)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.NUDCisloFaktury)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNastaveni"
        Me.Text = "Nastavení programu"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUDCisloFaktury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDUcetniRok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDCisloStitku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUlice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNazevFirmy As System.Windows.Forms.TextBox
    Friend WithEvents txtDIC As System.Windows.Forms.TextBox
    Friend WithEvents txtICO As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCisloUctu As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPSC As System.Windows.Forms.TextBox
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtKodBanky As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NUDCisloFaktury As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NUDUcetniRok As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMesto As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNazevBanky As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NUDCisloStitku As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtUvodniTextFaktury As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSpisovaZnacka As System.Windows.Forms.TextBox
End Class
