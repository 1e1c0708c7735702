<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaterial_polozka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaterial_polozka))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblID = New System.Windows.Forms.Label
        Me.lblNazev = New System.Windows.Forms.Label
        Me.lblMJ = New System.Windows.Forms.Label
        Me.lblCena = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtNazev = New System.Windows.Forms.TextBox
        Me.txtMJ = New System.Windows.Forms.TextBox
        Me.txtCena = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(108, 125)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 40
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(277, 125)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 45
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(6, 16)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(45, 13)
        Me.lblID.TabIndex = 2
        Me.lblID.Text = "ID číslo :"
        '
        'lblNazev
        '
        Me.lblNazev.AutoSize = True
        Me.lblNazev.Location = New System.Drawing.Point(6, 40)
        Me.lblNazev.Name = "lblNazev"
        Me.lblNazev.Size = New System.Drawing.Size(44, 13)
        Me.lblNazev.TabIndex = 3
        Me.lblNazev.Text = "Název :"
        '
        'lblMJ
        '
        Me.lblMJ.AutoSize = True
        Me.lblMJ.Location = New System.Drawing.Point(6, 64)
        Me.lblMJ.Name = "lblMJ"
        Me.lblMJ.Size = New System.Drawing.Size(29, 13)
        Me.lblMJ.TabIndex = 4
        Me.lblMJ.Text = "MJ :"
        '
        'lblCena
        '
        Me.lblCena.AutoSize = True
        Me.lblCena.Location = New System.Drawing.Point(253, 64)
        Me.lblCena.Name = "lblCena"
        Me.lblCena.Size = New System.Drawing.Size(38, 13)
        Me.lblCena.TabIndex = 5
        Me.lblCena.Text = "Cena :"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(87, 13)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(50, 20)
        Me.txtID.TabIndex = 7
        Me.txtID.TabStop = False
        '
        'txtNazev
        '
        Me.txtNazev.Location = New System.Drawing.Point(87, 37)
        Me.txtNazev.MaxLength = 100
        Me.txtNazev.Name = "txtNazev"
        Me.txtNazev.Size = New System.Drawing.Size(360, 20)
        Me.txtNazev.TabIndex = 10
        '
        'txtMJ
        '
        Me.txtMJ.Location = New System.Drawing.Point(87, 61)
        Me.txtMJ.MaxLength = 10
        Me.txtMJ.Name = "txtMJ"
        Me.txtMJ.Size = New System.Drawing.Size(100, 20)
        Me.txtMJ.TabIndex = 15
        '
        'txtCena
        '
        Me.txtCena.Location = New System.Drawing.Point(321, 61)
        Me.txtCena.Name = "txtCena"
        Me.txtCena.Size = New System.Drawing.Size(100, 20)
        Me.txtCena.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.lblID)
        Me.GroupBox1.Controls.Add(Me.lblNazev)
        Me.GroupBox1.Controls.Add(Me.txtNazev)
        Me.GroupBox1.Controls.Add(Me.lblMJ)
        Me.GroupBox1.Controls.Add(Me.txtMJ)
        Me.GroupBox1.Controls.Add(Me.lblCena)
        Me.GroupBox1.Controls.Add(Me.txtCena)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 98)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Materiál "
        '
        'frmMaterial_polozka
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(494, 156)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMaterial_polozka"
        Me.Text = "Materiál"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblNazev As System.Windows.Forms.Label
    Friend WithEvents lblMJ As System.Windows.Forms.Label
    Friend WithEvents lblCena As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtNazev As System.Windows.Forms.TextBox
    Friend WithEvents txtMJ As System.Windows.Forms.TextBox
    Friend WithEvents txtCena As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
