''' <summary>
''' A dialog that lets the user pick one company from the list returned by
''' CompanyEng.GetZakazniciAll. Load binds that list to the grid and, when the caller has set
''' DefaultMember, moves the grid and binding position to it. OK copies the binding manager's
''' current item into SelectedMember, and a double-click reuses the OK handler and closes the form.
''' Each of the three search boxes re-sorts the one shared list if needed, looks up the typed text,
''' and moves both the grid selection and the binding position to the match so OK returns it.
''' </summary>
Public Class frmVyberFirmu

    ''' <summary>
    ''' Only Load reads this, so the caller must set it before the form is shown.
    ''' </summary>
    Public DefaultMember As Company
    Public SelectedMember As Company
    Private oCompanyList As CompanyList


    Private Sub frmVyberFirmu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim oCompanyEng As New CompanyEng

        oCompanyList = oCompanyEng.GetZakazniciAll(True)

        ' Without this the grid would add a column for every public property of Company instead of
        ' only the columns defined on the grid.
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.DataSource = oCompanyList

        ' GetIndex gives Count for a company no longer in the list, which then gets no default row.
        If DefaultMember IsNot Nothing AndAlso oCompanyList.GetIndex(DefaultMember) < oCompanyList.Count Then
            Me.DataGridView1.Rows(oCompanyList.GetIndex(DefaultMember)).Selected = True
            ' Selecting a row does not move the binding's current item, so Position is set as
            ' well, or OK would return the first company.
            Dim oBindingManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
            oBindingManager.Position = oCompanyList.GetIndex(DefaultMember)
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim oBindingManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Try
            ' Current throws when the bound list has no items, which lands in the Catch below.
            SelectedMember = CType(oBindingManager.Current, Company)
        Catch ex As Exception
            MsgBox("Není vybrána žádná firma !!!", MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        cmdOK_Click(sender, e)
        ' The direct call changes DialogResult only on failure, so OK is set here for the normal
        ' case.
        If Me.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub txtSearchICO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchICO.TextChanged

        ' Sorting runs before Find because the returned index is used directly as a grid row and
        ' binding position, so it must refer to the order the grid now shows.
        If oCompanyList.SortedBy <> CompanyList.CompanyListSortedBy.RodneCislo Then oCompanyList.Sort(CStr(CompanyList.CompanyListSortedBy.RodneCislo))
        Dim oBindingManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Dim iIndex As Integer = oCompanyList.Find(Me.txtSearchICO.Text.Trim(), CompanyList.CompanyListFindBy.ICO)
        ' Find gives -1 when nothing matches, and the current selection is then left unchanged.
        If iIndex > -1 Then
            DataGridView1.Rows(iIndex).Selected = True
            ' Scrolls the grid so the matched row is visible at the top.
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBindingManager.Position = iIndex
        End If
    End Sub

    Private Sub txtSearchName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchName.TextChanged
        ' Same steps as the ICO search, sorted and searched by Nazev.
        If oCompanyList.SortedBy <> CompanyList.CompanyListSortedBy.Nazev Then oCompanyList.Sort(CStr(CompanyList.CompanyListSortedBy.Nazev))
        Dim oBindingManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Dim iIndex As Integer = oCompanyList.Find(Me.txtSearchName.Text.Trim(), CompanyList.CompanyListFindBy.Nazev)
        If iIndex > -1 Then
            DataGridView1.Rows(iIndex).Selected = True
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBindingManager.Position = iIndex
        End If
    End Sub

    Private Sub txtSearchPrijmeni_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchPrijmeni.TextChanged
        ' Same steps again, sorted and searched by Prijmeni.
        If oCompanyList.SortedBy <> CompanyList.CompanyListSortedBy.Prijmeni Then oCompanyList.Sort(CStr(CompanyList.CompanyListSortedBy.Prijmeni))
        Dim oBindingManager As BindingManagerBase = DataGridView1.BindingContext(DataGridView1.DataSource, DataGridView1.DataMember)
        Dim iIndex As Integer = oCompanyList.Find(Me.txtSearchPrijmeni.Text.Trim(), CompanyList.CompanyListFindBy.Prijmeni)
        If iIndex > -1 Then
            DataGridView1.Rows(iIndex).Selected = True
            DataGridView1.FirstDisplayedCell = DataGridView1.SelectedCells(0)
            oBindingManager.Position = iIndex
        End If
    End Sub
End Class
