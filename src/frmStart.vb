''' <summary>
''' The main window shows every order (Zakazka) in a grid, colours each row by whether it has been
''' invoiced, and opens the order, code-list, invoice and report dialogs from its toolbar and menus.
''' On load it checks registration first, then checks that the code lists are filled, and only then
''' binds the list from ZakazkaEng to the grid. The New, Open, Delete and View buttons each pass the
''' grid's current record to frmZakazky_polozka in a different mode. Both turnover reports share one
''' PrintDocument: a menu handler sets TisknutaSestava, BeginPrint builds the matching report object
''' and asks for the year, and PrintPage forwards each page to that object. The search boxes re-sort
''' the list by one key and move the selection and binding position to the match, and every re-sort
''' triggers the row recolouring.
''' </summary>
Public Class frmStart

    ''' <summary>
    ''' The list bound to the grid, replaced on every load; WithEvents lets its RecordsSortChanged
    ''' event reach the recolouring handler.
    ''' </summary>
    Private WithEvents tmpFormList As ZakazkaList
    ''' <summary>
    ''' A single PrintDocument serves both turnover reports, and its BeginPrint and PrintPage
    ''' handlers decide which report to draw from TisknutaSestava.
    ''' </summary>
    Private WithEvents report As New Printing.PrintDocument

    ''' <summary>
    ''' A new report object is created in BeginPrint at the start of each print run, and only the
    ''' one matching TisknutaSestava is used in that run.
    ''' </summary>
    Private orptObratFirmy As rptObratFirmy
    Private orptObratTechnici As rptObratTechnici

    ''' <summary>
    ''' Identifies which report the shared PrintDocument is currently producing.
    ''' </summary>
    Enum TypySestav
        rptObratFirmy = 1
        rptObratTechnici = 2
    End Enum

    ''' <summary>
    ''' Set by a report menu handler before any dialog opens. Its default value of 0 matches neither
    ''' Case, so until one of those handlers runs, BeginPrint and PrintPage draw nothing.
    ''' </summary>
    Private TisknutaSestava As TypySestav

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Registration is checked before any data is touched. An unregistered copy past
        ' RegisterExpiration shows a message and ends the application with End; a copy still
        ' inside the trial only shows a warning and carries on.
        CheckRegistering()
        If Registered = False Then
            If Now > RegisterExpiration Then
                MsgBox("Vypršela Vám 30-ti denní zkušební doba. Musíte se zaregistrovat !!!")
                End
            End If
            MsgBox("Máte 30-ti denní verzi programu !!!")
        End If


        ' Runs before binding so that New and the invoice menu are already enabled or disabled
        ' when the grid first appears.
        KontrolaNaplneniCiselniku()
        Dim oEng As ZakazkaEng
        oEng = New ZakazkaEng
        Me.tmpFormList = oEng.GetAll
        ' Set before DataSource so the grid keeps only its designer-defined columns instead of
        ' adding one column per public property of Zakazka.
        DataGridView1.AutoGenerateColumns = False

        Me.DataGridView1.DataSource = tmpFormList
        Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Violet
        ' Colouring has to follow binding, because the rows exist only once DataSource has been
        ' set.
        Me.ColorMyGrid()
    End Sub

    ''' <summary>
    ''' Row colours are stored on each row rather than derived from the data, so this must run again
    ''' whenever the rows are rebuilt or reordered, which happens after load and after each sort.
    ''' The loop assumes every row's DataBoundItem is a Zakazka.
    ''' </summary>
    Public Sub ColorMyGrid()
        Dim oZakazka As Zakazka
        For Each ROW As DataGridViewRow In Me.DataGridView1.Rows
            oZakazka = CType(ROW.DataBoundItem, Zakazka)

            ' Invoiced orders are painted light grey and the rest orange.
            If oZakazka.Fakturovano Then
                ROW.DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
            Else
                ROW.DefaultCellStyle.BackColor = Color.FromArgb(255, 192, 128)
            End If

        Next
    End Sub

    Private Sub PacientiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PacientiToolStripMenuItem.Click
        Dim oForm As frmPacienti
        oForm = New frmPacienti
        oForm.ShowDialog(Me)
    End Sub

    Private Sub FirmyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmyToolStripMenuItem.Click
        Dim oForm As frmFirmy
        oForm = New frmFirmy
        oForm.ShowDialog(Me)
    End Sub

    Private Sub VýrobkyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VýrobkyToolStripMenuItem1.Click
        Dim oForm As frmVyrobky
        oForm = New frmVyrobky
        oForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The new order gets mode Novy, IsNew = True, Stav 0 and the bound list as Parent, so the item
    ''' form knows which list the order belongs to. When the dialog returns OK, the grid is only
    ''' repainted.
    ''' </summary>
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim oForm As frmZakazky_polozka
        oForm = New frmZakazky_polozka
        oForm.Rezim = frmZakazky_polozka.Rezimy.Novy
        oForm.oZakazka = New Zakazka
        oForm.oZakazka.IsNew = True
        oForm.oZakazka.Stav = 0
        oForm.oZakazka.Parent = Me.tmpFormList
        If oForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Dim oForm As frmZakazky_polozka
        Dim bm As BindingManagerBase

        oForm = New frmZakazky_polozka
        oForm.Rezim = frmZakazky_polozka.Rezimy.Edit
        ' Asking BindingContext for the grid's own DataSource and DataMember returns the manager
        ' the grid uses, so Current is the selected order. The dialog receives that same object,
        ' and its edits show in the grid after Refresh.
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        oForm.oZakazka = CType(bm.Current, Zakazka)
        If oForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DeleteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripButton.Click
        Dim oForm As frmZakazky_polozka
        Dim bm As BindingManagerBase

        oForm = New frmZakazky_polozka
        oForm.Rezim = frmZakazky_polozka.Rezimy.Delete
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        oForm.oZakazka = CType(bm.Current, Zakazka)

        ' An order can be deleted only while its FakturaID is empty. For an invoiced order a
        ' warning appears and the delete dialog never opens.
        If oForm.oZakazka.FakturaID = "" Then
            If oForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.DataGridView1.Refresh()
            End If
        Else
            MsgBox("Zakázka je jíž vyfakturována. Pokud chcete zakázku smazat, nejprve jí vyřaďte z faktury !", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same lookup of the current order as Open, but the dialog is shown read-only in View mode.
    ''' </summary>
    Private Sub ViewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripButton.Click
        Dim oForm As frmZakazky_polozka
        Dim bm As BindingManagerBase

        oForm = New frmZakazky_polozka
        oForm.Rezim = frmZakazky_polozka.Rezimy.View
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        oForm.oZakazka = CType(bm.Current, Zakazka)
        If oForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking a row opens the order in edit mode, only while Open is enabled.
        If Me.OpenToolStripButton.Enabled Then
            Me.OpenToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub NastaveníProgramuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NastaveníProgramuToolStripMenuItem.Click
        Dim oForm As frmNastaveni
        oForm = New frmNastaveni

        If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub FakturyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FakturyToolStripMenuItem.Click
        Dim oForm As frmFaktury
        oForm = New frmFaktury

        oForm.ShowDialog(Me)
        ' When the invoice dialog closes, the whole load handler runs again. This repeats the
        ' registration and code-list checks, reloads every order from ZakazkaEng and recolours the
        ' grid, so changes to invoicing state become visible.
        Me.frmStart_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Open, Delete and View need a current record, so they are enabled only while the bound list
    ''' is not empty. The check runs each time the current cell changes, including when binding sets
    ''' the first cell.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        If Me.tmpFormList.Count > 0 Then
            Me.OpenToolStripButton.Enabled = True
            Me.DeleteToolStripButton.Enabled = True
            Me.ViewToolStripButton.Enabled = True
        Else
            Me.OpenToolStripButton.Enabled = False
            Me.DeleteToolStripButton.Enabled = False
            Me.ViewToolStripButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works on its own fresh copy of all orders. For each order with an empty PacientJmeno, it
    ''' looks up the patient by PacientRC, stores "Prijmeni Jmeno", marks the order IsEdit and saves
    ''' it with Update one by one. The grid's list is not reloaded here.
    ''' </summary>
    Private Sub OpravaNekonzistencíToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpravaNekonzistencíToolStripMenuItem.Click
        Dim oZakEng As New ZakazkaEng
        Dim oZakList As New ZakazkaList
        oZakList = oZakEng.GetAll
        Dim oPacEng As New PacientEng
        Dim oPac As Pacient

        For Each oZak As Zakazka In oZakList
            If oZak.PacientJmeno = "" Then
                oPac = oPacEng.GetPacientByRC(oZak.PacientRC)
                oZak.PacientJmeno = oPac.Prijmeni & " " & oPac.Jmeno
                oZak.IsEdit = True
                oZak.Update()
            End If
        Next
    End Sub

    Private Sub TechniciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechniciToolStripMenuItem.Click
        Dim oForm As frmTechnici
        oForm = New frmTechnici
        oForm.ShowDialog(Me)
    End Sub

    Private Sub MaterialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialToolStripMenuItem.Click
        Dim oForm As frmMaterial
        oForm = New frmMaterial
        oForm.ShowDialog(Me)
    End Sub

    Private Sub OProgramuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OProgramuToolStripMenuItem.Click
        Dim oForm As frmOProgramu
        oForm = New frmOProgramu
        oForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' TisknutaSestava must be set before any print event fires. PrintDialog1 picks the printer for
    ''' the shared document, and the preview shown afterwards triggers BeginPrint (the year prompt)
    ''' and then PrintPage.
    ''' </summary>
    Private Sub ObratFirmyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObratFirmyToolStripMenuItem.Click
        Dim frmTisk As Windows.Forms.PrintPreviewDialog
        Dim aform As Form

        With Me.report
            .DocumentName = "Tisk obratu firmy"
        End With
        Me.TisknutaSestava = TypySestav.rptObratFirmy
        frmTisk = New Windows.Forms.PrintPreviewDialog
        frmTisk.Document = Me.report
        PrintDialog1.Document = Me.report
        ' Set the size and location of the PrintPreviewDialog.
        frmTisk.WindowState = Windows.Forms.FormWindowState.Maximized

        ' Cast the PrintPreview Dialog's form as a usable form to
        ' change additional settings

        aform = frmTisk.FindForm
        aform.Text = "Tisk obratu firmy - prohlížení před tiskem"
        aform.Icon = Me.Icon

        ' Resets the copy count each time so a value left over from an earlier print does not
        ' carry over.
        PrintDialog1.PrinterSettings.Copies = 1


        ' Display the dialog
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            ' Only a warning: printing continues on any printer whose name contains "PCL 5".
            If report.PrinterSettings.PrinterName.Contains("PCL 5") Then
                MsgBox("Probably, problem width formating with this printer. Use driver contained PCL 6 !", MsgBoxStyle.Information)
            End If

            frmTisk.Document.DocumentName = "Tisk faktury"
            frmTisk.Name = "Tisk faktury"
            frmTisk.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' New orders need at least one technician, one product and one customer, while the invoice
    ''' menu needs only a customer. Each empty list shows its own message. Example: 2 technicians, 0
    ''' products and 5 customers disables New, shows one message and leaves Faktury enabled.
    ''' </summary>
    Private Sub KontrolaNaplneniCiselniku()
        Dim oDBPrd As New DB_vyrobek
        Dim oDBTechn As New DB_technik
        Dim oDBFirmy As New DB_companies
        Dim prd As Long = oDBPrd.PocetVyrobku
        Dim tech As Long = oDBTechn.PocetTechniku
        Dim firm As Long = oDBFirmy.PocetOdberatelu

        ' Enabled again first, because this check also runs when the invoice dialog triggers a
        ' reload, and a button disabled earlier must come back once the lists are filled.
        NewToolStripButton.Enabled = True

        If tech = 0 Then
            NewToolStripButton.Enabled = False
            MsgBox("Aby bylo možné v programu pořizovat nové zakázky, musíte mít zadaného alespoň jednoho pracovníka. Doplníte ho v menu 'Číselníky-Pracovníci'", MsgBoxStyle.Exclamation)
        End If

        If prd = 0 Then
            NewToolStripButton.Enabled = False
            MsgBox("Aby bylo možné v programu pořizovat nové zakázky, musíte mít zadán alespoň jeden výrobek. Doplníte ho v menu 'Číselníky-Výrobky'", MsgBoxStyle.Exclamation)
        End If

        If firm = 0 Then
            NewToolStripButton.Enabled = False
            FakturyToolStripMenuItem.Enabled = False
            MsgBox("Aby bylo možné v programu pořizovat vydané faktury, musíte mít zadaného v číselnílu firem alespoň jednoho odběratele. Doplníte ho v menu 'Číselníky-Firmy'", MsgBoxStyle.Exclamation)
        Else
            FakturyToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Fires at the start of every print job. Building the preview is one job and printing from the
    ''' preview is another, so the year prompt appears for each of them.
    ''' </summary>
    Private Sub report_BeginPrint(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles report.BeginPrint
        Dim iColSpace As Integer = 0
        Dim iRowSpace As Integer = 0
        Dim bm As BindingManagerBase

        If e.PrintAction = Printing.PrintAction.PrintToPrinter Then
            iColSpace = 39
            iRowSpace = 10
        End If
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)

        Select Case Me.TisknutaSestava
            Case TypySestav.rptObratFirmy
                orptObratFirmy = New rptObratFirmy
                Dim ofrm As New frmVyberRoku
                ' The year prompt starts at the current year. On Cancel, ROK is simply not
                ' assigned on the new report object.
                ofrm.nudRok.Value = Now.Year
                If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.orptObratFirmy.ROK = CInt(ofrm.nudRok.Value)
                End If

            Case TypySestav.rptObratTechnici
                orptObratTechnici = New rptObratTechnici

                Dim ofrm As New frmVyberRoku
                ofrm.nudRok.Value = Now.Year
                If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.orptObratTechnici.ROK = CInt(ofrm.nudRok.Value)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Each page is passed to the report object built in BeginPrint, so BeginPrint must have run
    ''' first in the same job.
    ''' </summary>
    Private Sub report_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles report.PrintPage
        Select Case Me.TisknutaSestava
            Case TypySestav.rptObratFirmy
                Me.orptObratFirmy.PrintPage(e)
            Case TypySestav.rptObratTechnici
                Me.orptObratTechnici.PrintPage(e)
        End Select
    End Sub

    Private Sub ObratyTechnikůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObratyTechnikůToolStripMenuItem.Click
        Dim frmTisk As Windows.Forms.PrintPreviewDialog
        Dim aform As Form

        With Me.report
            .DocumentName = "Tisk obratů techniků"
        End With
        Me.TisknutaSestava = TypySestav.rptObratTechnici
        frmTisk = New Windows.Forms.PrintPreviewDialog
        frmTisk.Document = Me.report
        PrintDialog1.Document = Me.report
        ' Set the size and location of the PrintPreviewDialog.
        frmTisk.WindowState = Windows.Forms.FormWindowState.Maximized

        ' Cast the PrintPreview Dialog's form as a usable form to
        ' change additional settings

        aform = frmTisk.FindForm
        aform.Text = "Tisk obratů techniků - prohlížení před tiskem"
        aform.Icon = Me.Icon

        PrintDialog1.PrinterSettings.Copies = 1


        ' Display the dialog
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            If report.PrinterSettings.PrinterName.Contains("PCL 5") Then
                MsgBox("Probably, problem width formating with this printer. Use driver contained PCL 6 !", MsgBoxStyle.Information)
            End If

            frmTisk.Document.DocumentName = "Tisk faktury"
            frmTisk.Name = "Tisk faktury"
            frmTisk.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the label printing form as a modal child of this window.
    ''' </summary>
    Private Sub TiskŠtítkůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TiskŠtítkůToolStripMenuItem.Click
        Dim oForm As New frmLabels
        oForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Sorts the list by key "0" unless it is already sorted that way, then finds the first order
    ''' matching the trimmed ID text. The returned index is used both as the grid row and as the
    ''' binding position, which relies on the grid rows following the list order. Example: if Find
    ''' returns 4, row 4 is selected, scrolled to the top and becomes the current record; -1 leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub txtSearchID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchID.TextChanged
        If tmpFormList.SortedBy <> 0 Then
            ' Sorting raises RecordsSortChanged, which recolours the rows the sort has reordered.
            tmpFormList.Sort("0")
        End If
        Dim bm As BindingManagerBase
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        Dim i As Integer = tmpFormList.Find(Me.txtSearchID.Text.Trim, ZakazkaList.ZakazkaListFindBy.ID)
        If i > -1 Then
            Me.DataGridView1.Rows(i).Selected = True
            ' Scrolls so the found row becomes the first visible one.
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells(0)
            ' Moving the binding position makes the found order current, so Open, Delete and View
            ' act on it.
            bm.Position = i
        End If
    End Sub

    ''' <summary>
    ''' Sorting reorders the bound rows, so the per-row colours must be applied again.
    ''' </summary>
    Private Sub tmpFormList_RecordsSortChanged() Handles tmpFormList.RecordsSortChanged
        Me.ColorMyGrid()
    End Sub
    ''' <summary>
    ''' Same pattern as the ID search, using sort key "1" and matching on the company name.
    ''' </summary>
    Private Sub txtSearchName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchName.TextChanged
        If tmpFormList.SortedBy <> 1 Then
            tmpFormList.Sort("1")
        End If
        Dim bm As BindingManagerBase
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        Dim i As Integer = tmpFormList.Find(Me.txtSearchName.Text.Trim, ZakazkaList.ZakazkaListFindBy.Firma)
        If i > -1 Then
            Me.DataGridView1.Rows(i).Selected = True
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells(0)
            bm.Position = i
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, using sort key "2" and matching on the technician.
    ''' </summary>
    Private Sub txtSearchTechnik_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchTechnik.TextChanged
        If tmpFormList.SortedBy <> 2 Then
            tmpFormList.Sort("2")
        End If
        Dim bm As BindingManagerBase
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        Dim i As Integer = tmpFormList.Find(Me.txtSearchTechnik.Text.Trim, ZakazkaList.ZakazkaListFindBy.Pracovnik)
        If i > -1 Then
            Me.DataGridView1.Rows(i).Selected = True
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells(0)
            bm.Position = i
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, using sort key "3" and matching on the patient.
    ''' </summary>
    Private Sub txtSearchPacient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchPacient.TextChanged
        If tmpFormList.SortedBy <> 3 Then
            tmpFormList.Sort("3")
        End If
        Dim bm As BindingManagerBase
        bm = Me.DataGridView1.BindingContext(Me.DataGridView1.DataSource, Me.DataGridView1.DataMember)
        Dim i As Integer = tmpFormList.Find(Me.txtSearchPacient.Text.Trim, ZakazkaList.ZakazkaListFindBy.Pacient)
        If i > -1 Then
            Me.DataGridView1.Rows(i).Selected = True
            Me.DataGridView1.FirstDisplayedCell = Me.DataGridView1.SelectedCells(0)
            bm.Position = i
        End If
    End Sub
End Class
