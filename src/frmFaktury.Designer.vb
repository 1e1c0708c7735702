<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaktury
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFaktury))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.CisloFaktury = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Firma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumVystaveni = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumSplatnosti = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StavPopis = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cena = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ViewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TBEnvelope = New System.Windows.Forms.ToolStripButton
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CisloFaktury, Me.Firma, Me.DatumVystaveni, Me.DatumSplatnosti, Me.StavPopis, Me.Cena})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 25)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(704, 324)
        Me.DataGridView1.TabIndex = 7
        '
        'CisloFaktury
        '
        Me.CisloFaktury.DataPropertyName = "CisloFaktury"
        Me.CisloFaktury.FillWeight = 90.0!
        Me.CisloFaktury.HeaderText = "Číslo faktury"
        Me.CisloFaktury.Name = "CisloFaktury"
        Me.CisloFaktury.ReadOnly = True
        Me.CisloFaktury.Width = 90
        '
        'Firma
        '
        Me.Firma.DataPropertyName = "Firma"
        Me.Firma.HeaderText = "Zákazník"
        Me.Firma.Name = "Firma"
        Me.Firma.ReadOnly = True
        '
        'DatumVystaveni
        '
        Me.DatumVystaveni.DataPropertyName = "DatumVystaveni"
        Me.DatumVystaveni.FillWeight = 125.0!
        Me.DatumVystaveni.HeaderText = "Datum vystaveni"
        Me.DatumVystaveni.Name = "DatumVystaveni"
        Me.DatumVystaveni.ReadOnly = True
        Me.DatumVystaveni.Width = 125
        '
        'DatumSplatnosti
        '
        Me.DatumSplatnosti.DataPropertyName = "DatumSplatnosti"
        Me.DatumSplatnosti.FillWeight = 125.0!
        Me.DatumSplatnosti.HeaderText = "Datum splatnosti"
        Me.DatumSplatnosti.Name = "DatumSplatnosti"
        Me.DatumSplatnosti.ReadOnly = True
        Me.DatumSplatnosti.Width = 125
        '
        'StavPopis
        '
        Me.StavPopis.DataPropertyName = "StavPopis"
        Me.StavPopis.HeaderText = "Stav"
        Me.StavPopis.Name = "StavPopis"
        Me.StavPopis.ReadOnly = True
        '
        'Cena
        '
        Me.Cena.DataPropertyName = "Cena"
        Me.Cena.HeaderText = "Cena"
        Me.Cena.Name = "Cena"
        Me.Cena.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.DeleteToolStripButton, Me.ViewToolStripButton, Me.PrintToolStripButton2, Me.PrintToolStripButton, Me.TBEnvelope})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(704, 25)
        Me.ToolStrip1.TabIndex = 6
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
        'PrintToolStripButton2
        '
        Me.PrintToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton2.Enabled = False
        Me.PrintToolStripButton2.Image = CType(resources.GetObject("PrintToolStripButton2.Image"), System.Drawing.Image)
        Me.PrintToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton2.Name = "PrintToolStripButton2"
        Me.PrintToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton2.Text = "&Tisk faktury"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Enabled = False
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'TBEnvelope
        '
        Me.TBEnvelope.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBEnvelope.Enabled = False
        Me.TBEnvelope.Image = CType(resources.GetObject("TBEnvelope.Image"), System.Drawing.Image)
        Me.TBEnvelope.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBEnvelope.Name = "TBEnvelope"
        Me.TBEnvelope.Size = New System.Drawing.Size(23, 22)
        Me.TBEnvelope.Text = "Tisk obálky"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmFaktury
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 349)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFaktury"
        Me.Text = "Seznam faktur"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CisloFaktury As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Firma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumVystaveni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumSplatnosti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StavPopis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBEnvelope As System.Windows.Forms.ToolStripButton
End Class
