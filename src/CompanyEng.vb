''' <summary>
''' Reads customer rows through DB_companies and turns each one into a Company. A DBNull value
''' becomes an empty string, and text values are trimmed. Read errors are swallowed inside each
''' object, so a partly filled object is still returned. GetZakazniciAll collects the objects into a
''' new CompanyList and makes that list their Parent, while GetCompanyByID returns a single object
''' with no Parent. Both show a message box and return Nothing when the data layer returns no
''' DataSet.
''' </summary>
Public Class CompanyEng

    ''' <summary>
    ''' WithoutDeleted is passed unchanged to the data layer, which decides how to filter the rows.
    ''' </summary>
    Public Function GetZakazniciAll(Optional ByVal WithoutDeleted As Boolean = True) As CompanyList
        Dim db_companies As New DB_companies
        Dim ods As DataSet
        Dim oList As CompanyList = Nothing

        ods = db_companies.GetZakazniciAll(WithoutDeleted)
        If ods Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            ' Returns Nothing rather than an empty list, so callers have to check for it before
            ' use.
            Return oList
        End If

        oList = New CompanyList
        ' With no filter and no sort, this takes every current row of the first table, in the
        ' table's own order.
        Dim rows() As DataRow = ods.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        Dim oItem As Company
        Dim row As DataRow
        For Each row In rows
            oItem = New Company
            With oItem
                ' This is a separate Try so that a problem with the key column does not stop the
                ' other fields; on failure the id is simply left unset.
                Try
                    .id = IIf(IsDBNull(row.Item("ZAKAZNIK_KOD")), "", Trim(row.Item("ZAKAZNIK_KOD")))
                Catch ex As Exception
                End Try

                ' Everything shares one Try, so the first column that fails stops the rest. For
                ' example, if PRIJMENI throws, Nazev is already set but every field after it stays
                ' unset.
                Try
                    .Nazev = Trim(IIf(IsDBNull(row.Item("FIRMA")), "", row.Item("FIRMA")))
                    .Prijmeni = Trim(IIf(IsDBNull(row.Item("PRIJMENI")), "", row.Item("PRIJMENI")))
                    .Jmeno = Trim(IIf(IsDBNull(row.Item("JMENO")), "", row.Item("JMENO")))
                    .Sidlo_firmy_cp = Trim(IIf(IsDBNull(row.Item("CP")), "", row.Item("CP")))
                    .Sidlo_firmy_ulice = Trim(IIf(IsDBNull(row.Item("ULICE")), "", row.Item("ULICE")))
                    .Sidlo_firmy_obec = Trim(IIf(IsDBNull(row.Item("MESTO")), "", row.Item("MESTO")))
                    .Sidlo_firmy_PSC = Trim(IIf(IsDBNull(row.Item("PSC")), "", row.Item("PSC")))
                    .ICO = Trim(IIf(IsDBNull(row.Item("ICO")), "", row.Item("ICO")))
                    .DICO = Trim(IIf(IsDBNull(row.Item("DIC")), "", row.Item("DIC")))
                    .Kontakt = Trim(IIf(IsDBNull(row.Item("TELEFON")), "", row.Item("TELEFON")))
                    .NavrhovanyTextFaktury = Trim(IIf(IsDBNull(row.Item("NAVRHOVANY_TEXT_FAKTURY")), "", row.Item("NAVRHOVANY_TEXT_FAKTURY")))
                    ' Only the exact text "*" (after trimming) marks the row as deleted; any other
                    ' value gives False.
                    .Deleted = IIf(Trim(row.Item("DELETED")) = "*", True, False)
                Catch ex As Exception

                End Try

                ' Clearing the flags makes a freshly loaded record read as not Dirty.
                .IsNew = False
                .IsEdit = False
                ' Parent can be assigned only once, so any later attempt to change the owning list
                ' raises an error.
                .Parent = oList
            End With
            oList.Add(oItem, False)
            oItem = Nothing
        Next

        Return oList
    End Function

    ''' <summary>
    ''' ID is ByRef but is only read here.
    ''' </summary>
    Public Function GetCompanyByID(ByRef ID As String) As Company
        Dim db_companies As New DB_companies
        Dim ods As DataSet
        Dim oItem As Company = Nothing

        ods = db_companies.GetZakaznikByID(ID)
        If ods Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return oItem
        End If

        ' This object is created before the loop. If no rows come back, the caller gets an empty
        ' Company instead of Nothing.
        oItem = New Company
        Dim rows() As DataRow = ods.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        Dim itemC As Company
        Dim row As DataRow
        For Each row In rows
            itemC = New Company
            With itemC
                Try
                    .id = IIf(IsDBNull(row.Item("ZAKAZNIK_KOD")), "", Trim(row.Item("ZAKAZNIK_KOD")))
                Catch ex As Exception
                End Try

                Try
                    .Nazev = Trim(IIf(IsDBNull(row.Item("FIRMA")), "", row.Item("FIRMA")))
                    .Prijmeni = Trim(IIf(IsDBNull(row.Item("PRIJMENI")), "", row.Item("PRIJMENI")))
                    .Jmeno = Trim(IIf(IsDBNull(row.Item("JMENO")), "", row.Item("JMENO")))
                    .Sidlo_firmy_cp = Trim(IIf(IsDBNull(row.Item("CP")), "", row.Item("CP")))
                    .Sidlo_firmy_ulice = Trim(IIf(IsDBNull(row.Item("ULICE")), "", row.Item("ULICE")))
                    .Sidlo_firmy_obec = Trim(IIf(IsDBNull(row.Item("MESTO")), "", row.Item("MESTO")))
                    .Sidlo_firmy_PSC = Trim(IIf(IsDBNull(row.Item("PSC")), "", row.Item("PSC")))
                    .ICO = Trim(IIf(IsDBNull(row.Item("ICO")), "", row.Item("ICO")))
                    .DICO = Trim(IIf(IsDBNull(row.Item("DIC")), "", row.Item("DIC")))
                    .Kontakt = Trim(IIf(IsDBNull(row.Item("TELEFON")), "", row.Item("TELEFON")))
                    .NavrhovanyTextFaktury = Trim(IIf(IsDBNull(row.Item("NAVRHOVANY_TEXT_FAKTURY")), "", row.Item("NAVRHOVANY_TEXT_FAKTURY")))
                    .Deleted = IIf(Trim(row.Item("DELETED")) = "*", True, False)
                Catch ex As Exception

                End Try

                .IsNew = False
                .IsEdit = False
            End With
            ' Each row replaces the previous result, so if several rows match, the last one is
            ' returned. Parent is never set here, so it has to be assigned before an Update that
            ' inserts or deletes.
            oItem = itemC
            itemC = Nothing
        Next
        Return oItem
    End Function


End Class
