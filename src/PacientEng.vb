''' <summary>
''' Builds patient objects from DB_pacient rows.
''' </summary>
Public Class PacientEng
    ''' <summary>
    ''' Reads every patient, converts each current row with Vrat_objekt, links it to the list and
    ''' adds it; a Nothing DataSet shows the message box and returns Nothing.
    ''' </summary>
    Public Function GetPacientsAll() As PacientList

        Dim mDB As New DB_pacient
        Dim mDS As DataSet
        Dim mPacientList As PacientList = Nothing

        mDS = mDB.GetPacientsAll

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else
            mPacientList = New PacientList

            Dim dr As DataRow
            Dim mPacient As Pacient

            For Each dr In mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                mPacient = Vrat_objekt(dr)
                mPacient.Parent = mPacientList
                mPacientList.Add(mPacient, False)
            Next
        End If

        Return mPacientList

    End Function
    ''' <summary>
    ''' Returns an empty Pacient when no row has this RC; Nothing only when the data layer returns
    ''' no DataSet.
    ''' </summary>
    Public Function GetPacientByRC(ByVal RC As String) As Pacient

        Dim mDB As New DB_pacient
        Dim mDS As DataSet
        Dim mPacient As Pacient = Nothing

        mDS = mDB.GetPacientByRC(RC)

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else
            ' Starts from an empty Pacient, which a lookup with no rows returns; with several
            ' rows, each replaces the previous and the last one returned is kept.
            mPacient = New Pacient

            For Each dr As DataRow In mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                mPacient = Vrat_objekt(dr)
            Next
        End If

        Return mPacient

    End Function

    ''' <summary>
    ''' Shared by both getters. Every column is read as text, with null giving "" and other values
    ''' trimmed, so RC and PSC stay strings rather than numbers.
    ''' </summary>
    Private Function Vrat_objekt(ByVal dr As DataRow) As Pacient
        Dim mPacient As New Pacient
        With mPacient
            .RC = If(IsDBNull(dr("RC")), "", Trim(dr("RC")))
            .Prijmeni = If(IsDBNull(dr("PRIJMENI")), "", Trim(dr("PRIJMENI")))
            .Jmeno = If(IsDBNull(dr("JMENO")), "", Trim(dr("JMENO")))
            .CP = If(IsDBNull(dr("CP")), "", Trim(dr("CP")))
            .Ulice = If(IsDBNull(dr("ULICE")), "", Trim(dr("ULICE")))
            .Mesto = If(IsDBNull(dr("MESTO")), "", Trim(dr("MESTO")))
            .PSC = If(IsDBNull(dr("PSC")), "", Trim(dr("PSC")))
            ' The flags are cleared after the fields, so a loaded patient starts as an unchanged
            ' stored row.
            .IsNew = False
            .IsEdit = False
        End With
        Return mPacient
    End Function

End Class
