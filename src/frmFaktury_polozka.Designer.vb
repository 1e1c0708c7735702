<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaktury_polozka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFaktury_polozka))
        Me.cmdStornoNoveZakazky = New System.Windows.Forms.Button()
        Me.cmdZadejPolozkuFaktury = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Firma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PacientRC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumZadani = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDokonceni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StavPopis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnVyberPolozkyFaktury = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbFormaUhrady = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbStav = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnZakaznikVyber = New System.Windows.Forms.Button()
        Me.txtZakaznik = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpSplatnosti = New System.Windows.Forms.DateTimePicker()
        Me.dtpVystaveni = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStornoNoveZakazky
        '
        Me.cmdStornoNoveZakazky.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStornoNoveZakazky.Location = New System.Drawing.Point(325, 370)
        Me.cmdStornoNoveZakazky.Name = "cmdStornoNoveZakazky"
        Me.cmdStornoNoveZakazky.Size = New System.Drawing.Size(99, 23)
        Me.cmdStornoNoveZakazky.TabIndex = 21
        Me.cmdStornoNoveZakazky.Text = "Storno"
        Me.cmdStornoNoveZakazky.UseVisualStyleBackColor = True
        '
        'cmdZadejPolozkuFaktury
        '
        Me.cmdZadejPolozkuFaktury.Location = New System.Drawing.Point(48, 370)
        Me.cmdZadejPolozkuFaktury.Name = "cmdZadejPolozkuFaktury"
        Me.cmdZadejPolozkuFaktury.Size = New System.Drawing.Size(200, 23)
        Me.cmdZadejPolozkuFaktury.TabIndex = 20
        Me.cmdZadejPolozkuFaktury.Text = "Zadej položky faktury"
        Me.cmdZadejPolozkuFaktury.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.btnVyberPolozkyFaktury)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 399)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(637, 162)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Položky"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Firma, Me.PacientRC, Me.DatumZadani, Me.DatumDokonceni, Me.StavPopis})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Location = New System.Drawing.Point(3, 48)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(631, 111)
        Me.DataGridView1.TabIndex = 7
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.FillWeight = 30.0!
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 30
        '
        'Firma
        '
        Me.Firma.DataPropertyName = "Firma"
        Me.Firma.HeaderText = "Zákazník"
        Me.Firma.Name = "Firma"
        Me.Firma.ReadOnly = True
        '
        'PacientRC
        '
        Me.PacientRC.DataPropertyName = "PacientRC"
        Me.PacientRC.HeaderText = "Pacient"
        Me.PacientRC.Name = "PacientRC"
        Me.PacientRC.ReadOnly = True
        '
        'DatumZadani
        '
        Me.DatumZadani.DataPropertyName = "DatumZadani"
        Me.DatumZadani.HeaderText = "Datum zadání"
        Me.DatumZadani.Name = "DatumZadani"
        Me.DatumZadani.ReadOnly = True
        '
        'DatumDokonceni
        '
        Me.DatumDokonceni.DataPropertyName = "DatumDokonceni"
        Me.DatumDokonceni.FillWeight = 120.0!
        Me.DatumDokonceni.HeaderText = "Datum dokončení"
        Me.DatumDokonceni.Name = "DatumDokonceni"
        Me.DatumDokonceni.ReadOnly = True
        Me.DatumDokonceni.Width = 120
        '
        'StavPopis
        '
        Me.StavPopis.DataPropertyName = "StavPopis"
        Me.StavPopis.HeaderText = "Stav"
        Me.StavPopis.Name = "StavPopis"
        Me.StavPopis.ReadOnly = True
        '
        'btnVyberPolozkyFaktury
        '
        Me.btnVyberPolozkyFaktury.Location = New System.Drawing.Point(36, 19)
        Me.btnVyberPolozkyFaktury.Name = "btnVyberPolozkyFaktury"
        Me.btnVyberPolozkyFaktury.Size = New System.Drawing.Size(200, 23)
        Me.btnVyberPolozkyFaktury.TabIndex = 1
        Me.btnVyberPolozkyFaktury.Text = "Vyber položky faktury"
        Me.btnVyberPolozkyFaktury.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtText)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cbFormaUhrady)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbStav)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnZakaznikVyber)
        Me.GroupBox1.Controls.Add(Me.txtZakaznik)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpSplatnosti)
        Me.GroupBox1.Controls.Add(Me.dtpVystaveni)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblRC)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(627, 352)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Faktura"
        '
        'txtCena
        '
        Me.txtCena.Location = New System.Drawing.Point(87, 309)
        Me.txtCena.Name = "txtCena"
        Me.txtCena.ReadOnly = True
        Me.txtCena.Size = New System.Drawing.Size(100, 20)
        Me.txtCena.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Cena :"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(9, 201)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(592, 96)
        Me.txtText.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 185)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Text do faktury :"
        '
        'cbFormaUhrady
        '
        Me.cbFormaUhrady.FormattingEnabled = True
        Me.cbFormaUhrady.Items.AddRange(New Object() {"Bankovním převodem", "V hotovosti"})
        Me.cbFormaUhrady.Location = New System.Drawing.Point(87, 161)
        Me.cbFormaUhrady.Name = "cbFormaUhrady"
        Me.cbFormaUhrady.Size = New System.Drawing.Size(226, 21)
        Me.cbFormaUhrady.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Úhrada :"
        '
        'cbStav
        '
        Me.cbStav.FormattingEnabled = True
        Me.cbStav.Items.AddRange(New Object() {"Odevzdáno", "Zaplaceno"})
        Me.cbStav.Location = New System.Drawing.Point(87, 131)
        Me.cbStav.Name = "cbStav"
        Me.cbStav.Size = New System.Drawing.Size(226, 21)
        Me.cbStav.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Stav :"
        '
        'btnZakaznikVyber
        '
        Me.btnZakaznikVyber.Location = New System.Drawing.Point(388, 100)
        Me.btnZakaznikVyber.Name = "btnZakaznikVyber"
        Me.btnZakaznikVyber.Size = New System.Drawing.Size(34, 20)
        Me.btnZakaznikVyber.TabIndex = 17
        Me.btnZakaznikVyber.Text = "..."
        Me.btnZakaznikVyber.UseVisualStyleBackColor = True
        '
        'txtZakaznik
        '
        Me.txtZakaznik.Location = New System.Drawing.Point(87, 100)
        Me.txtZakaznik.Name = "txtZakaznik"
        Me.txtZakaznik.ReadOnly = True
        Me.txtZakaznik.Size = New System.Drawing.Size(290, 20)
        Me.txtZakaznik.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Zákazník :"
        '
        'dtpSplatnosti
        '
        Me.dtpSplatnosti.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSplatnosti.Location = New System.Drawing.Point(113, 74)
        Me.dtpSplatnosti.Name = "dtpSplatnosti"
        Me.dtpSplatnosti.ShowCheckBox = True
        Me.dtpSplatnosti.Size = New System.Drawing.Size(139, 20)
        Me.dtpSplatnosti.TabIndex = 11
        '
        'dtpVystaveni
        '
        Me.dtpVystaveni.CustomFormat = "' MM/dd/yyyy ' "
        Me.dtpVystaveni.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVystaveni.Location = New System.Drawing.Point(113, 42)
        Me.dtpVystaveni.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtpVystaveni.Name = "dtpVystaveni"
        Me.dtpVystaveni.Size = New System.Drawing.Size(139, 20)
        Me.dtpVystaveni.TabIndex = 10
        Me.dtpVystaveni.Value = New Date(2008, 12, 5, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Datum splatnosti :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Datum vystaveni :"
        '
        'lblRC
        '
        Me.lblRC.AutoSize = True
        Me.lblRC.Location = New System.Drawing.Point(6, 16)
        Me.lblRC.Name = "lblRC"
        Me.lblRC.Size = New System.Drawing.Size(24, 13)
        Me.lblRC.TabIndex = 2
        Me.lblRC.Text = "ID :"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(87, 13)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 7
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(454, 567)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(70, 567)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmFaktury_polozka
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(651, 595)
        Me.Controls.Add(Me.cmdStornoNoveZakazky)
        Me.Controls.Add(Me.cmdZadejPolozkuFaktury)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFaktury_polozka"
        Me.Text = "Faktura"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStornoNoveZakazky As System.Windows.Forms.Button
    Friend WithEvents cmdZadejPolozkuFaktury As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbStav As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnZakaznikVyber As System.Windows.Forms.Button
    Friend WithEvents txtZakaznik As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpSplatnosti As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVystaveni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRC As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents btnVyberPolozkyFaktury As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cbFormaUhrady As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Firma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PacientRC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumZadani As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDokonceni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StavPopis As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
