<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberPacose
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVyberPacose))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.RodneCislo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prijmeni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Jmeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ulice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PSC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtRC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdPridejPacose = New System.Windows.Forms.Button()
        Me.txtPrijmeni = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RodneCislo, Me.Prijmeni, Me.Jmeno, Me.Ulice, Me.Mesto, Me.CP, Me.PSC})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(762, 455)
        Me.DataGridView1.TabIndex = 4
        '
        'RodneCislo
        '
        Me.RodneCislo.DataPropertyName = "RC"
        Me.RodneCislo.HeaderText = "Rodne číslo"
        Me.RodneCislo.Name = "RodneCislo"
        Me.RodneCislo.ReadOnly = True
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
        Me.Ulice.DataPropertyName = "Ulice"
        Me.Ulice.HeaderText = "Ulice"
        Me.Ulice.Name = "Ulice"
        Me.Ulice.ReadOnly = True
        '
        'Mesto
        '
        Me.Mesto.DataPropertyName = "Mesto"
        Me.Mesto.HeaderText = "Město"
        Me.Mesto.Name = "Mesto"
        Me.Mesto.ReadOnly = True
        '
        'CP
        '
        Me.CP.DataPropertyName = "CP"
        Me.CP.HeaderText = "Č.P."
        Me.CP.Name = "CP"
        Me.CP.ReadOnly = True
        '
        'PSC
        '
        Me.PSC.DataPropertyName = "PSC"
        Me.PSC.HeaderText = "PSČ"
        Me.PSC.Name = "PSC"
        Me.PSC.ReadOnly = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(572, 470)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 27)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(373, 470)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "Vyber"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtRC
        '
        Me.txtRC.Location = New System.Drawing.Point(34, 474)
        Me.txtRC.Name = "txtRC"
        Me.txtRC.Size = New System.Drawing.Size(100, 20)
        Me.txtRC.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 497)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Rodné číslo :"
        '
        'cmdPridejPacose
        '
        Me.cmdPridejPacose.Location = New System.Drawing.Point(246, 470)
        Me.cmdPridejPacose.Name = "cmdPridejPacose"
        Me.cmdPridejPacose.Size = New System.Drawing.Size(63, 27)
        Me.cmdPridejPacose.TabIndex = 16
        Me.cmdPridejPacose.Text = ">> Přidej"
        Me.cmdPridejPacose.UseVisualStyleBackColor = True
        '
        'txtPrijmeni
        '
        Me.txtPrijmeni.Location = New System.Drawing.Point(140, 474)
        Me.txtPrijmeni.Name = "txtPrijmeni"
        Me.txtPrijmeni.Size = New System.Drawing.Size(100, 20)
        Me.txtPrijmeni.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(151, 497)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Příjmení :"
        '
        'frmVyberPacose
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(762, 509)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPrijmeni)
        Me.Controls.Add(Me.cmdPridejPacose)
        Me.Controls.Add(Me.txtRC)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmVyberPacose"
        Me.Text = "Výběr pacienta"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents RodneCislo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prijmeni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Jmeno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ulice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PSC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents txtRC As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdPridejPacose As System.Windows.Forms.Button
    Friend WithEvents txtPrijmeni As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
