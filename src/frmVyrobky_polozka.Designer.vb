<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyrobky_polozka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVyrobky_polozka))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxRabat = New System.Windows.Forms.CheckBox()
        Me.txtCenaUnie = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCenaMater = New System.Windows.Forms.TextBox()
        Me.txtCenaPriv = New System.Windows.Forms.TextBox()
        Me.txtCenaStanov = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblNazev = New System.Windows.Forms.Label()
        Me.txtNazev = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(259, 195)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(90, 195)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxRabat)
        Me.GroupBox1.Controls.Add(Me.txtCenaUnie)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCenaMater)
        Me.GroupBox1.Controls.Add(Me.txtCenaPriv)
        Me.GroupBox1.Controls.Add(Me.txtCenaStanov)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblRC)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.lblNazev)
        Me.GroupBox1.Controls.Add(Me.txtNazev)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 177)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Výrobek "
        '
        'CheckBoxRabat
        '
        Me.CheckBoxRabat.AutoSize = True
        Me.CheckBoxRabat.Location = New System.Drawing.Point(9, 66)
        Me.CheckBoxRabat.Name = "CheckBoxRabat"
        Me.CheckBoxRabat.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxRabat.TabIndex = 17
        Me.CheckBoxRabat.Text = "Rabat"
        Me.CheckBoxRabat.UseVisualStyleBackColor = True
        '
        'txtCenaUnie
        '
        Me.txtCenaUnie.Location = New System.Drawing.Point(321, 92)
        Me.txtCenaUnie.Name = "txtCenaUnie"
        Me.txtCenaUnie.Size = New System.Drawing.Size(79, 20)
        Me.txtCenaUnie.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(234, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Cena unie :"
        '
        'txtCenaMater
        '
        Me.txtCenaMater.Location = New System.Drawing.Point(321, 122)
        Me.txtCenaMater.Name = "txtCenaMater"
        Me.txtCenaMater.Size = New System.Drawing.Size(79, 20)
        Me.txtCenaMater.TabIndex = 13
        '
        'txtCenaPriv
        '
        Me.txtCenaPriv.Location = New System.Drawing.Point(87, 122)
        Me.txtCenaPriv.Name = "txtCenaPriv"
        Me.txtCenaPriv.Size = New System.Drawing.Size(72, 20)
        Me.txtCenaPriv.TabIndex = 12
        '
        'txtCenaStanov
        '
        Me.txtCenaStanov.Location = New System.Drawing.Point(87, 92)
        Me.txtCenaStanov.Name = "txtCenaStanov"
        Me.txtCenaStanov.Size = New System.Drawing.Size(72, 20)
        Me.txtCenaStanov.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Cena  materiálu :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Cena priv. :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Cena stanov. :"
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
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 7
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
        'txtNazev
        '
        Me.txtNazev.Location = New System.Drawing.Point(87, 37)
        Me.txtNazev.Name = "txtNazev"
        Me.txtNazev.Size = New System.Drawing.Size(313, 20)
        Me.txtNazev.TabIndex = 5
        '
        'frmVyrobky_polozka
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(446, 230)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmVyrobky_polozka"
        Me.Text = "Výrobek"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCenaUnie As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCenaMater As System.Windows.Forms.TextBox
    Friend WithEvents txtCenaPriv As System.Windows.Forms.TextBox
    Friend WithEvents txtCenaStanov As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRC As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblNazev As System.Windows.Forms.Label
    Friend WithEvents txtNazev As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxRabat As System.Windows.Forms.CheckBox
End Class
