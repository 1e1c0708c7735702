<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FakturyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ČíselníkyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VýrobkyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirmyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PacientiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TechniciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastaveníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastaveníProgramuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpravaNekonzistencíToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OProgramuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObratFirmyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObratyTechnikůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiskŠtítkůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ViewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Firma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PacientJmeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TechnikJmeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumZadani = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDokonceni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSearchID = New System.Windows.Forms.TextBox()
        Me.txtSearchName = New System.Windows.Forms.TextBox()
        Me.txtSearchTechnik = New System.Windows.Forms.TextBox()
        Me.txtSearchPacient = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FakturyToolStripMenuItem, Me.ČíselníkyToolStripMenuItem, Me.NastaveníToolStripMenuItem, Me.ReportyToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(799, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FakturyToolStripMenuItem
        '
        Me.FakturyToolStripMenuItem.Name = "FakturyToolStripMenuItem"
        Me.FakturyToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.FakturyToolStripMenuItem.Text = "Faktury"
        '
        'ČíselníkyToolStripMenuItem
        '
        Me.ČíselníkyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VýrobkyToolStripMenuItem1, Me.FirmyToolStripMenuItem, Me.PacientiToolStripMenuItem, Me.TechniciToolStripMenuItem, Me.MaterialToolStripMenuItem})
        Me.ČíselníkyToolStripMenuItem.Name = "ČíselníkyToolStripMenuItem"
        Me.ČíselníkyToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ČíselníkyToolStripMenuItem.Text = "Číselníky"
        '
        'VýrobkyToolStripMenuItem1
        '
        Me.VýrobkyToolStripMenuItem1.Name = "VýrobkyToolStripMenuItem1"
        Me.VýrobkyToolStripMenuItem1.Size = New System.Drawing.Size(119, 22)
        Me.VýrobkyToolStripMenuItem1.Text = "Výrobky"
        '
        'FirmyToolStripMenuItem
        '
        Me.FirmyToolStripMenuItem.Name = "FirmyToolStripMenuItem"
        Me.FirmyToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.FirmyToolStripMenuItem.Text = "Firmy"
        '
        'PacientiToolStripMenuItem
        '
        Me.PacientiToolStripMenuItem.Name = "PacientiToolStripMenuItem"
        Me.PacientiToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.PacientiToolStripMenuItem.Text = "Pacienti"
        '
        'TechniciToolStripMenuItem
        '
        Me.TechniciToolStripMenuItem.Name = "TechniciToolStripMenuItem"
        Me.TechniciToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.TechniciToolStripMenuItem.Text = "Technici"
        '
        'MaterialToolStripMenuItem
        '
        Me.MaterialToolStripMenuItem.Name = "MaterialToolStripMenuItem"
        Me.MaterialToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.MaterialToolStripMenuItem.Text = "Materiál"
        '
        'NastaveníToolStripMenuItem
        '
        Me.NastaveníToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NastaveníProgramuToolStripMenuItem, Me.OpravaNekonzistencíToolStripMenuItem, Me.OProgramuToolStripMenuItem})
        Me.NastaveníToolStripMenuItem.Name = "NastaveníToolStripMenuItem"
        Me.NastaveníToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.NastaveníToolStripMenuItem.Text = "Systém"
        '
        'NastaveníProgramuToolStripMenuItem
        '
        Me.NastaveníProgramuToolStripMenuItem.Name = "NastaveníProgramuToolStripMenuItem"
        Me.NastaveníProgramuToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.NastaveníProgramuToolStripMenuItem.Text = "Nastavení programu"
        '
        'OpravaNekonzistencíToolStripMenuItem
        '
        Me.OpravaNekonzistencíToolStripMenuItem.Name = "OpravaNekonzistencíToolStripMenuItem"
        Me.OpravaNekonzistencíToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.OpravaNekonzistencíToolStripMenuItem.Text = "Oprava nekonzistencí"
        '
        'OProgramuToolStripMenuItem
        '
        Me.OProgramuToolStripMenuItem.Name = "OProgramuToolStripMenuItem"
        Me.OProgramuToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.OProgramuToolStripMenuItem.Text = "O programu"
        '
        'ReportyToolStripMenuItem
        '
        Me.ReportyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ObratFirmyToolStripMenuItem, Me.ObratyTechnikůToolStripMenuItem, Me.TiskŠtítkůToolStripMenuItem})
        Me.ReportyToolStripMenuItem.Name = "ReportyToolStripMenuItem"
        Me.ReportyToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ReportyToolStripMenuItem.Text = "Reporty"
        '
        'ObratFirmyToolStripMenuItem
        '
        Me.ObratFirmyToolStripMenuItem.Name = "ObratFirmyToolStripMenuItem"
        Me.ObratFirmyToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ObratFirmyToolStripMenuItem.Text = "Obrat firmy"
        '
        'ObratyTechnikůToolStripMenuItem
        '
        Me.ObratyTechnikůToolStripMenuItem.Name = "ObratyTechnikůToolStripMenuItem"
        Me.ObratyTechnikůToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ObratyTechnikůToolStripMenuItem.Text = "Obraty techniků"
        '
        'TiskŠtítkůToolStripMenuItem
        '
        Me.TiskŠtítkůToolStripMenuItem.Name = "TiskŠtítkůToolStripMenuItem"
        Me.TiskŠtítkůToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.TiskŠtítkůToolStripMenuItem.Text = "Tisk štítků"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.DeleteToolStripButton, Me.ViewToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(799, 25)
        Me.ToolStrip1.TabIndex = 1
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
        Me.OpenToolStripButton.Enabled = False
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
        Me.DeleteToolStripButton.Enabled = False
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
        Me.ViewToolStripButton.Enabled = False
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
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Firma, Me.PacientJmeno, Me.TechnikJmeno, Me.DatumZadani, Me.DatumDokonceni, Me.Cena})
        Me.DataGridView1.Location = New System.Drawing.Point(0, 49)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(799, 354)
        Me.DataGridView1.TabIndex = 5
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.FillWeight = 80.0!
        Me.ID.HeaderText = "Štítek"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 80
        '
        'Firma
        '
        Me.Firma.DataPropertyName = "Firma"
        Me.Firma.FillWeight = 130.0!
        Me.Firma.HeaderText = "Zákazník"
        Me.Firma.Name = "Firma"
        Me.Firma.ReadOnly = True
        Me.Firma.Width = 130
        '
        'PacientJmeno
        '
        Me.PacientJmeno.DataPropertyName = "PacientJmeno"
        Me.PacientJmeno.FillWeight = 110.0!
        Me.PacientJmeno.HeaderText = "Pacient"
        Me.PacientJmeno.Name = "PacientJmeno"
        Me.PacientJmeno.ReadOnly = True
        Me.PacientJmeno.Width = 110
        '
        'TechnikJmeno
        '
        Me.TechnikJmeno.DataPropertyName = "TechnikJmeno"
        Me.TechnikJmeno.HeaderText = "Technik"
        Me.TechnikJmeno.Name = "TechnikJmeno"
        Me.TechnikJmeno.ReadOnly = True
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
        'Cena
        '
        Me.Cena.DataPropertyName = "Cena"
        Me.Cena.FillWeight = 90.0!
        Me.Cena.HeaderText = "Cena"
        Me.Cena.Name = "Cena"
        Me.Cena.ReadOnly = True
        Me.Cena.Width = 90
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-3, 414)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Najdi :"
        '
        'txtSearchID
        '
        Me.txtSearchID.Location = New System.Drawing.Point(40, 409)
        Me.txtSearchID.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtSearchID.Name = "txtSearchID"
        Me.txtSearchID.Size = New System.Drawing.Size(77, 20)
        Me.txtSearchID.TabIndex = 42
        '
        'txtSearchName
        '
        Me.txtSearchName.Location = New System.Drawing.Point(123, 409)
        Me.txtSearchName.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtSearchName.Name = "txtSearchName"
        Me.txtSearchName.Size = New System.Drawing.Size(138, 20)
        Me.txtSearchName.TabIndex = 40
        '
        'txtSearchTechnik
        '
        Me.txtSearchTechnik.Location = New System.Drawing.Point(370, 409)
        Me.txtSearchTechnik.Name = "txtSearchTechnik"
        Me.txtSearchTechnik.Size = New System.Drawing.Size(96, 20)
        Me.txtSearchTechnik.TabIndex = 41
        '
        'txtSearchPacient
        '
        Me.txtSearchPacient.Location = New System.Drawing.Point(268, 409)
        Me.txtSearchPacient.Name = "txtSearchPacient"
        Me.txtSearchPacient.Size = New System.Drawing.Size(96, 20)
        Me.txtSearchPacient.TabIndex = 44
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 436)
        Me.Controls.Add(Me.txtSearchPacient)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSearchID)
        Me.Controls.Add(Me.txtSearchName)
        Me.Controls.Add(Me.txtSearchTechnik)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.Text = "Zubní laboratoř"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FakturyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ČíselníkyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VýrobkyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirmyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PacientiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents NastaveníToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NastaveníProgramuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpravaNekonzistencíToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Firma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PacientJmeno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TechnikJmeno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumZadani As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDokonceni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TechniciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OProgramuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObratFirmyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObratyTechnikůToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiskŠtítkůToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSearchID As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchName As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchTechnik As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchPacient As System.Windows.Forms.TextBox
End Class
