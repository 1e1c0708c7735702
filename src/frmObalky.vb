' Edits named envelope templates and prints sender, receiver and an optional logo onto an envelope
' page through a print document. Scroll bars hold page size, margins and positions in millimetres,
' and labels mirror them. EnvelopeToForm and FormToEnvelope copy all of these values between the
' controls and a C_Envelope. Switching the template combo writes the form back into the template
' it came from (LastEnvelope) before loading the new one. Printing runs through the print dialog
' and then the preview, after which BeginPrint builds a fresh C_ReportObalky from the controls and
' every PrintPage is handed to it. Load wires the print events, and Company must be assigned
' before Load runs.
Imports System.Drawing.Printing

Public Class frmObalky

    ''' <summary>
    ''' Print document shared by the preview and the print dialog; its handlers are attached in
    ''' Load, not through Handles clauses.
    ''' </summary>
    Private WithEvents report As New ReportDocument
    ''' <summary>
    ''' Settings read from and written to envelopeCFG.xml next to the executable; they hold the logo
    ''' path and the name of the last used template.
    ''' </summary>
    Dim o_setting As New clsCfgEnvelopeDB
    ''' <summary>
    ''' Default fonts, used only until EnvelopeToForm replaces them with a template's fonts.
    ''' </summary>
    Dim FontSender As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Dim FontReciever As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Dim FileImage As String
    ''' <summary>
    ''' Template whose values the form currently shows; SelectedIndexChanged writes the form back
    ''' into it before another template is loaded.
    ''' </summary>
    Dim LastEnvelope As C_Envelope
    Dim oSeznamEnvelopes As C_SeznamEnvelopes
    Dim mvarCompany As Company
    ''' <summary>
    ''' Built anew in each BeginPrint and read by every PrintPage, so it always reflects the
    ''' controls at the moment printing starts.
    ''' </summary>
    Dim cReportObalky As C_ReportObalky

    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click

        report.DocumentName = "Tisk obálky" ' Nemá žádný vliv

        ' Asking for a logo with no image loaded does not stop printing; logo printing is switched
        ' off and the run goes on without it.
        If PictureBox1.Image Is Nothing And chkPrintLogo.Checked = True Then
            MsgBox("You must select logofile, when you need print logo !!!", MsgBoxStyle.Exclamation)
            chkPrintLogo.Checked = False
        End If
        Dim print_form As New PrintPreviewDialog
        Dim form_preview As Form
        ' Nové - Po spustění print preview dialog vlez úplně nahoru (nepřekrývat ikonami a
        ' Taskbar)
        print_form.Document = report
        Me.PrintDialog1.Document = report
        print_form.WindowState = FormWindowState.Maximized
        form_preview = print_form.FindForm
        form_preview.Text = "Tisk obálek - prohlížení před tiskem"
        form_preview.Icon = Me.Icon '1.1.0.x
        ' ## PrintDialog ##
        Me.PrintDialog1.PrinterSettings.Copies = VScrollBarCount.Value
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If cbRotate90.Checked = True Then
                ' Labels hold millimetres and PaperSize takes hundredths of an inch, e.g. 220 mm →
                ' 220 × 100 / 25.4 ≈ 866. When rotated, width and height are swapped and Landscape
                ' is set.
                print_form.Document.DefaultPageSettings.PaperSize = New PaperSize(cbEnvelopes.Text, lblHeightPage.Text * 100 / 25.4, lblWidthPage.Text * 100 / 25.4) ' Předpokládám Orientaci = True
                print_form.Document.DefaultPageSettings.Landscape = True
            Else
                print_form.Document.DefaultPageSettings.PaperSize = New PaperSize(cbEnvelopes.Text, lblWidthPage.Text * 100 / 25.4, lblHeightPage.Text * 100 / 25.4)
                print_form.Document.DefaultPageSettings.Landscape = False ' Předpokládám Orientaci = False
            End If
            ' Only a warning; printing continues with the chosen printer.
            If report.PrinterSettings.PrinterName.Contains("PCL 5") Then MsgBox("Probably, problem width formating with this printer. Use driver contained PCL 6 !", MsgBoxStyle.Information)

            print_form.Document.DocumentName = "Tisk obálky"
            print_form.Name = "Tisk obálky" ' Pokud jméno dokumentu nejde, tak to tam dát
            ' The preview opens only if the print dialog returned OK; printing from the preview
            ' raises BeginPrint again with PrintToPrinter.
            print_form.ShowDialog()

        End If
        print_form.Dispose()

        ' ## PrintDialog ##

    End Sub

    ''' <summary>
    ''' Relies on cReportObalky having been created by report_BeginPrint, which the print run raises
    ''' before the first page.
    ''' </summary>
    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        cReportObalky.PrintPage(e)
    End Sub

    Private Sub report_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs)
    End Sub

    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' For the preview both shifts stay zero, so the preview shows the layout without the page
        ' left margin. On a printer, a margin of 5 widens the page by 5 × 100 / 25.4 ≈ 20
        ' hundredths of an inch and moves the positions by 5.
        Dim nPageWidthShift As Integer = 0
        Dim nLeftMarginShift As Integer = 0 ' Je-Li Print Preview
        If e.PrintAction = PrintAction.PrintToPrinter Then
            nPageWidthShift = lblPageLeftMargin.Text * 100 / 25.4
            nLeftMarginShift = lblPageLeftMargin.Text
            ' The width is rebuilt from the page size, so printing again from one preview does not widen it twice.
            report.DefaultPageSettings.PaperSize.Width = IIf(cbRotate90.Checked, lblHeightPage.Text, lblWidthPage.Text) * 100 / 25.4 + nPageWidthShift
            ' Posunu rozměr stránek aby to tiskl OK
        End If

        cReportObalky = New C_ReportObalky
        With cReportObalky
            .Sender = txtSender.Text
            .Receiver = txtReciever.Text
            ' When rotated, the margin shift is added to the top positions instead of the left
            ' ones.
            If cbRotate90.Checked Then
                .LeftMarginSender = HScrollBarLeftSender.Value
                .TopMarginSender = HScrollBarTopSender.Value + nLeftMarginShift
                .LeftMarginReciever = HScrollBarLeftReceiver.Value
                .TopMarginReciever = HScrollBarTopReceiver.Value + nLeftMarginShift
            Else
                .LeftMarginSender = HScrollBarLeftSender.Value + nLeftMarginShift
                .TopMarginSender = HScrollBarTopSender.Value
                .LeftMarginReciever = HScrollBarLeftReceiver.Value + nLeftMarginShift
                .TopMarginReciever = HScrollBarTopReceiver.Value
            End If
            .FontReciever = FontReciever
            .FontSender = FontSender
            .PrintSenderYes = cbPrintSender.Checked
        End With
        If chkPrintLogo.Checked Then ' ## Logo v partu. ##
            ' Without the registered flag the logo still appears in the preview; only a real print
            ' shows the message and leaves the logo out.
            If registered = True Or e.PrintAction = PrintAction.PrintToPreview Then
                With cReportObalky
                    .PrintImage = True
                    .ImageLogo = PictureBox1.Image
                    If cbRotate90.Checked Then
                        .ImageLogoLeft = HScrollBarLeftImage.Value
                        .ImageLogoTop = HScrollBarTopImage.Value + nLeftMarginShift
                    Else
                        .ImageLogoLeft = HScrollBarLeftImage.Value + nLeftMarginShift
                        .ImageLogoTop = HScrollBarTopImage.Value
                    End If
                    .ImageLogoWidth = HScrollBarWidthImage.Value
                    .ImageLogoHeight = HScrollBarHeightImage.Value
                End With
            Else
                MsgBox("Máte verzi Lite bez možností tisku loga !", MsgBoxStyle.Information)
            End If
        End If

        ' Hands over the document so the report object can reach its page settings while drawing.
        cReportObalky.ReportDokument = report
    End Sub

    Private Sub frmPrintObalky_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Printing before Load has run would raise no PrintPage or BeginPrint handling at all.
        AddHandler report.PrintPage, AddressOf report_PrintPage
        AddHandler report.BeginPrint, AddressOf report_BeginPrint
        AddHandler report.QueryPageSettings, AddressOf report_QueryPageSettings
        Dim tmpEnvelopesEng As C_EnvelopesEng = New C_EnvelopesEng
        oSeznamEnvelopes = tmpEnvelopesEng.GetEnvelopesAll
        ' Selecting an item in the combo raises SelectedIndexChanged, which loads that template
        ' into the controls.
        cbEnvelopes.DataSource = oSeznamEnvelopes
        o_setting.Load(Application.StartupPath & "/envelopeCFG.xml")


        txtImagePath.Text = o_setting.PathLogoFile

        ' A logo file that is gone or unreadable is not shown; the rest of Load still runs.
        If System.IO.File.Exists(o_setting.PathLogoFile) Then
            ' Only an existing file is given to the picture box; a load failure is swallowed, so
            ' the form still opens without a logo.
            PictureBox1.ImageLocation = o_setting.PathLogoFile
            Try
                PictureBox1.Load()
            Catch ex As Exception
            End Try
        End If

        ' Restores the template whose name was saved last by btnSaveSettings_Click.
        cbEnvelopes.SelectedItem = oSeznamEnvelopes.ItemName(o_setting.Last_Used_ID)

        ' The binding keeps the margin label equal to the scroll bar, so the label is what
        ' BeginPrint reads.
        lblPageLeftMargin.DataBindings.Add("Text", HScrollBarPageLeftMargin, "Value")
        ' Předání Poslední vybrané šablony z clsEnvelope do frmObalky
        ' LastEnvelope je deklarovaná proměná pro uchování poslední šablony - přes Mouse move aplikovat změnu
        EnvelopeToForm(LastEnvelope)

        ' Receiver via Company
        txtReciever.Text = Me.Company.Nazev + Chr(13) + Chr(10) _
                         + Me.Company.Sidlo_firmy_ulice + " " + Me.Company.Sidlo_firmy_cp + Chr(13) + Chr(10) _
                         + Me.Company.Sidlo_firmy_PSC + " " + Me.Company.Sidlo_firmy_obec

        Dim dsReciever As New DataSet
        Dim fiXMLRecievers As New System.IO.FileInfo(Application.StartupPath & "/recievers.xml")
        If Not fiXMLRecievers.Exists Then Exit Sub

    End Sub

    Private Sub VScrollBarCount_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBarCount.Scroll
        ' Only updates the label; the copy count is read from the scroll bar value when printing.
        lblEnvelopesCount.Text = e.NewValue.ToString
    End Sub

    Private Sub HScrollBarTopSender_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarTopSender.ValueChanged
        ' Each of these ValueChanged handlers keeps a label in step with its scroll bar.
        lblTopMarginSender.Text = HScrollBarTopSender.Value
    End Sub

    Private Sub HScrollBarLeftSender_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarLeftSender.ValueChanged
        lblLeftMarginSender.Text = HScrollBarLeftSender.Value
    End Sub

    Private Sub HScrollBarTopReceiver_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarTopReceiver.ValueChanged
        lblTopMarginReceiver.Text = HScrollBarTopReceiver.Value
    End Sub

    Private Sub HScrollBarLeftReceiver_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarLeftReceiver.ValueChanged
        lblLeftMarginReceiver.Text = HScrollBarLeftReceiver.Value
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim frmOProg As New frmOProgramu
        frmOProg.ShowDialog()
    End Sub

    Private Sub btnSelectFontSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontSender.Click
        ' The dialog opens on the current font, and afterwards the text box shows whichever font
        ' is then held.
        FontDialog1.Font = FontSender
        If FontDialog1.ShowDialog Then
            FontSender = FontDialog1.Font
        End If
        tbFontSender.Text = FontSender.ToString
    End Sub

    Private Sub btnSelectFontReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontReceiver.Click
        FontDialog1.Font = FontReciever
        If FontDialog1.ShowDialog Then
            FontReciever = FontDialog1.Font
        End If
        tbFontReceiver.Text = FontReciever.ToString
    End Sub

    Private Sub btnNewEnvelope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEnvelope.Click

        Dim tmpAddedEnvelope As C_Envelope = New C_Envelope
        tmpAddedEnvelope.IsNew = True  ' Nutno původní na false - Public Function Edit
        ' InputBox returns an empty string on Cancel, so cancelling is rejected by the same check
        ' as an empty name.
        tmpAddedEnvelope.Page_ID = InputBox("Get Unique Template Name (zadej unikátní název):")
        If String.IsNullOrEmpty(tmpAddedEnvelope.Page_ID) Then
            MsgBox("Use String Not Empty !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not oSeznamEnvelopes.IsUnique(tmpAddedEnvelope) Then
            MsgBox("String Is Not Unique !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Uložení aktuálního formu
        FormToEnvelope(tmpAddedEnvelope)
        ' The new template is added to the list and saved at once, before it becomes the
        ' selection.
        oSeznamEnvelopes.Add(tmpAddedEnvelope)
        tmpAddedEnvelope.Update()

        ' Selecting it raises SelectedIndexChanged, which first writes the form into the previous
        ' template and then loads the new one, which holds the same values.
        cbEnvelopes.SelectedItem = tmpAddedEnvelope

    End Sub

#Region "For Envelopes Combobox"
    Private Sub btnRemoveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTemplate.Click
        ' At least one template always remains, so the combo and Save always have an item to work
        ' with.
        If oSeznamEnvelopes.Count < 2 Then
            MsgBox("It is Last template !!!", MsgBoxStyle.Information)
            Exit Sub
        End If
        oSeznamEnvelopes.Remove(CType(cbEnvelopes.SelectedItem, C_Envelope))
        ' CType passes the item by value, so the removed item is not written back into
        ' SelectedItem. Under Mono the combo can be left without a selection, which Save needs.
        If cbEnvelopes.SelectedIndex < 0 Then cbEnvelopes.SelectedIndex = 0
    End Sub

    Private Sub cbEnvelopes_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEnvelopes.MouseCaptureChanged
        ' Records the selection before the user picks a new item, so SelectedIndexChanged still
        ' knows which template the form belongs to.
        LastEnvelope = cbEnvelopes.SelectedItem ' Poslední stisknutý položky
    End Sub

    Private Sub cbEnvelopes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEnvelopes.SelectedIndexChanged
        If Not (LastEnvelope Is Nothing) Then
            ' Uložení předchozího formu
            FormToEnvelope(LastEnvelope)
            If LastEnvelope.Dirty Then
                ' If saving the previous template fails, the combo goes back to it and the form
                ' keeps its unsaved edits instead of loading the new template.
                If Not (LastEnvelope.Update) Then ' Pokud je provedena zpráva
                    cbEnvelopes.SelectedItem = LastEnvelope
                    Exit Sub
                End If
            End If
        End If

        EnvelopeToForm(CType(cbEnvelopes.SelectedItem, C_Envelope))
        LastEnvelope = cbEnvelopes.SelectedItem
    End Sub
#End Region

    Private Sub HScrollBarWidthPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarWidthPage.ValueChanged
        ' The page size labels are what FormToEnvelope and printing read, so they must track the
        ' scroll bars.
        lblWidthPage.Text = HScrollBarWidthPage.Value
    End Sub

    Private Sub HScrollBarHeightPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarHeightPage.ValueChanged
        lblHeightPage.Text = HScrollBarHeightPage.Value
    End Sub

    Private Sub btnChooseFileImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChooseFileImage.Click
        OpenFileDialog1.FileName = FileImage
        ' The file chosen last is offered again as the starting name.
        OpenFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            FileImage = OpenFileDialog1.FileName
            txtImagePath.Text = FileImage
            PictureBox1.ImageLocation = FileImage
            PictureBox1.Load()
            ' Pixels divided by 3.937 give millimetres at 100 pixels per inch, capped at 150, e.g.
            ' 800 px → 203 → 150.
            HScrollBarHeightImage.Value = Math.Min(PictureBox1.Image.Height / 3.937, 150)
            HScrollBarWidthImage.Value = Math.Min(PictureBox1.Image.Width / 3.937, 150)
        End If

    End Sub

    Private Sub btnToSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToSize.Click
        ' Capped at the scroll bar Maximum of 1000, since a Value above it throws, e.g. an image
        ' of 4000 px → 1016 → 1000. With no logo loaded nothing changes.
        If PictureBox1.Image Is Nothing Then Exit Sub
        HScrollBarHeightImage.Value = Math.Min(PictureBox1.Image.Height / 3.937, HScrollBarHeightImage.Maximum)
        HScrollBarWidthImage.Value = Math.Min(PictureBox1.Image.Width / 3.937, HScrollBarWidthImage.Maximum)
    End Sub

    Private Sub btnToScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToScale.Click
        ' Sets the width from the current height while keeping the image's aspect ratio, e.g.
        ' height 40 and a 300×200 px image → width 60, capped at the scroll bar Maximum. With no
        ' logo loaded nothing changes.
        If PictureBox1.Image Is Nothing Then Exit Sub
        HScrollBarWidthImage.Value = Math.Min((HScrollBarHeightImage.Value * PictureBox1.Image.Width) / PictureBox1.Image.Height, HScrollBarWidthImage.Maximum)
    End Sub

    Private Sub HScrollBarHeightImage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarHeightImage.ValueChanged
        lblHeightImage.Text = HScrollBarHeightImage.Value
        ' The preview picture box is sized back in pixels at the same scale, e.g. 40 → 157 px.
        Me.PictureBox1.Height = HScrollBarHeightImage.Value * 3.937
    End Sub

    Private Sub HScrollBarLeftImage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarLeftImage.ValueChanged
        lblLeftImage.Text = HScrollBarLeftImage.Value
    End Sub

    Private Sub HScrollBarTopImage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarTopImage.ValueChanged
        lblTopImage.Text = HScrollBarTopImage.Value
    End Sub

    Private Sub HScrollBarWidthImage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBarWidthImage.ValueChanged
        lblWidthImage.Text = HScrollBarWidthImage.Value
        Me.PictureBox1.Width = HScrollBarWidthImage.Value * 3.937
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click

        ' The form's values are copied into the selected template, then the whole list is saved.
        Dim tmpLastEnvelope As C_Envelope = cbEnvelopes.SelectedItem
        FormToEnvelope(tmpLastEnvelope)
        oSeznamEnvelopes.Update()

        ' The name is trimmed before it is stored; Load uses this name to select the template
        ' again.
        o_setting.Last_Used_ID = Trim(cbEnvelopes.Text)
        o_setting.PathLogoFile = txtImagePath.Text
        o_setting.Save(Application.StartupPath + "/envelopeCFG.xml")

        Dim ds As New DataSet
        ds.Tables.Add("Receivers").AcceptChanges()
        Dim tbl As DataTable = ds.Tables("Receivers")
        tbl.Columns.Add("Receiver")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a template into the controls. A scroll bar throws if a stored value lies outside its
    ''' Minimum and Maximum. Setting a bar also raises its ValueChanged handler, which refreshes the
    ''' matching label.
    ''' </summary>
    Private Function EnvelopeToForm(ByRef tmpEnvelope As C_Envelope) As Boolean
        ' Z Envelopes do frmObalky (při Přepínání Combobox a Uzavření ')
        lblHeightPage.Text = tmpEnvelope.PageSizeHeight
        HScrollBarHeightPage.Value = tmpEnvelope.PageSizeHeight
        lblWidthPage.Text = tmpEnvelope.PageSizeWidth
        HScrollBarWidthPage.Value = tmpEnvelope.PageSizeWidth
        HScrollBarPageLeftMargin.Value = tmpEnvelope.PageLeftMargin
        txtSender.Text = tmpEnvelope.Sender
        txtReciever.Text = tmpEnvelope.Receiver
        cbPrintSender.Checked = tmpEnvelope.PrintSender
        HScrollBarLeftSender.Value = tmpEnvelope.Sender_Left
        HScrollBarTopSender.Value = tmpEnvelope.Sender_Top
        HScrollBarTopReceiver.Value = tmpEnvelope.Receiver_Top
        HScrollBarLeftReceiver.Value = tmpEnvelope.Receiver_Left
        cbRotate90.Checked = tmpEnvelope.Rotate
        FontSender = tmpEnvelope.Sender_Font
        FontReciever = tmpEnvelope.Receiver_Font
        ' A template without fonts leaves the font text boxes unchanged instead of stopping the
        ' load.
        Try
            tbFontSender.Text = FontSender.ToString
            tbFontReceiver.Text = FontReciever.ToString
        Catch ex As Exception

        End Try

        chkPrintLogo.Checked = tmpEnvelope.PrintImage

        HScrollBarTopImage.Value = tmpEnvelope.ImageLogoTop
        HScrollBarLeftImage.Value = tmpEnvelope.ImageLogoLeft
        HScrollBarHeightImage.Value = tmpEnvelope.ImageLogoHeight
        HScrollBarWidthImage.Value = tmpEnvelope.ImageLogoWidth
    End Function

    ''' <summary>
    ''' Calls Edit only when the template is not yet dirty, then copies every control into it. Page
    ''' size comes from the labels, which the ValueChanged handlers keep equal to the scroll bars.
    ''' </summary>
    Private Function FormToEnvelope(ByRef tmpEnvelope As C_Envelope) As Boolean
        ' Z formuláře do vybrané šablony
        If Not (tmpEnvelope.Dirty) Then tmpEnvelope.Edit() ' Nastaví ReadWrite
        tmpEnvelope.PageSizeHeight = lblHeightPage.Text
        tmpEnvelope.PageSizeWidth = lblWidthPage.Text
        tmpEnvelope.PageLeftMargin = HScrollBarPageLeftMargin.Value
        tmpEnvelope.Sender = txtSender.Text
        tmpEnvelope.Receiver = txtReciever.Text
        tmpEnvelope.PrintSender = cbPrintSender.Checked
        tmpEnvelope.Sender_Left = HScrollBarLeftSender.Value
        tmpEnvelope.Sender_Top = HScrollBarTopSender.Value
        tmpEnvelope.Receiver_Top = HScrollBarTopReceiver.Value
        tmpEnvelope.Receiver_Left = HScrollBarLeftReceiver.Value
        tmpEnvelope.Rotate = cbRotate90.Checked
        tmpEnvelope.Sender_Font = FontSender
        tmpEnvelope.Receiver_Font = FontReciever
        tmpEnvelope.PrintImage = chkPrintLogo.Checked

        tmpEnvelope.ImageLogoTop = HScrollBarTopImage.Value
        tmpEnvelope.ImageLogoLeft = HScrollBarLeftImage.Value
        tmpEnvelope.ImageLogoHeight = HScrollBarHeightImage.Value
        tmpEnvelope.ImageLogoWidth = HScrollBarWidthImage.Value
    End Function

    ''' <summary>
    ''' Load reads this value to build the three-line receiver address, so it has to be set before
    ''' the form is shown.
    ''' </summary>
    Public Property Company() As Company
        Get
            Company = mvarCompany
        End Get
        Set(ByVal Value As Company)
            mvarCompany = Value
        End Set
    End Property


End Class
