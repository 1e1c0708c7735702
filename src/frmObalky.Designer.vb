<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObalky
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObalky))
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtReciever = New System.Windows.Forms.TextBox()
        Me.VScrollBarCount = New System.Windows.Forms.VScrollBar()
        Me.lblEnvelopesCount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbPrintSender = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnSelectFontReceiver = New System.Windows.Forms.Button()
        Me.tbFontReceiver = New System.Windows.Forms.TextBox()
        Me.lblLeftMarginReceiver = New System.Windows.Forms.Label()
        Me.lblTopMarginReceiver = New System.Windows.Forms.Label()
        Me.HScrollBarLeftReceiver = New System.Windows.Forms.HScrollBar()
        Me.HScrollBarTopReceiver = New System.Windows.Forms.HScrollBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tbFontSender = New System.Windows.Forms.TextBox()
        Me.btnSelectFontSender = New System.Windows.Forms.Button()
        Me.lblLeftMarginSender = New System.Windows.Forms.Label()
        Me.lblTopMarginSender = New System.Windows.Forms.Label()
        Me.HScrollBarLeftSender = New System.Windows.Forms.HScrollBar()
        Me.HScrollBarTopSender = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbRotate90 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblPageLeftMargin = New System.Windows.Forms.Label()
        Me.HScrollBarPageLeftMargin = New System.Windows.Forms.HScrollBar()
        Me.lblLeftMarginPageDescription = New System.Windows.Forms.Label()
        Me.lblHeightPage = New System.Windows.Forms.Label()
        Me.HScrollBarHeightPage = New System.Windows.Forms.HScrollBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWidthPage = New System.Windows.Forms.Label()
        Me.HScrollBarWidthPage = New System.Windows.Forms.HScrollBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnRemoveTemplate = New System.Windows.Forms.Button()
        Me.cbEnvelopes = New System.Windows.Forms.ComboBox()
        Me.btnNewEnvelope = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnToScale = New System.Windows.Forms.Button()
        Me.btnToSize = New System.Windows.Forms.Button()
        Me.chkPrintLogo = New System.Windows.Forms.CheckBox()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.lblWidthImage = New System.Windows.Forms.Label()
        Me.lblHeightImage = New System.Windows.Forms.Label()
        Me.HScrollBarWidthImage = New System.Windows.Forms.HScrollBar()
        Me.HScrollBarHeightImage = New System.Windows.Forms.HScrollBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnChooseFileImage = New System.Windows.Forms.Button()
        Me.lblLeftImage = New System.Windows.Forms.Label()
        Me.lblTopImage = New System.Windows.Forms.Label()
        Me.HScrollBarLeftImage = New System.Windows.Forms.HScrollBar()
        Me.HScrollBarTopImage = New System.Windows.Forms.HScrollBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrintReport
        '
        resources.ApplyResources(Me.btnPrintReport, "btnPrintReport")
        Me.btnPrintReport.Name = "btnPrintReport"
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnAbout)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.VScrollBarCount)
        Me.TabPage1.Controls.Add(Me.lblEnvelopesCount)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cbPrintSender)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.cbRotate90)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        resources.ApplyResources(Me.btnAbout, "btnAbout")
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.GroupBox2.Controls.Add(Me.txtReciever)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtReciever
        '
        resources.ApplyResources(Me.txtReciever, "txtReciever")
        Me.txtReciever.Name = "txtReciever"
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
        'cbPrintSender
        '
        resources.ApplyResources(Me.cbPrintSender, "cbPrintSender")
        Me.cbPrintSender.Name = "cbPrintSender"
        Me.cbPrintSender.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnSelectFontReceiver)
        Me.GroupBox5.Controls.Add(Me.tbFontReceiver)
        Me.GroupBox5.Controls.Add(Me.lblLeftMarginReceiver)
        Me.GroupBox5.Controls.Add(Me.lblTopMarginReceiver)
        Me.GroupBox5.Controls.Add(Me.HScrollBarLeftReceiver)
        Me.GroupBox5.Controls.Add(Me.HScrollBarTopReceiver)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'btnSelectFontReceiver
        '
        resources.ApplyResources(Me.btnSelectFontReceiver, "btnSelectFontReceiver")
        Me.btnSelectFontReceiver.Name = "btnSelectFontReceiver"
        Me.btnSelectFontReceiver.UseVisualStyleBackColor = True
        '
        'tbFontReceiver
        '
        resources.ApplyResources(Me.tbFontReceiver, "tbFontReceiver")
        Me.tbFontReceiver.Name = "tbFontReceiver"
        Me.tbFontReceiver.ReadOnly = True
        '
        'lblLeftMarginReceiver
        '
        resources.ApplyResources(Me.lblLeftMarginReceiver, "lblLeftMarginReceiver")
        Me.lblLeftMarginReceiver.Name = "lblLeftMarginReceiver"
        '
        'lblTopMarginReceiver
        '
        resources.ApplyResources(Me.lblTopMarginReceiver, "lblTopMarginReceiver")
        Me.lblTopMarginReceiver.Name = "lblTopMarginReceiver"
        '
        'HScrollBarLeftReceiver
        '
        resources.ApplyResources(Me.HScrollBarLeftReceiver, "HScrollBarLeftReceiver")
        Me.HScrollBarLeftReceiver.Maximum = 200
        Me.HScrollBarLeftReceiver.Name = "HScrollBarLeftReceiver"
        '
        'HScrollBarTopReceiver
        '
        resources.ApplyResources(Me.HScrollBarTopReceiver, "HScrollBarTopReceiver")
        Me.HScrollBarTopReceiver.Maximum = 200
        Me.HScrollBarTopReceiver.Name = "HScrollBarTopReceiver"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbFontSender)
        Me.GroupBox4.Controls.Add(Me.btnSelectFontSender)
        Me.GroupBox4.Controls.Add(Me.lblLeftMarginSender)
        Me.GroupBox4.Controls.Add(Me.lblTopMarginSender)
        Me.GroupBox4.Controls.Add(Me.HScrollBarLeftSender)
        Me.GroupBox4.Controls.Add(Me.HScrollBarTopSender)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'tbFontSender
        '
        resources.ApplyResources(Me.tbFontSender, "tbFontSender")
        Me.tbFontSender.Name = "tbFontSender"
        Me.tbFontSender.ReadOnly = True
        '
        'btnSelectFontSender
        '
        resources.ApplyResources(Me.btnSelectFontSender, "btnSelectFontSender")
        Me.btnSelectFontSender.Name = "btnSelectFontSender"
        Me.btnSelectFontSender.UseVisualStyleBackColor = True
        '
        'lblLeftMarginSender
        '
        resources.ApplyResources(Me.lblLeftMarginSender, "lblLeftMarginSender")
        Me.lblLeftMarginSender.Name = "lblLeftMarginSender"
        '
        'lblTopMarginSender
        '
        resources.ApplyResources(Me.lblTopMarginSender, "lblTopMarginSender")
        Me.lblTopMarginSender.Name = "lblTopMarginSender"
        '
        'HScrollBarLeftSender
        '
        resources.ApplyResources(Me.HScrollBarLeftSender, "HScrollBarLeftSender")
        Me.HScrollBarLeftSender.Maximum = 200
        Me.HScrollBarLeftSender.Name = "HScrollBarLeftSender"
        '
        'HScrollBarTopSender
        '
        resources.ApplyResources(Me.HScrollBarTopSender, "HScrollBarTopSender")
        Me.HScrollBarTopSender.Maximum = 200
        Me.HScrollBarTopSender.Name = "HScrollBarTopSender"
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
        'cbRotate90
        '
        resources.ApplyResources(Me.cbRotate90, "cbRotate90")
        Me.cbRotate90.Name = "cbRotate90"
        Me.cbRotate90.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblPageLeftMargin)
        Me.GroupBox3.Controls.Add(Me.HScrollBarPageLeftMargin)
        Me.GroupBox3.Controls.Add(Me.lblLeftMarginPageDescription)
        Me.GroupBox3.Controls.Add(Me.lblHeightPage)
        Me.GroupBox3.Controls.Add(Me.HScrollBarHeightPage)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblWidthPage)
        Me.GroupBox3.Controls.Add(Me.HScrollBarWidthPage)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.btnRemoveTemplate)
        Me.GroupBox3.Controls.Add(Me.cbEnvelopes)
        Me.GroupBox3.Controls.Add(Me.btnNewEnvelope)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblPageLeftMargin
        '
        resources.ApplyResources(Me.lblPageLeftMargin, "lblPageLeftMargin")
        Me.lblPageLeftMargin.Name = "lblPageLeftMargin"
        '
        'HScrollBarPageLeftMargin
        '
        resources.ApplyResources(Me.HScrollBarPageLeftMargin, "HScrollBarPageLeftMargin")
        Me.HScrollBarPageLeftMargin.Maximum = 350
        Me.HScrollBarPageLeftMargin.Name = "HScrollBarPageLeftMargin"
        '
        'lblLeftMarginPageDescription
        '
        resources.ApplyResources(Me.lblLeftMarginPageDescription, "lblLeftMarginPageDescription")
        Me.lblLeftMarginPageDescription.Name = "lblLeftMarginPageDescription"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblWidthPage
        '
        resources.ApplyResources(Me.lblWidthPage, "lblWidthPage")
        Me.lblWidthPage.Name = "lblWidthPage"
        '
        'HScrollBarWidthPage
        '
        resources.ApplyResources(Me.HScrollBarWidthPage, "HScrollBarWidthPage")
        Me.HScrollBarWidthPage.Maximum = 350
        Me.HScrollBarWidthPage.Name = "HScrollBarWidthPage"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'btnRemoveTemplate
        '
        resources.ApplyResources(Me.btnRemoveTemplate, "btnRemoveTemplate")
        Me.btnRemoveTemplate.Name = "btnRemoveTemplate"
        Me.btnRemoveTemplate.UseVisualStyleBackColor = True
        '
        'cbEnvelopes
        '
        Me.cbEnvelopes.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cbEnvelopes.DisplayMember = "Page_ID"
        Me.cbEnvelopes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEnvelopes.FormattingEnabled = True
        resources.ApplyResources(Me.cbEnvelopes, "cbEnvelopes")
        Me.cbEnvelopes.Name = "cbEnvelopes"
        '
        'btnNewEnvelope
        '
        resources.ApplyResources(Me.btnNewEnvelope, "btnNewEnvelope")
        Me.btnNewEnvelope.Name = "btnNewEnvelope"
        Me.btnNewEnvelope.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Panel1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSender)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtSender
        '
        Me.txtSender.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("txtSender.AutoCompleteCustomSource"), resources.GetString("txtSender.AutoCompleteCustomSource1"), resources.GetString("txtSender.AutoCompleteCustomSource2")})
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.Name = "txtSender"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnToScale)
        Me.GroupBox6.Controls.Add(Me.btnToSize)
        Me.GroupBox6.Controls.Add(Me.chkPrintLogo)
        Me.GroupBox6.Controls.Add(Me.txtImagePath)
        Me.GroupBox6.Controls.Add(Me.lblWidthImage)
        Me.GroupBox6.Controls.Add(Me.lblHeightImage)
        Me.GroupBox6.Controls.Add(Me.HScrollBarWidthImage)
        Me.GroupBox6.Controls.Add(Me.HScrollBarHeightImage)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.btnChooseFileImage)
        Me.GroupBox6.Controls.Add(Me.lblLeftImage)
        Me.GroupBox6.Controls.Add(Me.lblTopImage)
        Me.GroupBox6.Controls.Add(Me.HScrollBarLeftImage)
        Me.GroupBox6.Controls.Add(Me.HScrollBarTopImage)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'btnToScale
        '
        resources.ApplyResources(Me.btnToScale, "btnToScale")
        Me.btnToScale.Name = "btnToScale"
        Me.btnToScale.UseVisualStyleBackColor = True
        '
        'btnToSize
        '
        resources.ApplyResources(Me.btnToSize, "btnToSize")
        Me.btnToSize.Name = "btnToSize"
        Me.btnToSize.UseVisualStyleBackColor = True
        '
        'chkPrintLogo
        '
        resources.ApplyResources(Me.chkPrintLogo, "chkPrintLogo")
        Me.chkPrintLogo.Name = "chkPrintLogo"
        Me.chkPrintLogo.UseVisualStyleBackColor = True
        '
        'txtImagePath
        '
        resources.ApplyResources(Me.txtImagePath, "txtImagePath")
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        '
        'lblWidthImage
        '
        resources.ApplyResources(Me.lblWidthImage, "lblWidthImage")
        Me.lblWidthImage.Name = "lblWidthImage"
        '
        'lblHeightImage
        '
        resources.ApplyResources(Me.lblHeightImage, "lblHeightImage")
        Me.lblHeightImage.Name = "lblHeightImage"
        '
        'HScrollBarWidthImage
        '
        resources.ApplyResources(Me.HScrollBarWidthImage, "HScrollBarWidthImage")
        Me.HScrollBarWidthImage.Maximum = 1000
        Me.HScrollBarWidthImage.Name = "HScrollBarWidthImage"
        '
        'HScrollBarHeightImage
        '
        resources.ApplyResources(Me.HScrollBarHeightImage, "HScrollBarHeightImage")
        Me.HScrollBarHeightImage.Maximum = 1000
        Me.HScrollBarHeightImage.Name = "HScrollBarHeightImage"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'btnChooseFileImage
        '
        resources.ApplyResources(Me.btnChooseFileImage, "btnChooseFileImage")
        Me.btnChooseFileImage.Name = "btnChooseFileImage"
        Me.btnChooseFileImage.UseVisualStyleBackColor = True
        '
        'lblLeftImage
        '
        resources.ApplyResources(Me.lblLeftImage, "lblLeftImage")
        Me.lblLeftImage.Name = "lblLeftImage"
        '
        'lblTopImage
        '
        resources.ApplyResources(Me.lblTopImage, "lblTopImage")
        Me.lblTopImage.Name = "lblTopImage"
        '
        'HScrollBarLeftImage
        '
        resources.ApplyResources(Me.HScrollBarLeftImage, "HScrollBarLeftImage")
        Me.HScrollBarLeftImage.Maximum = 200
        Me.HScrollBarLeftImage.Name = "HScrollBarLeftImage"
        '
        'HScrollBarTopImage
        '
        resources.ApplyResources(Me.HScrollBarTopImage, "HScrollBarTopImage")
        Me.HScrollBarTopImage.Maximum = 200
        Me.HScrollBarTopImage.Name = "HScrollBarTopImage"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.ShowNetwork = False
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmObalky
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.btnPrintReport)
        Me.Name = "frmObalky"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReciever As System.Windows.Forms.TextBox
    Friend WithEvents VScrollBarCount As System.Windows.Forms.VScrollBar
    Friend WithEvents lblEnvelopesCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbPrintSender As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectFontReceiver As System.Windows.Forms.Button
    Friend WithEvents tbFontReceiver As System.Windows.Forms.TextBox
    Friend WithEvents lblLeftMarginReceiver As System.Windows.Forms.Label
    Friend WithEvents lblTopMarginReceiver As System.Windows.Forms.Label
    Friend WithEvents HScrollBarLeftReceiver As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBarTopReceiver As System.Windows.Forms.HScrollBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents tbFontSender As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFontSender As System.Windows.Forms.Button
    Friend WithEvents lblLeftMarginSender As System.Windows.Forms.Label
    Friend WithEvents lblTopMarginSender As System.Windows.Forms.Label
    Friend WithEvents HScrollBarLeftSender As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBarTopSender As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbRotate90 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLeftImage As System.Windows.Forms.Label
    Friend WithEvents lblTopImage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarLeftImage As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBarTopImage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnChooseFileImage As System.Windows.Forms.Button
    Friend WithEvents lblWidthImage As System.Windows.Forms.Label
    Friend WithEvents lblHeightImage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarWidthImage As System.Windows.Forms.HScrollBar
    Friend WithEvents HScrollBarHeightImage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeightPage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarHeightPage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblWidthPage As System.Windows.Forms.Label
    Friend WithEvents HScrollBarWidthPage As System.Windows.Forms.HScrollBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveTemplate As System.Windows.Forms.Button
    Friend WithEvents cbEnvelopes As System.Windows.Forms.ComboBox
    Friend WithEvents btnNewEnvelope As System.Windows.Forms.Button
    Friend WithEvents chkPrintLogo As System.Windows.Forms.CheckBox
    Friend WithEvents btnToScale As System.Windows.Forms.Button
    Friend WithEvents btnToSize As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents lblPageLeftMargin As System.Windows.Forms.Label
    Friend WithEvents HScrollBarPageLeftMargin As System.Windows.Forms.HScrollBar
    Friend WithEvents lblLeftMarginPageDescription As System.Windows.Forms.Label
End Class
