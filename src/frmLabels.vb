' Lets the user lay out a sheet of labels (page size, corner offsets, row and column counts,
' spacing, font and recipient text), keep those layouts as named templates, and print them. Load
' fills the template combo from C_PageLabelsEng, then reads the last settings from labelsCFG.xml
' and the recipient list from recievers.xml; SaveSettings writes both files back. Switching
' templates first copies the controls into the previous template through FormToTemplate and
' commits it if dirty, then shows the new one through TemplateToForm. For printing, BeginPrint
' builds a C_ReportLabels from the current scroll bar values and every PrintPage event is handed
' to it.
Imports System.Drawing.Printing
Imports System.IO

Public Class frmLabels
    ''' <summary>
    ''' Print document shared by the preview dialog, the print dialog and the two handlers attached
    ''' in Load.
    ''' </summary>
    Dim report As New ReportDocument
    ''' <summary>
    ''' Template list bound to cbTemplates; also used for the name uniqueness check, removal and
    ''' saving.
    ''' </summary>
    Dim oSeznamSablon As C_SeznamPagesLabels
    Dim FontReciever As New Font("Arial", 12, FontStyle.Bold)
    ''' <summary>
    ''' Template that was shown before the current selection change; SelectedIndexChanged writes the
    ''' controls back into it before loading the next one.
    ''' </summary>
    Dim LastTemplate As C_PageLabels
    Dim o_setting As New clsCfgLabels
    ''' <summary>
    ''' Rebuilt in report_BeginPrint, so report_PrintPage depends on BeginPrint having run first in
    ''' the same job.
    ''' </summary>
    Dim cReportLabels As C_ReportLabels

    Private Sub frmLabels_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every way the form closes, so the config and recipient files are always
        ' rewritten on exit.
        Me.SaveSettings()

    End Sub

    Private Sub frmLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' report is declared with Dim rather than WithEvents, so its handlers are attached here
        ' instead of with Handles.
        AddHandler report.PrintPage, AddressOf report_PrintPage
        AddHandler report.BeginPrint, AddressOf report_BeginPrint

        Dim tmp As New C_PageLabelsEng

        ' If binding raises SelectedIndexChanged, LastTemplate is still Nothing and the handler
        ' only shows the first template.
        oSeznamSablon = tmp.GetPagesLabelsAll
        Me.cbTemplates.DataSource = oSeznamSablon
        o_setting.Load(Application.StartupPath & "/labelsCFG.xml")

        ' Selecting the last used template loads its values, but the assignments below then
        ' overwrite the controls, so the values in the config file are the ones shown.
        Me.cbTemplates.SelectedItem = Me.oSeznamSablon.ItemName(o_setting.Last_Used_ID)

        Me.lblWidthPage.Text = Me.o_setting.PageSizeWidth
        ' Each scroll bar value is parsed from the setting's text form. A value outside the bar's
        ' Minimum to Maximum range throws ArgumentOutOfRangeException and ends Load at that point.
        Me.HScrollBarWidthPage.Value = CInt(Trim(Me.o_setting.PageSizeWidth.ToString))
        Me.lblHeightPage.Text = Me.o_setting.PageSizeHeight
        Me.HScrollBarHeightPage.Value = CInt(Trim(Me.o_setting.PageSizeHeight.ToString))
        Me.lblTopCorner.Text = Me.o_setting.UpCornerDistanc
        Me.HScrollBarTopCorner.Value = CInt(Trim(Me.o_setting.UpCornerDistanc.ToString))
        Me.lblLeftCorner.Text = Me.o_setting.LeftCornerDistanc
        Me.HScrollLeftCorner.Value = CInt(Trim(Me.o_setting.LeftCornerDistanc.ToString))
        Me.HScrollBarVerticalDistanc.Value = CInt(Trim(Me.o_setting.RowsDistanc.ToString))
        ' Spacing is kept in tenths: a stored 25 leaves the bar at 25 and shows 2.5 in the label.
        Me.lblVerticalDistanc.Text = Me.o_setting.RowsDistanc / 10
        Me.HScrollBarHorizontDistanc.Value = CInt(Trim(Me.o_setting.ColumnsDistanc.ToString))
        Me.lblHorizontDistanc.Text = Me.o_setting.ColumnsDistanc / 10
        Me.lblCountColumns.Text = Me.o_setting.ColumnsCount
        Me.HScrollBarCountColumns.Value = CInt(Trim(Me.o_setting.ColumnsCount.ToString))
        Me.lblCountRows.Text = Me.o_setting.RowsCount
        Me.HScrollBarCountRows.Value = CInt(Trim(Me.o_setting.RowsCount.ToString))
        Me.txtReciever.Text = Me.o_setting.Address
        Try
            Me.tbFontReceiver.Text = Me.FontReciever.ToString
        Catch ex As Exception

        End Try


        Dim DS As New System.Data.DataSet
        Dim XFile As New System.IO.FileInfo(Application.StartupPath & "/recievers.xml")

        ' With no recipient file the list stays empty. Because Load returns here, this must remain
        ' the last part of Load.
        If Not XFile.Exists Then
            Exit Sub
        End If

        DS.ReadXml(Application.StartupPath & "/recievers.xml")
        ' If the file has no Receivers table, Temp is Nothing and the loop throws; the catch then
        ' leaves the list empty or partly filled.
        Dim Temp As System.Data.DataTable = DS.Tables("Receivers")

        Try
            Dim R As System.Data.DataRow
            For Each R In Temp.Rows
                Me.cbReceivers.Items.Add(R("Receiver"))
            Next
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub btnSelectFontReceiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFontReceiver.Click

        ' The dialog opens with the current font preselected.
        Me.FontDialog1.Font = Me.FontReciever
        If Me.FontDialog1.ShowDialog Then
            Me.FontReciever = Me.FontDialog1.Font
        End If
        Me.tbFontReceiver.Text = Me.FontReciever.ToString

    End Sub

    Private Sub cbTemplates_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTemplates.MouseCaptureChanged

        ' Records the selection before the user picks from the drop-down, so SelectedIndexChanged
        ' knows which template to save into.
        Me.LastTemplate = Me.cbTemplates.SelectedItem

    End Sub

    Private Sub cbTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemplates.SelectedIndexChanged

        ' The first time there is no previous template, so the selected one is only loaded.
        If Not IsNothing(Me.LastTemplate) Then

            Me.FormToTemplate(Me.LastTemplate)

            If Me.LastTemplate.Dirty Then
                ' When Update returns False, the selection goes back to the previous template and
                ' the new one is not loaded. Setting SelectedItem here re-enters this handler.
                If Not Me.LastTemplate.Update Then
                    Me.cbTemplates.SelectedItem = Me.LastTemplate
                    Exit Sub
                End If
            End If
        End If

        Dim tmpSablona As C_PageLabels = Me.cbTemplates.SelectedItem
        Me.TemplateToForm(tmpSablona)
        ' From now on, the next change saves into this template.
        Me.LastTemplate = Me.cbTemplates.SelectedItem

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Closing the form saves the settings in FormClosing.
        Me.Close()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click

        Dim form As New frmOProgramu

        form.ShowDialog()

    End Sub

    Private Sub HScrollBarWidthPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarWidthPage.ValueChanged
        ' Every ValueChanged handler copies its bar into its label, so setting a bar in code also
        ' refreshes the label. FormToTemplate reads most values back from these labels.
        Me.lblWidthPage.Text = Me.HScrollBarWidthPage.Value
    End Sub

    Private Sub HScrollBarHeightPage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarHeightPage.ValueChanged
        Me.lblHeightPage.Text = Me.HScrollBarHeightPage.Value
    End Sub

    Private Sub HScrollBarCountColumns_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarCountColumns.ValueChanged
        Me.lblCountColumns.Text = Me.HScrollBarCountColumns.Value
    End Sub

    Private Sub HScrollBarCountRows_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarCountRows.ValueChanged
        Me.lblCountRows.Text = Me.HScrollBarCountRows.Value
    End Sub

    Private Sub HScrollBarTopCorner_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarTopCorner.ValueChanged
        Me.lblTopCorner.Text = Me.HScrollBarTopCorner.Value
    End Sub

    Private Sub HScrollLeftCorner_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollLeftCorner.ValueChanged
        Me.lblLeftCorner.Text = Me.HScrollLeftCorner.Value
    End Sub

    Private Sub HScrollBarVerticalDistanc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarVerticalDistanc.ValueChanged
        ' The two spacing labels show tenths: a value of 37 shows 3.7. FormToTemplate and
        ' SaveSettings read these two from the bars, not the labels, so the scale is applied only
        ' on screen.
        Me.lblVerticalDistanc.Text = Me.HScrollBarVerticalDistanc.Value / 10
    End Sub

    Private Sub HScrollBarHorizontDistanc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarHorizontDistanc.ValueChanged
        Me.lblHorizontDistanc.Text = Me.HScrollBarHorizontDistanc.Value / 10
    End Sub

    Private Sub cbReceivers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReceivers.SelectedIndexChanged
        ' SelectedItem is Nothing when the selection is cleared.
        If cbReceivers.SelectedItem IsNot Nothing Then
            Me.txtReciever.Text = cbReceivers.SelectedItem.ToString
        End If

    End Sub

    Private Sub btnReceiverAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiverAdd.Click

        ' No duplicate check, so the same text can be listed twice; Remove then deletes only the
        ' first match.
        Me.cbReceivers.Items.Add(Me.txtReciever.Text)

    End Sub

    Private Sub btnReceiverDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiverDelete.Click

        ' Matches by text; when no item equals the text box, nothing is removed.
        Me.cbReceivers.Items.Remove(Me.txtReciever.Text)
    End Sub

    Private Sub btnNewUsersPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewUsersPage.Click

        Dim tmpSablona As New C_PageLabels

        tmpSablona.IsNew = True
        ' InputBox returns an empty string on Cancel, which the next check rejects.
        tmpSablona.Page_ID = InputBox("Get Unique Template Name (zadej unikátní název):")

        If String.IsNullOrEmpty(tmpSablona.Page_ID) Then
            MsgBox("Use String Not Empty !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not Me.oSeznamSablon.IsUnique(tmpSablona) Then
            MsgBox("String Is Not Unique !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The new template starts as a copy of the layout currently on the form.
        Me.FormToTemplate(tmpSablona)

        Me.oSeznamSablon.Add(tmpSablona)
        tmpSablona.Update()

        ' Selecting it raises SelectedIndexChanged, which saves the previously shown template
        ' before showing this one.
        Me.cbTemplates.SelectedItem = tmpSablona
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Me.SaveSettings()

    End Sub

    Private Sub btnRemoveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTemplate.Click

        ' At least one template is kept, because SaveSettings works on the selected template.
        If Me.oSeznamSablon.Count < 2 Then
            MsgBox("It is Last template !!!", MsgBoxStyle.Information)

        Else
            Me.oSeznamSablon.Remove(CType(Me.cbTemplates.SelectedItem, C_PageLabels))
            ' CType passes the item by value, so the removed item is not written back into
            ' SelectedItem. Under Mono the combo can be left without a selection, which saving needs.
            If Me.cbTemplates.SelectedIndex < 0 Then Me.cbTemplates.SelectedIndex = 0

        End If
    End Sub


    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click
        report.DocumentName = "Tisk štítků"

        Dim PrintPrv = New PrintPreviewDialog
        PrintPrv.Document = report
        Me.PrintDialog1.Document = report

        PrintPrv.WindowState = FormWindowState.Maximized

        Dim Frm As Form = PrintPrv.FindForm

        Frm.Text = "Tisk etiket - prohlížení před tiskem"
        Frm.Icon = Me.Icon

        ' The copy count comes from VScrollBarCount and can still be changed in the dialog.
        Me.PrintDialog1.PrinterSettings.Copies = VScrollBarCount.Value

        If Me.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            PrintPrv.Document.DocumentName = "Tisk štítků"
            PrintPrv.Name = "Tisk štítků"
            ' PaperSize takes hundredths of an inch, and the page labels are treated as
            ' millimetres: 210 x 297 becomes 826.77 x 1169.29, rounded by CInt to 827 x 1169. The
            ' paper is named after the template text.
            PrintPrv.Document.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize(Me.cbTemplates.Text, CInt(CDbl(lblWidthPage.Text) * 100 / 25.4), CInt(CDbl(lblHeightPage.Text) * 100 / 25.4))
            PrintPrv.ShowDialog()
        End If
        ' Runs whether or not the print dialog was confirmed.
        PrintPrv.Dispose()
    End Sub

    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Each page is drawn by the C_ReportLabels built in BeginPrint.
        cReportLabels.PrintPage(e)

    End Sub

    Private Sub report_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        ' BeginPrint fires at the start of every job, including preview rendering, so each run
        ' picks up the current control values. Spacing is passed as the raw bar value in tenths.
        cReportLabels = New C_ReportLabels

        cReportLabels.Receiver = Me.txtReciever.Text
        cReportLabels.LeftMargin = Me.HScrollLeftCorner.Value
        cReportLabels.TopMargin = Me.HScrollBarTopCorner.Value
        cReportLabels.CountColumns = Me.HScrollBarCountColumns.Value
        cReportLabels.CountRows = Me.HScrollBarCountRows.Value
        cReportLabels.HorizontDistanc = Me.HScrollBarHorizontDistanc.Value
        cReportLabels.VerticalDistanc = Me.HScrollBarVerticalDistanc.Value
        cReportLabels.FontReciever = Me.FontReciever
        cReportLabels.ReportDokument = Me.report

    End Sub

    Private Function FormToTemplate(ByRef tmpSablona As C_PageLabels) As Boolean

        ' Edit is called only while the template is not yet Dirty, so one round of edits starts
        ' only once.
        If Not tmpSablona.Dirty Then
            tmpSablona.Edit()
        End If
        tmpSablona.Address = Me.txtReciever.Text
        ' The labels hold the integer text written by the ValueChanged handlers, so CInt parses
        ' them back.
        tmpSablona.PageSizeHeight = CInt(Me.lblHeightPage.Text)
        tmpSablona.PageSizeWidth = CInt(Me.lblWidthPage.Text)
        tmpSablona.LeftCornerDistanc = CInt(Me.lblLeftCorner.Text)
        tmpSablona.UpCornerDistanc = CInt(Me.lblTopCorner.Text)
        tmpSablona.ColumnsDistanc = Me.HScrollBarHorizontDistanc.Value
        tmpSablona.RowsDistanc = Me.HScrollBarVerticalDistanc.Value
        tmpSablona.ColumnsCount = CInt(Me.lblCountColumns.Text)
        tmpSablona.RowsCount = CInt(Me.lblCountRows.Text)
        tmpSablona.PageLabelsFont = Me.FontReciever

    End Function

    Private Function TemplateToForm(ByRef tmpSablona As C_PageLabels) As Boolean

        ' Each label is set before its bar; setting a bar to a value outside its range throws and
        ' stops the transfer partway.
        Me.lblHeightPage.Text = tmpSablona.PageSizeHeight
        Me.HScrollBarHeightPage.Value = tmpSablona.PageSizeHeight
        Me.lblWidthPage.Text = tmpSablona.PageSizeWidth
        Me.HScrollBarWidthPage.Value = tmpSablona.PageSizeWidth
        Me.lblLeftCorner.Text = tmpSablona.LeftCornerDistanc
        Me.HScrollLeftCorner.Value = tmpSablona.LeftCornerDistanc
        Me.lblTopCorner.Text = tmpSablona.UpCornerDistanc
        Me.HScrollBarTopCorner.Value = tmpSablona.UpCornerDistanc
        Me.lblCountColumns.Text = tmpSablona.ColumnsCount
        Me.HScrollBarCountColumns.Value = tmpSablona.ColumnsCount
        Me.lblCountRows.Text = tmpSablona.RowsCount
        Me.HScrollBarCountRows.Value = tmpSablona.RowsCount
        Me.lblHorizontDistanc.Text = tmpSablona.ColumnsDistanc / 10
        Me.HScrollBarHorizontDistanc.Value = tmpSablona.ColumnsDistanc
        Me.lblVerticalDistanc.Text = tmpSablona.RowsDistanc / 10
        Me.HScrollBarVerticalDistanc.Value = tmpSablona.RowsDistanc
        Me.FontReciever = tmpSablona.PageLabelsFont
        Me.tbFontReceiver.Text = Me.FontReciever.ToString
        Me.txtReciever.Text = tmpSablona.Address
        Try
            Me.tbFontReceiver.Text = Me.FontReciever.ToString
        Catch ex As Exception

        End Try

    End Function


    Private Sub SaveSettings()

        ' The selected template is updated first, then the whole list is committed, then the
        ' config file and the recipient file are written.
        Dim tmpSablona As C_PageLabels = Me.cbTemplates.SelectedItem

        Me.FormToTemplate(tmpSablona)
        Me.oSeznamSablon.Update()

        Me.o_setting.Address = Trim(Me.txtReciever.Text)
        Me.o_setting.PageSizeHeight = Me.HScrollBarHeightPage.Value
        Me.o_setting.PageSizeWidth = Me.HScrollBarWidthPage.Value
        Me.o_setting.ColumnsCount = Me.HScrollBarCountColumns.Value
        Me.o_setting.RowsCount = Me.HScrollBarCountRows.Value
        Me.o_setting.ColumnsDistanc = Me.HScrollBarHorizontDistanc.Value
        Me.o_setting.RowsDistanc = Me.HScrollBarVerticalDistanc.Value
        ' The combo's display text is stored here, and Load looks it up again with ItemName.
        Me.o_setting.Last_Used_ID = Me.cbTemplates.Text
        Me.o_setting.UpCornerDistanc = Me.HScrollBarTopCorner.Value
        Me.o_setting.LeftCornerDistanc = Me.HScrollLeftCorner.Value
        Me.o_setting.PageLabelsFont = Me.FontReciever
        Me.o_setting.Save(Application.StartupPath & "/labelsCFG.xml")

        Dim DS As New System.Data.DataSet
        Dim DR As System.Data.DataRow
        Dim DT As System.Data.DataTable

        ' The table is rebuilt on every save and WriteXml replaces the file, so deleted recipients
        ' drop out. The table and column names match what Load reads.
        DS.Tables.Add("Receivers").AcceptChanges()

        DT = DS.Tables("Receivers")

        DT.Columns.Add("Receiver")

        For Each R As Object In Me.cbReceivers.Items
            DR = DT.NewRow
            ' The row is filled after being added; DR still refers to the row now in the table, so
            ' the value is stored there.
            DT.Rows.Add(DR)
            DR("Receiver") = R
        Next

        DS.WriteXml(Application.StartupPath & "/recievers.xml")

    End Sub

    Private Sub HScrollBarWidthPage_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBarWidthPage.Scroll

    End Sub

End Class
