<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabels
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabels))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblVerticalDistanc = New System.Windows.Forms.Label()
        Me.HScrollBarVerticalDistanc = New System.Windows.Forms.HScrollBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblHorizontDistanc = New System.Windows.Forms.Label()
        Me.HScrollBarHorizontDistanc = New System.Windows.Forms.HScrollBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLeftCorner = New System.Windows.Forms.Label()
        Me.lblTopCorner = New System.Windows.Forms.Label()
        Me.HScrollLeftCorner = New System.Windows.Forms.HScrollBar()
        Me.HScrollBarTopCorner = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblHeightPage = New System.Windows.Forms.Label()
        Me.HScrollBarHeightPage = New System.Windows.Forms.HScrollBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblWidthPage = New System.Windows.Forms.Label()
        Me.HScrollBarWidthPage = New System.Windows.Forms.HScrollBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnRemoveTemplate = New System.Windows.Forms.Button()
        Me.cbTemplates = New System.Windows.Forms.ComboBox()
        Me.CSeznamPagesLabelsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnNewUsersPage = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCountColumns = New System.Windows.Forms.Label()
        Me.HScrollBarCountColumns = New System.Windows.Forms.HScrollBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCountRows = New System.Windows.Forms.Label()
        Me.HScrollBarCountRows = New System.Windows.Forms.HScrollBar()
        Me.tbFontReceiver = New System.Windows.Forms.TextBox()
        Me.btnSelectFontReceiver = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbReceivers = New System.Windows.Forms.ComboBox()
        Me.btnReceiverDelete = New System.Windows.Forms.Button()
        Me.btnReceiverAdd = New System.Windows.Forms.Button()
        Me.txtReciever = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.VScrollBarCount = New System.Windows.Forms.VScrollBar()
        Me.lblEnvelopesCount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CSeznamPagesLabelsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.lblHeightPage)
        Me.GroupBox1.Controls.Add(Me.HScrollBarHeightPage)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblWidthPage)
        Me.GroupBox1.Controls.Add(Me.HScrollBarWidthPage)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnRemoveTemplate)
        Me.GroupBox1.Controls.Add(Me.cbTemplates)
        Me.GroupBox1.Controls.Add(Me.btnNewUsersPage)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.PictureBox2)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.lblVerticalDistanc)
        Me.GroupBox6.Controls.Add(Me.HScrollBarVerticalDistanc)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.lblHorizontDistanc)
        Me.GroupBox6.Controls.Add(Me.HScrollBarHorizontDistanc)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblVerticalDistanc
        '
        resources.ApplyResources(Me.lblVerticalDistanc, "lblVerticalDistanc")
        Me.lblVerticalDistanc.Name = "lblVerticalDistanc"
        '
        'HScrollBarVerticalDistanc
        '
        resources.ApplyResources(Me.HScrollBarVerticalDistanc, "HScrollBarVerticalDistanc")
        Me.HScrollBarVerticalDistanc.Maximum = 2000
        Me.HScrollBarVerticalDistanc.Name = "HScrollBarVerticalDistanc"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'lblHorizontDistanc
        '
        resources.ApplyResources(Me.lblHorizontDistanc, "lblHorizontDistanc")
        Me.lblHorizontDistanc.Name = "lblHorizontDistanc"
        '
        'HScrollBarHorizontDistanc
        '
        resources.ApplyResources(Me.HScrollBarHorizontDistanc, "HScrollBarHorizontDistanc")
        Me.HScrollBarHorizontDistanc.Maximum = 2000
        Me.HScrollBarHorizontDistanc.Name = "HScrollBarHorizontDistanc"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.PictureBox1)
        Me.GroupBox4.Controls.Add(Me.lblLeftCorner)
        Me.GroupBox4.Controls.Add(Me.lblTopCorner)
        Me.GroupBox4.Controls.Add(Me.HScrollLeftCorner)
        Me.GroupBox4.Controls.Add(Me.HScrollBarTopCorner)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblLeftCorner
        '
        resources.ApplyResources(Me.lblLeftCorner, "lblLeftCorner")
        Me.lblLeftCorner.Name = "lblLeftCorner"
        '
        'lblTopCorner
        '
        resources.ApplyResources(Me.lblTopCorner, "lblTopCorner")
        Me.lblTopCorner.Name = "lblTopCorner"
        '
        'HScrollLeftCorner
        '
        resources.ApplyResources(Me.HScrollLeftCorner, "HScrollLeftCorner")
        Me.HScrollLeftCorner.Maximum = 200
        Me.HScrollLeftCorner.Name = "HScrollLeftCorner"
        '
        'HScrollBarTopCorner
        '
        resources.ApplyResources(Me.HScrollBarTopCorner, "HScrollBarTopCorner")
        Me.HScrollBarTopCorner.Maximum = 200
        Me.HScrollBarTopCorner.Name = "HScrollBarTopCorner"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblHeightPage
        '
        resources.ApplyResources(Me.lblHeightPage, "lblHeightPage")
        Me.lblHeightPage.Name = "lblHeightPage"
        '
        'HScrollBarHeightPage
        '
        resources.ApplyResources(Me.HScrollBarHeightPage, "HScrollBarHeightPage")
        Me.HScrollBarHeightPage.Maximum = 350
        Me.HScrollBarHeightPage.Name = "HScrollBarHeightPage"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'lblWidthPage
        '
        resources.ApplyResources(Me.lblWidthPage, "lblWidthPage")
        Me.lblWidthPage.Name = "lblWidthPage"
        '
        'HScrollBarWidthPage
        '
        resources.ApplyResources(Me.HScrollBarWidthPage, "HScrollBarWidthPage")
        Me.HScrollBarWidthPage.Maximum = 230
        Me.HScrollBarWidthPage.Name = "HScrollBarWidthPage"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnRemoveTemplate
        '
        resources.ApplyResources(Me.btnRemoveTemplate, "btnRemoveTemplate")
        Me.btnRemoveTemplate.Name = "btnRemoveTemplate"
        Me.btnRemoveTemplate.UseVisualStyleBackColor = True
        '
        'cbTemplates
        '
        Me.cbTemplates.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cbTemplates.DataSource = Me.CSeznamPagesLabelsBindingSource
        Me.cbTemplates.DisplayMember = "Page_ID"
        Me.cbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplates.FormattingEnabled = True
        resources.ApplyResources(Me.cbTemplates, "cbTemplates")
        Me.cbTemplates.Name = "cbTemplates"
        '
        'CSeznamPagesLabelsBindingSource
        '
        Me.CSeznamPagesLabelsBindingSource.DataSource = GetType(Laborator.C_SeznamPagesLabels)
        '
        'btnNewUsersPage
        '
        resources.ApplyResources(Me.btnNewUsersPage, "btnNewUsersPage")
        Me.btnNewUsersPage.Name = "btnNewUsersPage"
        Me.btnNewUsersPage.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lblCountColumns)
        Me.GroupBox2.Controls.Add(Me.HScrollBarCountColumns)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lblCountRows)
        Me.GroupBox2.Controls.Add(Me.HScrollBarCountRows)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblCountColumns
        '
        resources.ApplyResources(Me.lblCountColumns, "lblCountColumns")
        Me.lblCountColumns.Name = "lblCountColumns"
        '
        'HScrollBarCountColumns
        '
        resources.ApplyResources(Me.HScrollBarCountColumns, "HScrollBarCountColumns")
        Me.HScrollBarCountColumns.Maximum = 30
        Me.HScrollBarCountColumns.Minimum = 1
        Me.HScrollBarCountColumns.Name = "HScrollBarCountColumns"
        Me.HScrollBarCountColumns.Value = 1
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblCountRows
        '
        resources.ApplyResources(Me.lblCountRows, "lblCountRows")
        Me.lblCountRows.Name = "lblCountRows"
        '
        'HScrollBarCountRows
        '
        resources.ApplyResources(Me.HScrollBarCountRows, "HScrollBarCountRows")
        Me.HScrollBarCountRows.Maximum = 200
        Me.HScrollBarCountRows.Minimum = 1
        Me.HScrollBarCountRows.Name = "HScrollBarCountRows"
        Me.HScrollBarCountRows.Value = 1
        '
        'tbFontReceiver
        '
        resources.ApplyResources(Me.tbFontReceiver, "tbFontReceiver")
        Me.tbFontReceiver.Name = "tbFontReceiver"
        Me.tbFontReceiver.ReadOnly = True
        '
        'btnSelectFontReceiver
        '
        resources.ApplyResources(Me.btnSelectFontReceiver, "btnSelectFontReceiver")
        Me.btnSelectFontReceiver.Name = "btnSelectFontReceiver"
        Me.btnSelectFontReceiver.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.GroupBox3.Controls.Add(Me.cbReceivers)
        Me.GroupBox3.Controls.Add(Me.btnReceiverDelete)
        Me.GroupBox3.Controls.Add(Me.btnReceiverAdd)
        Me.GroupBox3.Controls.Add(Me.txtReciever)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cbReceivers
        '
        Me.cbReceivers.FormattingEnabled = True
        resources.ApplyResources(Me.cbReceivers, "cbReceivers")
        Me.cbReceivers.Name = "cbReceivers"
        Me.cbReceivers.Sorted = True
        '
        'btnReceiverDelete
        '
        resources.ApplyResources(Me.btnReceiverDelete, "btnReceiverDelete")
        Me.btnReceiverDelete.Name = "btnReceiverDelete"
        Me.btnReceiverDelete.UseVisualStyleBackColor = True
        '
        'btnReceiverAdd
        '
        resources.ApplyResources(Me.btnReceiverAdd, "btnReceiverAdd")
        Me.btnReceiverAdd.Name = "btnReceiverAdd"
        Me.btnReceiverAdd.UseVisualStyleBackColor = True
        '
        'txtReciever
        '
        resources.ApplyResources(Me.txtReciever, "txtReciever")
        Me.txtReciever.Name = "txtReciever"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.tbFontReceiver)
        Me.GroupBox5.Controls.Add(Me.btnSelectFontReceiver)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnPrintReport
        '
        resources.ApplyResources(Me.btnPrintReport, "btnPrintReport")
        Me.btnPrintReport.Name = "btnPrintReport"
        '
        'VScrollBarCount
        '
        resources.ApplyResources(Me.VScrollBarCount, "VScrollBarCount")
        Me.VScrollBarCount.Minimum = 1
        Me.VScrollBarCount.Name = "VScrollBarCount"
        Me.VScrollBarCount.Value = 1
        '
        'lblEnvelopesCount
        '
        resources.ApplyResources(Me.lblEnvelopesCount, "lblEnvelopesCount")
        Me.lblEnvelopesCount.Name = "lblEnvelopesCount"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnAbout
        '
        resources.ApplyResources(Me.btnAbout, "btnAbout")
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmLabels
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.VScrollBarCount)
        Me.Controls.Add(Me.lblEnvelopesCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.btnPrintReport)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmLabels"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CSeznamPagesLabelsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbFontReceiver As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFontReceiver As System.Windows.Forms.Button
    Friend WithEvents btnNewUsersPage As System.Windows.Forms.Button
    Friend WithEvents cbTemplates As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbReceivers As System.Windows.Forms.ComboBox
    Friend WithEvents btnReceiverDelete As System.Windows.Forms.Button
    Friend WithEvents btnReceiverAdd As System.Windows.Forms.Button
    Friend WithEvents txtReciever As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents VScrollBarCount As System.Windows.Forms.VScrollBar
    Friend WithEvents lblEnvelopesCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveTemplate As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblHeightPage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarHeightPage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblWidthPage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarWidthPage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCountColumns As System.Windows.Forms.Label
    Friend WithEvents HScrollBarCountColumns As System.Windows.Forms.HScrollBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCountRows As System.Windows.Forms.Label
    Friend WithEvents HScrollBarCountRows As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLeftCorner As System.Windows.Forms.Label
    Friend WithEvents lblTopCorner As System.Windows.Forms.Label
    Friend WithEvents HScrollLeftCorner As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBarTopCorner As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblVerticalDistanc As System.Windows.Forms.Label
    Friend WithEvents HScrollBarVerticalDistanc As System.Windows.Forms.HScrollBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblHorizontDistanc As System.Windows.Forms.Label
    Friend WithEvents HScrollBarHorizontDistanc As System.Windows.Forms.HScrollBar
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents CSeznamPagesLabelsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

End Class
