<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPolozkaZakazky_polozka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPolozkaZakazky_polozka))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtPocetMJ = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCenaCelkem = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCenaMj = New System.Windows.Forms.TextBox
        Me.txtKod = New System.Windows.Forms.TextBox
        Me.txtNazevVyrobku = New System.Windows.Forms.TextBox
        Me.btnVyberVyrobek = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPocetMJ)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtCenaCelkem)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCenaMj)
        Me.GroupBox1.Controls.Add(Me.txtKod)
        Me.GroupBox1.Controls.Add(Me.txtNazevVyrobku)
        Me.GroupBox1.Controls.Add(Me.btnVyberVyrobek)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 132)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Položka zakázky"
        '
        'txtPocetMJ
        '
        Me.txtPocetMJ.Location = New System.Drawing.Point(88, 55)
        Me.txtPocetMJ.Name = "txtPocetMJ"
        Me.txtPocetMJ.Size = New System.Drawing.Size(100, 20)
        Me.txtPocetMJ.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Pocet Mj :"
        '
        'txtCenaCelkem
        '
        Me.txtCenaCelkem.Location = New System.Drawing.Point(88, 100)
        Me.txtCenaCelkem.Name = "txtCenaCelkem"
        Me.txtCenaCelkem.ReadOnly = True
        Me.txtCenaCelkem.Size = New System.Drawing.Size(100, 20)
        Me.txtCenaCelkem.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cena celkem :"
        '
        'txtCenaMj
        '
        Me.txtCenaMj.Location = New System.Drawing.Point(88, 79)
        Me.txtCenaMj.Name = "txtCenaMj"
        Me.txtCenaMj.ReadOnly = True
        Me.txtCenaMj.Size = New System.Drawing.Size(100, 20)
        Me.txtCenaMj.TabIndex = 8
        '
        'txtKod
        '
        Me.txtKod.Location = New System.Drawing.Point(48, 23)
        Me.txtKod.Name = "txtKod"
        Me.txtKod.ReadOnly = True
        Me.txtKod.Size = New System.Drawing.Size(49, 20)
        Me.txtKod.TabIndex = 6
        '
        'txtNazevVyrobku
        '
        Me.txtNazevVyrobku.Location = New System.Drawing.Point(194, 24)
        Me.txtNazevVyrobku.Name = "txtNazevVyrobku"
        Me.txtNazevVyrobku.ReadOnly = True
        Me.txtNazevVyrobku.Size = New System.Drawing.Size(135, 20)
        Me.txtNazevVyrobku.TabIndex = 5
        '
        'btnVyberVyrobek
        '
        Me.btnVyberVyrobek.Location = New System.Drawing.Point(335, 23)
        Me.btnVyberVyrobek.Name = "btnVyberVyrobek"
        Me.btnVyberVyrobek.Size = New System.Drawing.Size(34, 21)
        Me.btnVyberVyrobek.TabIndex = 4
        Me.btnVyberVyrobek.Text = "..."
        Me.btnVyberVyrobek.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Cena za Mj :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Název výrobku :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kód :"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(250, 150)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Storno"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(81, 150)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmPolozkaZakazky_polozka
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(426, 189)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPolozkaZakazky_polozka"
        Me.Text = "Položka zakázky"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCenaCelkem As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCenaMj As System.Windows.Forms.TextBox
    Friend WithEvents txtKod As System.Windows.Forms.TextBox
    Friend WithEvents txtNazevVyrobku As System.Windows.Forms.TextBox
    Friend WithEvents btnVyberVyrobek As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPocetMJ As System.Windows.Forms.TextBox
End Class
