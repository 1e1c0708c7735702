<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberFirmu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVyberFirmu))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtSearchICO = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSearchName = New System.Windows.Forms.TextBox()
        Me.txtSearchPrijmeni = New System.Windows.Forms.TextBox()
        Me.RodneCislo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nazev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prijmeni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Jmeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ulice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PSC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RodneCislo, Me.Nazev, Me.Prijmeni, Me.Jmeno, Me.Ulice, Me.Mesto, Me.CP, Me.PSC, Me.Telefon})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(791, 416)
        Me.DataGridView1.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(403, 444)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(234, 444)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "Vyber"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtSearchICO
        '
        Me.txtSearchICO.Location = New System.Drawing.Point(43, 420)
        Me.txtSearchICO.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtSearchICO.Name = "txtSearchICO"
        Me.txtSearchICO.Size = New System.Drawing.Size(98, 20)
        Me.txtSearchICO.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 423)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Najdi :"
        '
        'txtSearchName
        '
        Me.txtSearchName.Location = New System.Drawing.Point(147, 420)
        Me.txtSearchName.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtSearchName.Name = "txtSearchName"
        Me.txtSearchName.Size = New System.Drawing.Size(96, 20)
        Me.txtSearchName.TabIndex = 32
        '
        'txtSearchPrijmeni
        '
        Me.txtSearchPrijmeni.Location = New System.Drawing.Point(249, 420)
        Me.txtSearchPrijmeni.Name = "txtSearchPrijmeni"
        Me.txtSearchPrijmeni.Size = New System.Drawing.Size(98, 20)
        Me.txtSearchPrijmeni.TabIndex = 34
        '
        'RodneCislo
        '
        Me.RodneCislo.DataPropertyName = "ICO"
        Me.RodneCislo.HeaderText = "IČO"
        Me.RodneCislo.Name = "RodneCislo"
        Me.RodneCislo.ReadOnly = True
        '
        'Nazev
        '
        Me.Nazev.DataPropertyName = "Nazev"
        Me.Nazev.HeaderText = "Nazev"
        Me.Nazev.Name = "Nazev"
        Me.Nazev.ReadOnly = True
        '
        'Prijmeni
        '
        Me.Prijmeni.DataPropertyName = "Prijmeni"
        Me.Prijmeni.HeaderText = "Příjmení"
        Me.Prijmeni.Name = "Prijmeni"
        Me.Prijmeni.ReadOnly = True
        '
        'Jmeno
        '
        Me.Jmeno.DataPropertyName = "Jmeno"
        Me.Jmeno.HeaderText = "Jméno"
        Me.Jmeno.Name = "Jmeno"
        Me.Jmeno.ReadOnly = True
        '
        'Ulice
        '
        Me.Ulice.DataPropertyName = "Sidlo_firmy_ulice"
        Me.Ulice.HeaderText = "Ulice"
        Me.Ulice.Name = "Ulice"
        Me.Ulice.ReadOnly = True
        '
        'Mesto
        '
        Me.Mesto.DataPropertyName = "Sidlo_firmy_obec"
        Me.Mesto.HeaderText = "Město"
        Me.Mesto.Name = "Mesto"
        Me.Mesto.ReadOnly = True
        '
        'CP
        '
        Me.CP.DataPropertyName = "Sidlo_firmy_cp"
        Me.CP.FillWeight = 60.0!
        Me.CP.HeaderText = "Č.P."
        Me.CP.Name = "CP"
        Me.CP.ReadOnly = True
        Me.CP.Width = 60
        '
        'PSC
        '
        Me.PSC.DataPropertyName = "Sidlo_firmy_psc"
        Me.PSC.FillWeight = 80.0!
        Me.PSC.HeaderText = "PSČ"
        Me.PSC.Name = "PSC"
        Me.PSC.ReadOnly = True
        Me.PSC.Width = 80
        '
        'Telefon
        '
        Me.Telefon.DataPropertyName = "Kontakt"
        Me.Telefon.HeaderText = "Telefon"
        Me.Telefon.Name = "Telefon"
        Me.Telefon.ReadOnly = True
        '
        'frmVyberFirmu
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(791, 471)
        Me.Controls.Add(Me.txtSearchICO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSearchName)
        Me.Controls.Add(Me.txtSearchPrijmeni)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVyberFirmu"
        Me.Text = "Vyber zákazníka"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtSearchICO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSearchName As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchPrijmeni As System.Windows.Forms.TextBox
    Friend WithEvents RodneCislo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prijmeni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Jmeno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ulice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Telefon As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
