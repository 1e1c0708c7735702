''' <summary>
''' Builds invoice objects from DB_faktura rows.
''' </summary>
Public Class FakturaEng
    ''' <summary>
    ''' Hands the whole DataSet to Vrat_seznam, so a failed read shows the message box and returns
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Function GetAll() As FakturaList
        Dim mDB As New DB_faktura
        Return Vrat_seznam(mDB.GetAll)
    End Function

    ''' <summary>
    ''' The year filter is left to DB_faktura.GetFakturaByYEAR, and the rows then go through the
    ''' same conversion as GetAll.
    ''' </summary>
    Public Function GetFakturaByYear(ByVal Rok As Integer) As FakturaList
        Dim mDB As New DB_faktura
        Return Vrat_seznam(mDB.GetFakturaByYEAR(Rok))
    End Function

    ''' <summary>
    ''' Returns an empty Faktura when no row has this id; Nothing only when the data layer returns
    ''' no DataSet.
    ''' </summary>
    Public Function GetFakturaByID(ByVal FakturaID As String) As Faktura
        Dim mDB As New DB_faktura
        Dim mDS As DataSet
        Dim mFaktura As Faktura = Nothing

        mDS = mDB.GetFakturaByID(FakturaID)

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else
            mFaktura = New Faktura
            ' Each current row replaces the previous object, so with several matches only the last
            ' row returned is kept; with none, the empty Faktura made just above is returned.
            For Each dr As DataRow In mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                mFaktura = Vrat_objekt(dr)
            Next
        End If

        Return mFaktura
    End Function

    ''' <summary>
    ''' Shared by both list getters, so callers get Nothing, not an empty list, whenever the data
    ''' layer returns no DataSet.
    ''' </summary>
    Private Function Vrat_seznam(ByVal mDS As DataSet) As FakturaList
        Dim mFakturaList As FakturaList = Nothing
        Dim mFaktura As Faktura

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else
            mFakturaList = New FakturaList
            For Each dr As DataRow In mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                mFaktura = Vrat_objekt(dr)
                mFaktura.Parent = mFakturaList
                mFakturaList.Add(mFaktura, False)
            Next
        End If

        Return mFakturaList
    End Function

    Private Function Vrat_objekt(ByVal dr As DataRow) As Faktura
        Dim mFaktura As New Faktura
        With mFaktura
            ' Text columns become "" when null and are trimmed otherwise; the numeric columns
            ' below become 0 when null.
            .ID = If(IsDBNull(dr("FAKTURA_ID")), "", Trim(dr("FAKTURA_ID")))
            .ZakaznikID = If(IsDBNull(dr("ZAKAZNIK_ID")), "", Trim(dr("ZAKAZNIK_ID")))
            .Firma = If(IsDBNull(dr("FIRMA")), "", Trim(dr("FIRMA")))
            ' Dates are assigned only when present, so a null date keeps whatever value a new
            ' Faktura starts with.
            If Not IsDBNull(dr("DATUM_VYSTAVENI")) Then .DatumVystaveni = dr("DATUM_VYSTAVENI")
            If Not IsDBNull(dr("DATUM_SPLATNOSTI")) Then .DatumSplatnosti = dr("DATUM_SPLATNOSTI")
            ' The Object from the row is converted to the property's type on assignment, so a
            ' value that cannot convert throws here.
            .FormaUhrady = If(IsDBNull(dr("FORMA_UHRADY")), 0, dr("FORMA_UHRADY"))
            .Stav = If(IsDBNull(dr("STAV")), 0, dr("STAV"))
            .Text = If(IsDBNull(dr("TEXT")), "", Trim(dr("TEXT")))
            .Cena = If(IsDBNull(dr("CENA")), 0, dr("CENA"))
            ' Set after all fields, so a loaded invoice starts as an unchanged stored row.
            .IsNew = False
            .IsEdit = False
        End With
        Return mFaktura
    End Function
End Class
