<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZakazky_polozka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZakazky_polozka))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnTechnikVyber = New System.Windows.Forms.Button()
        Me.txtTechnik = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbStav = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPacientVyber = New System.Windows.Forms.Button()
        Me.btnZakaznikVyber = New System.Windows.Forms.Button()
        Me.txtPacient = New System.Windows.Forms.TextBox()
        Me.txtZakaznik = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDokonceni = New System.Windows.Forms.DateTimePicker()
        Me.dtpZadani = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.VyrobekID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PocetMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CenaMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdZadejPolozkuZakazky = New System.Windows.Forms.Button()
        Me.cmdStornoNoveZakazky = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnTechnikVyber)
        Me.GroupBox1.Controls.Add(Me.txtTechnik)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cbStav)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnPacientVyber)
        Me.GroupBox1.Controls.Add(Me.btnZakaznikVyber)
        Me.GroupBox1.Controls.Add(Me.txtPacient)
        Me.GroupBox1.Controls.Add(Me.txtZakaznik)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDokonceni)
        Me.GroupBox1.Controls.Add(Me.dtpZadani)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblRC)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(448, 262)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zakázka"
        '
        'btnTechnikVyber
        '
        Me.btnTechnikVyber.Location = New System.Drawing.Point(388, 158)
        Me.btnTechnikVyber.Name = "btnTechnikVyber"
        Me.btnTechnikVyber.Size = New System.Drawing.Size(34, 20)
        Me.btnTechnikVyber.TabIndex = 40
        Me.btnTechnikVyber.Text = "..."
        Me.btnTechnikVyber.UseVisualStyleBackColor = True
        '
        'txtTechnik
        '
        Me.txtTechnik.Enabled = False
        Me.txtTechnik.Location = New System.Drawing.Point(87, 158)
        Me.txtTechnik.Name = "txtTechnik"
        Me.txtTechnik.ReadOnly = True
        Me.txtTechnik.Size = New System.Drawing.Size(290, 20)
        Me.txtTechnik.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Technik :"
        '
        'txtCena
        '
        Me.txtCena.Location = New System.Drawing.Point(87, 219)
        Me.txtCena.Name = "txtCena"
        Me.txtCena.ReadOnly = True
        Me.txtCena.Size = New System.Drawing.Size(100, 20)
        Me.txtCena.TabIndex = 37
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 222)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Cena :"
        '
        'cbStav
        '
        Me.cbStav.FormattingEnabled = True
        Me.cbStav.Items.AddRange(New Object() {"Zahájeno", "Rozpracováno", "Dokončeno", "Odevzdáno"})
        Me.cbStav.Location = New System.Drawing.Point(87, 197)
        Me.cbStav.Name = "cbStav"
        Me.cbStav.Size = New System.Drawing.Size(226, 21)
        Me.cbStav.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Stav :"
        '
        'btnPacientVyber
        '
        Me.btnPacientVyber.Location = New System.Drawing.Point(388, 132)
        Me.btnPacientVyber.Name = "btnPacientVyber"
        Me.btnPacientVyber.Size = New System.Drawing.Size(34, 20)
        Me.btnPacientVyber.TabIndex = 25
        Me.btnPacientVyber.Text = "..."
        Me.btnPacientVyber.UseVisualStyleBackColor = True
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
        'txtPacient
        '
        Me.txtPacient.Enabled = False
        Me.txtPacient.Location = New System.Drawing.Point(87, 132)
        Me.txtPacient.Name = "txtPacient"
        Me.txtPacient.ReadOnly = True
        Me.txtPacient.Size = New System.Drawing.Size(290, 20)
        Me.txtPacient.TabIndex = 20
        '
        'txtZakaznik
        '
        Me.txtZakaznik.Enabled = False
        Me.txtZakaznik.Location = New System.Drawing.Point(87, 100)
        Me.txtZakaznik.Name = "txtZakaznik"
        Me.txtZakaznik.ReadOnly = True
        Me.txtZakaznik.Size = New System.Drawing.Size(290, 20)
        Me.txtZakaznik.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Pacient :"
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
        'dtpDokonceni
        '
        Me.dtpDokonceni.Location = New System.Drawing.Point(113, 74)
        Me.dtpDokonceni.Name = "dtpDokonceni"
        Me.dtpDokonceni.ShowCheckBox = True
        Me.dtpDokonceni.Size = New System.Drawing.Size(200, 20)
        Me.dtpDokonceni.TabIndex = 10
        '
        'dtpZadani
        '
        Me.dtpZadani.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZadani.Location = New System.Drawing.Point(113, 42)
        Me.dtpZadani.MaxDate = New Date(2040, 12, 31, 0, 0, 0, 0)
        Me.dtpZadani.MinDate = New Date(2007, 1, 1, 0, 0, 0, 0)
        Me.dtpZadani.Name = "dtpZadani"
        Me.dtpZadani.Size = New System.Drawing.Size(200, 20)
        Me.dtpZadani.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Datum dokončení :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Datum zadání :"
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
        Me.txtID.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(281, 457)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 55
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(78, 457)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 50
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ToolStrip1)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(454, 142)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Položky"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.DeleteToolStripButton, Me.ViewToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(9, 16)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(104, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        Me.NewToolStripButton.ToolTipText = "Nová"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        Me.OpenToolStripButton.ToolTipText = "Otevřít"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteToolStripButton.Image = CType(resources.GetObject("DeleteToolStripButton.Image"), System.Drawing.Image)
        Me.DeleteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DeleteToolStripButton.Text = "DeleteToolStripButton"
        Me.DeleteToolStripButton.ToolTipText = "Smazat"
        '
        'ViewToolStripButton
        '
        Me.ViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewToolStripButton.Image = CType(resources.GetObject("ViewToolStripButton.Image"), System.Drawing.Image)
        Me.ViewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewToolStripButton.Name = "ViewToolStripButton"
        Me.ViewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ViewToolStripButton.Text = "ViewToolStripButton"
        Me.ViewToolStripButton.ToolTipText = "Náhled"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.VyrobekID, Me.Nazev, Me.PocetMJ, Me.CenaMJ, Me.Cena})
        Me.DataGridView1.Location = New System.Drawing.Point(9, 44)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(440, 92)
        Me.DataGridView1.TabIndex = 45
        '
        'VyrobekID
        '
        Me.VyrobekID.DataPropertyName = "VyrobekID"
        Me.VyrobekID.FillWeight = 50.0!
        Me.VyrobekID.HeaderText = "Kód"
        Me.VyrobekID.Name = "VyrobekID"
        Me.VyrobekID.ReadOnly = True
        Me.VyrobekID.Width = 50
        '
        'Nazev
        '
        Me.Nazev.DataPropertyName = "Nazev_vyrobku"
        Me.Nazev.HeaderText = "Název"
        Me.Nazev.Name = "Nazev"
        Me.Nazev.ReadOnly = True
        '
        'PocetMJ
        '
        Me.PocetMJ.DataPropertyName = "PocetMJ"
        Me.PocetMJ.FillWeight = 50.0!
        Me.PocetMJ.HeaderText = "Počet"
        Me.PocetMJ.Name = "PocetMJ"
        Me.PocetMJ.ReadOnly = True
        Me.PocetMJ.Width = 50
        '
        'CenaMJ
        '
        Me.CenaMJ.DataPropertyName = "CenaMJ"
        Me.CenaMJ.FillWeight = 90.0!
        Me.CenaMJ.HeaderText = "Cena MJ"
        Me.CenaMJ.Name = "CenaMJ"
        Me.CenaMJ.ReadOnly = True
        Me.CenaMJ.Width = 90
        '
        'Cena
        '
        Me.Cena.DataPropertyName = "Cena"
        Me.Cena.FillWeight = 70.0!
        Me.Cena.HeaderText = "Cena"
        Me.Cena.Name = "Cena"
        Me.Cena.ReadOnly = True
        Me.Cena.Width = 70
        '
        'cmdZadejPolozkuZakazky
        '
        Me.cmdZadejPolozkuZakazky.Location = New System.Drawing.Point(47, 280)
        Me.cmdZadejPolozkuZakazky.Name = "cmdZadejPolozkuZakazky"
        Me.cmdZadejPolozkuZakazky.Size = New System.Drawing.Size(200, 23)
        Me.cmdZadejPolozkuZakazky.TabIndex = 38
        Me.cmdZadejPolozkuZakazky.Text = "Zadej položky zakázky"
        Me.cmdZadejPolozkuZakazky.UseVisualStyleBackColor = True
        '
        'cmdStornoNoveZakazky
        '
        Me.cmdStornoNoveZakazky.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdStornoNoveZakazky.Location = New System.Drawing.Point(324, 280)
        Me.cmdStornoNoveZakazky.Name = "cmdStornoNoveZakazky"
        Me.cmdStornoNoveZakazky.Size = New System.Drawing.Size(99, 23)
        Me.cmdStornoNoveZakazky.TabIndex = 40
        Me.cmdStornoNoveZakazky.Text = "Storno"
        Me.cmdStornoNoveZakazky.UseVisualStyleBackColor = True
        '
        'frmZakazky_polozka
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(472, 483)
        Me.Controls.Add(Me.cmdStornoNoveZakazky)
        Me.Controls.Add(Me.cmdZadejPolozkuZakazky)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmZakazky_polozka"
        Me.Text = "Zakázka"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRC As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPacientVyber As System.Windows.Forms.Button
    Friend WithEvents btnZakaznikVyber As System.Windows.Forms.Button
    Friend WithEvents txtPacient As System.Windows.Forms.TextBox
    Friend WithEvents txtZakaznik As System.Windows.Forms.TextBox
    Friend WithEvents cbStav As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents VyrobekID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PocetMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CenaMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdZadejPolozkuZakazky As System.Windows.Forms.Button
    Friend WithEvents cmdStornoNoveZakazky As System.Windows.Forms.Button
    Friend WithEvents txtCena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDokonceni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpZadani As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnTechnikVyber As System.Windows.Forms.Button
    Friend WithEvents txtTechnik As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
