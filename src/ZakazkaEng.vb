''' <summary>
''' Builds lists of Zakazka order objects from DB_zakazka queries: all orders, the orders of one
''' invoice, the free orders of one company, and the orders of one year. Each public loader runs its
''' query. If the DataSet is Nothing, it shows a message box and returns Nothing, so callers must
''' check for Nothing. Otherwise every current row of the first table goes through Vrat_objekt, is
''' marked neither new nor edited, gets the new list as its Parent, and is added with False. An
''' empty table yields an empty list, not Nothing.
''' </summary>
Public Class ZakazkaEng

    Public Function GetAll() As ZakazkaList
        Dim _DB As New DB_zakazka
        Dim _dr As System.Data.DataRow
        Dim _radky As DataRow()
        Dim ds As System.Data.DataSet
        Dim Zakazky As ZakazkaList = Nothing
        Dim o As Zakazka

        ds = _DB.GetAll
        If ds Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If

        Zakazky = New ZakazkaList
        'naplnění objektu zakazka daty
        _radky = ds.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        ' Select with no filter, no sort and DataViewRowState.CurrentRows takes the rows in table
        ' order and leaves out any row marked deleted.
        For Each _dr In _radky
            o = Vrat_objekt(_dr)
            With o
                .IsNew = False
                .IsEdit = False
                ' Parent is set to the list the order is about to join, tying each loaded order to
                ' the collection that holds it.
                .Parent = Zakazky
            End With
            Zakazky.Add(o, False)
            o = Nothing
        Next
        Return Zakazky
    End Function

    ''' <summary>
    ''' Same mapping as GetAll, limited to the orders the data layer links to the given invoice ID.
    ''' Faktura.PolozkyFaktury calls this.
    ''' </summary>
    Public Function GetZakazkyByIDFaktury(ByRef IDFaktury As String) As ZakazkaList
        Dim _DB As New DB_zakazka
        Dim _dr As System.Data.DataRow
        Dim _radky As DataRow()
        Dim ds As System.Data.DataSet
        Dim Zakazky As ZakazkaList = Nothing
        Dim o As Zakazka

        ds = _DB.GetZakazkyByIDFaktury(IDFaktury)
        If ds Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If

        Zakazky = New ZakazkaList
        'naplnění objektu zakazka daty
        _radky = ds.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        For Each _dr In _radky
            o = Vrat_objekt(_dr)
            With o
                .IsNew = False
                .IsEdit = False
                .Parent = Zakazky
            End With
            Zakazky.Add(o, False)
            o = Nothing
        Next
        Return Zakazky
    End Function

    ''' <summary>
    ''' Same mapping, for the orders of the given company that the data layer returns as free.
    ''' </summary>
    Public Function GetVolneZakazkyByIDFirmy(ByRef IDFirmy As String) As ZakazkaList
        Dim _DB As New DB_zakazka
        Dim _dr As System.Data.DataRow
        Dim _radky As DataRow()
        Dim ds As System.Data.DataSet
        Dim Zakazky As ZakazkaList = Nothing
        Dim o As Zakazka

        ds = _DB.GetVolneZakazkyByIDFirmy(IDFirmy)
        If ds Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If

        Zakazky = New ZakazkaList
        'naplnění objektu zakazka daty
        _radky = ds.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        For Each _dr In _radky
            o = Vrat_objekt(_dr)
            With o
                .IsNew = False
                .IsEdit = False
                .Parent = Zakazky
            End With
            Zakazky.Add(o, False)
            o = Nothing
        Next
        Return Zakazky
    End Function
    ''' <summary>
    ''' Same mapping, for the orders the data layer selects by the year passed as text.
    ''' </summary>
    Public Function GetZakazkaByYear(ByRef Rok As String) As ZakazkaList
        Dim _DB As New DB_zakazka
        Dim _dr As System.Data.DataRow
        Dim _radky As DataRow()
        Dim ds As System.Data.DataSet
        Dim Zakazky As ZakazkaList = Nothing
        Dim o As Zakazka

        ds = _DB.GetZakazkaByYEAR(Rok)
        If ds Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Return Nothing
        End If

        Zakazky = New ZakazkaList
        'naplnění objektu zakazka daty
        _radky = ds.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        For Each _dr In _radky
            o = Vrat_objekt(_dr)
            With o
                .IsNew = False
                .IsEdit = False
                .Parent = Zakazky
            End With
            Zakazky.Add(o, False)
            o = Nothing
        Next
        Return Zakazky
    End Function
    ''' <summary>
    ''' Copies one DataRow's columns into a new Zakazka, trimming each value after converting it to
    ''' text.
    ''' </summary>
    Private Function Vrat_objekt(ByRef Radek As System.Data.DataRow) As Zakazka
        Dim Zakazka As New Zakazka

        With Zakazka
            Try
                ' Each column sits in its own Try. A missing column or a value that fails to
                ' convert leaves only that property at the value the new Zakazka starts with, and
                ' the other columns still load.
                .ID = IIf(IsDBNull(Radek("ZAKAZKA_ID")), "", Trim(CStr(Radek("ZAKAZKA_ID"))))
            Catch ex As Exception

            End Try
            Try
                .FakturaID = IIf(IsDBNull(Radek("FAKTURA_ID")), "", Trim(CStr(Radek("FAKTURA_ID"))))
            Catch ex As Exception

            End Try
            Try
                .Firma = IIf(IsDBNull(Radek("Firma")), "", Trim(CStr(Radek("Firma"))))
            Catch ex As Exception

            End Try
            Try
                .DatumZadani = IIf(IsDBNull(Radek("DATUM_ZADANI")), "", Trim(CStr(Radek("DATUM_ZADANI"))))
            Catch ex As Exception

            End Try
            Try
                .DatumDokonceni = IIf(IsDBNull(Radek("DATUM_DOKONCENI")), "", Trim(CStr(Radek("DATUM_DOKONCENI"))))
            Catch ex As Exception

            End Try
            Try
                .ZakaznikID = IIf(IsDBNull(Radek("ZAKAZNIK_ID")), "", Trim(CStr(Radek("ZAKAZNIK_ID"))))
            Catch ex As Exception

            End Try
            Try
                .PacientRC = IIf(IsDBNull(Radek("PACIENT_RC")), "", Trim(CStr(Radek("PACIENT_RC"))))
            Catch ex As Exception

            End Try
            Try
                .TechnikID = IIf(IsDBNull(Radek("TECHNIK_ID")), "", Trim(CStr(Radek("TECHNIK_ID"))))
            Catch ex As Exception

            End Try
            Try
                .TechnikJmeno = IIf(Radek("TECHNIK_JMENO") Is DBNull.Value, "", Trim(CStr(Radek("TECHNIK_JMENO"))))
            Catch ex As Exception
                ' Only TechnikJmeno gets an explicit empty string when its read fails. The other
                ' properties keep their initial values.
                .TechnikJmeno = ""
            End Try
            Try
                .PacientJmeno = IIf(IsDBNull(Radek("PACIENT_JMENO")), "", Trim(CStr(Radek("PACIENT_JMENO"))))
            Catch ex As Exception

            End Try
            Try
                .Stav = IIf(IsDBNull(Radek("STAV")), "", Trim(CStr(Radek("STAV"))))
            Catch ex As Exception

            End Try
            Try
                .Cena = IIf(IsDBNull(Radek("CENA")), "", Trim(CStr(Radek("CENA"))))
            Catch ex As Exception

            End Try
            ' The object is returned marked as neither new nor edited, matching a row that already
            ' exists in the database.
            .IsNew = False
            .IsEdit = False
        End With
        Return Zakazka

    End Function

End Class
