''' <summary>
''' Lists invoices from FakturaEng.GetAll in a grid and routes every toolbar action to the row
''' selected there. New, Open, Delete and View all hand an invoice to the frmFaktury_polozka dialog
''' in a different mode, then refresh the grid. Printing shares one PrintDocument: a print button
''' sets TisknutaSestava first, BeginPrint then builds the matching report object for the current
''' row, and PrintPage passes each page to that object. The envelope button sends the current
''' invoice's Zakaznik to frmObalky.
''' </summary>
Public Class frmFaktury
    ''' <summary>
    ''' Each value picks which report object BeginPrint creates and PrintPage draws with.
    ''' </summary>
    Enum TypySestav
        rptFaktura = 1
        rptFaktura2 = 2
    End Enum

    ''' <summary>
    ''' Declared WithEvents so BeginPrint and PrintPage reach the handlers below; both print
    ''' buttons, the preview and PrintDialog1 share this one document.
    ''' </summary>
    Private WithEvents report As New System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' A new one is made in each BeginPrint, and only the one matching TisknutaSestava is set, so
    ''' PrintPage must use that same selection.
    ''' </summary>
    Private orptFaktura1 As rptFaktura
    Private orptFaktura2 As rptFaktura2

    ''' <summary>
    ''' Starts at 0, which matches no Case, so nothing prints until a print button sets it.
    ''' </summary>
    Private TisknutaSestava As TypySestav

    ''' <summary>
    ''' Bound to the grid; new invoices get it as Parent, and CurrentCellChanged uses its Count to
    ''' enable or disable the row buttons.
    ''' </summary>
    Private tmpFormList As FakturaList

    Private Sub frmFaktury_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oFakturyEng As New FakturaEng
        tmpFormList = oFakturyEng.GetAll

        ' With generation off, the grid shows only the columns defined for it in the designer.
        DataGridView1.AutoGenerateColumns = False

        DataGridView1.DataSource = tmpFormList
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim frmDet As New frmFaktury_polozka
        frmDet.Rezim = frmFaktury_polozka.Rezimy.Novy
        ' The dialog gets a pre-filled invoice: due date is issue date plus 21 days, so one issued
        ' on the 1st falls due on the 22nd.
        frmDet.oFaktura = New Faktura
        frmDet.oFaktura.IsNew = True
        frmDet.oFaktura.Stav = "0"
        frmDet.oFaktura.DatumVystaveni = DateAndTime.Now
        frmDet.oFaktura.DatumSplatnosti = DateAndTime.Now.AddDays(21)
        frmDet.oFaktura.Text = "Faktura za provedené stomatologické práce v laboratoři dle přílohy."

        ' Linked to the list only through Parent; this method does not add it to the list itself.
        frmDet.oFaktura.Parent = tmpFormList

        ' On OK, EndEdit commits any pending grid edit before the refresh; on cancel the grid is
        ' still refreshed.
        If frmDet.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.EndEdit()
            DataGridView1.Refresh()
        Else
            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Dim frmDet As New frmFaktury_polozka
        Dim oBM As BindingManagerBase

        frmDet.Rezim = frmFaktury_polozka.Rezimy.Edit
        ' The binding manager for the grid's source gives the selected row's object as Current;
        ' Delete, View, BeginPrint and the envelope button use the same lookup.
        oBM = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frmDet.oFaktura = oBM.Current
        If frmDet.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
        ' Refreshed whatever the dialog result, so changes made in the dialog show in the grid.
        DataGridView1.Refresh()
        frmDet.Dispose()
    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        Dim frmDet As New frmFaktury_polozka
        Dim oBM As BindingManagerBase

        frmDet.Rezim = frmFaktury_polozka.Rezimy.Delete
        oBM = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        ' Here the grid is refreshed only when the dialog returns OK.
        frmDet.oFaktura = oBM.Current
        If frmDet.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If

    End Sub

    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click
        Dim frmDet As New frmFaktury_polozka
        Dim oBM As BindingManagerBase

        frmDet.Rezim = frmFaktury_polozka.Rezimy.View
        oBM = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        frmDet.oFaktura = oBM.Current
        If frmDet.ShowDialog = Windows.Forms.DialogResult.OK Then
            DataGridView1.Refresh()
        End If
    End Sub

    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles report.BeginPrint
        Dim oBM As BindingManagerBase
        Dim iColSpace As Integer = 0
        Dim iRowSpace As Integer = 0

        If e.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter Then
            iColSpace = 39
            iRowSpace = 10
        End If


        ' BeginPrint runs once per job, before any PrintPage, for the preview and for printing
        ' alike, so each job gets a fresh report object for the currently selected row.
        oBM = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        Select Case TisknutaSestava
            Case TypySestav.rptFaktura
                orptFaktura1 = New rptFaktura
                orptFaktura1.Faktura = oBM.Current
                orptFaktura1.ReportDokument = report

            Case TypySestav.rptFaktura2
                orptFaktura2 = New rptFaktura2
                orptFaktura2.Faktura = oBM.Current
                orptFaktura2.ReportDokument = report

        End Select

    End Sub

    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles report.PrintPage
        ' Called once per page; it relies on BeginPrint having created the matching object for
        ' this job.
        Select Case TisknutaSestava
            Case TypySestav.rptFaktura
                orptFaktura1.PrintPage(e)

            Case TypySestav.rptFaktura2
                orptFaktura2.PrintPage(e)

        End Select

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        report.DocumentName = "Tisk faktury"
        ' Must be set before the preview opens, because BeginPrint and PrintPage read it.
        TisknutaSestava = TypySestav.rptFaktura

        Dim PrintForm As New PrintPreviewDialog


        PrintForm.Document = report
        ' Both dialogs share the document, so the printer chosen in PrintDialog1 is the one the
        ' preview prints to.
        PrintDialog1.Document = report

        PrintForm.WindowState = FormWindowState.Maximized

        ' The returned form is used to set the preview window's caption and icon.
        Dim FrmObj As Form = PrintForm.FindForm
        FrmObj.Text = "Tisk faktur - prohlížení před tiskem"

        FrmObj.Icon = Me.Icon

        ' Copies goes back to 1 on each print, whatever was chosen the last time.
        PrintDialog1.PrinterSettings.Copies = 1
        ' Only opens the preview after a printer is confirmed; cancelling skips it. A printer
        ' whose name contains "PCL 5" triggers a notice first.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            If report.PrinterSettings.PrinterName.Contains("PCL 5") Then
                MsgBox("Probably, problem width formating with this printer. Use driver contained PCL 6 !", MsgBoxStyle.Information)
            End If

            PrintForm.Document.DocumentName = "Tisk faktury"
            PrintForm.Name = "Tisk faktury"
            PrintForm.ShowDialog()
        End If
        ' Disposed on both paths, whether the preview was shown or not.
        PrintForm.Dispose()

    End Sub

    ''' <summary>
    ''' The event arguments are ignored, so this always edits the current row, and only while Open
    ''' is enabled.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If OpenToolStripButton.Enabled Then
            OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        ' All row actions switch together: any rows enable them, an empty list disables them, so
        ' they are not offered when no row can be current.
        If tmpFormList.Count > 0 Then
            OpenToolStripButton.Enabled = True
            DeleteToolStripButton.Enabled = True
            ViewToolStripButton.Enabled = True
            PrintToolStripButton.Enabled = True
            PrintToolStripButton2.Enabled = True
            TBEnvelope.Enabled = True
        Else
            OpenToolStripButton.Enabled = False
            DeleteToolStripButton.Enabled = False
            ViewToolStripButton.Enabled = False
            PrintToolStripButton.Enabled = False
            PrintToolStripButton2.Enabled = False
            TBEnvelope.Enabled = False
        End If

    End Sub

    Private Sub PrintToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton2.Click

        report.DocumentName = "Tisk faktury"
        ' Same flow as the first print button, but selects the second report layout.
        TisknutaSestava = TypySestav.rptFaktura2

        Dim PrintForm As New PrintPreviewDialog


        PrintForm.Document = report
        PrintDialog1.Document = report

        PrintForm.WindowState = FormWindowState.Maximized

        Dim FrmObj As Form = PrintForm.FindForm
        FrmObj.Text = "Tisk faktur - prohlížení před tiskem"

        FrmObj.Icon = Me.Icon

        PrintDialog1.PrinterSettings.Copies = 1
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            If report.PrinterSettings.PrinterName.Contains("PCL 5") Then
                MsgBox("Probably, problem width formating with this printer. Use driver contained PCL 6 !", MsgBoxStyle.Information)
            End If

            PrintForm.Document.DocumentName = "Tisk faktury"
            PrintForm.Name = "Tisk faktury"
            PrintForm.ShowDialog()
        End If
        PrintForm.Dispose()

    End Sub

    Private Sub TBEnvelope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBEnvelope.Click
        Dim frmEnv As New frmObalky
        Dim oBM As BindingManagerBase

        oBM = Me.DataGridView1.BindingContext.Item(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        ' DirectCast requires the current row to be a Faktura; frmObalky is opened with Show, so
        ' it stays open alongside the list.
        frmEnv.Company = DirectCast(oBM.Current, Faktura).Zakaznik
        frmEnv.Show()

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
End Class
