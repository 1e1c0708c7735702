' Data access for the ZAKAZKY table in an embedded Firebird database file under the application's
' DB folder. Each write method opens the shared connection, runs one parameterized command and
' closes the connection in Finally, so a database exception still leaves it closed before reaching
' the caller. The read methods fill a new DataSet through a data adapter, which opens and closes
' the connection itself. Insert draws its new ZAKAZKA_ID from the counter in SETTING. FAKTURA_ID
' is set by PridatDoFaktury and cleared to NULL by VyjmoutZFaktury, and GetVolneZakazkyByIDFirmy
' returns only rows where it is NULL.
Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Public Class DB_zakazka
    ''' <summary>
    ''' Reassigned by every read method and by Insert, so it holds only the adapter of the most
    ''' recent query.
    ''' </summary>
    Private oFbDataAdapter As FbDataAdapter
    ''' <summary>
    ''' Built from the executable's folder, so the database file moves with the application.
    ''' </summary>
    Private DB_filename As String = Application.StartupPath & "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' One connection per instance, shared by every method; with pooling off each Open and Close is
    ''' a real attach and detach. Calls on one instance must not overlap, because Open on a
    ''' connection that is already open throws.
    ''' </summary>
    Private oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" & DB_filename & ";User=SYSDBA;Password=<password>;ServerType=1;")


    Public Function Update(ByRef mId As String, ByRef mZakaznik_kod As String, ByRef mFirma As String, ByRef mPacient_RC As String, ByRef mPacient_Jmeno As String, ByRef mTechnik_ID As String, ByRef mTechnik_Jmeno As String, ByRef mDatumZadani As DateTime, ByRef mDatumDokonceni As DateTime, ByRef mStav As Integer, ByRef mCena As Double) As Boolean
        Dim oFbCommand As New FbCommand
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            oFbCommand.CommandText = "update ZAKAZKY SET " & _
            "DATUM_ZADANI=@DatumZadani" & _
            ", DATUM_DOKONCENI=@DatumDokonceni" & _
            ", ZAKAZNIK_ID=@ZakaznikID" & _
            ", FIRMA=@Firma" & _
            ", PACIENT_RC=@PacientRC" & _
            ", PACIENT_JMENO=@PacientJmeno" & _
            ", TECHNIK_ID=@TechnikID" & _
            ", TECHNIK_JMENO=@TechnikJmeno" & _
            ", CENA=@Cena" & _
            ", STAV=@Stav where ZAKAZKA_ID=@Id"
            oFbCommand.Parameters.AddWithValue("@DatumZadani", mDatumZadani.Date)
            oFbCommand.Parameters.AddWithValue("@DatumDokonceni", mDatumDokonceni.Date)
            oFbCommand.Parameters.AddWithValue("@ZakaznikID", mZakaznik_kod)
            oFbCommand.Parameters.AddWithValue("@Firma", mFirma)
            oFbCommand.Parameters.AddWithValue("@PacientRC", mPacient_RC)
            oFbCommand.Parameters.AddWithValue("@PacientJmeno", mPacient_Jmeno)
            oFbCommand.Parameters.AddWithValue("@TechnikID", mTechnik_ID)
            oFbCommand.Parameters.AddWithValue("@TechnikJmeno", mTechnik_Jmeno)
            oFbCommand.Parameters.AddWithValue("@Cena", mCena)
            oFbCommand.Parameters.AddWithValue("@Stav", mStav)
            oFbCommand.Parameters.AddWithValue("@Id", mId)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Declared without a return type, so the True below comes back as Object.
    ''' </summary>
    Public Function VyjmoutZFaktury(ByRef mId As String)
        Dim oFbCommand As New FbCommand
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            ' Setting FAKTURA_ID to NULL makes the row show up again in GetVolneZakazkyByIDFirmy
            ' for its ZAKAZNIK_ID.
            oFbCommand.CommandText = "update ZAKAZKY SET FAKTURA_ID = null where ZAKAZKA_ID=@Id"
            oFbCommand.Parameters.AddWithValue("@Id", mId)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Links one row to the given FAKTURA_ID; GetZakazkyByIDFaktury reads the rows back by that
    ''' value.
    ''' </summary>
    Public Function PridatDoFaktury(ByRef mId As String, ByRef mFakturaID As String)
        Dim oFbCommand As New FbCommand
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            oFbCommand.CommandText = "update ZAKAZKY SET FAKTURA_ID=@FakturaID where ZAKAZKA_ID=@Id"
            oFbCommand.Parameters.AddWithValue("@FakturaID", mFakturaID.ToString)
            oFbCommand.Parameters.AddWithValue("@Id", mId)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads the highest counter in SETTING, adds one, writes that back to SETTING, and then
    ''' inserts the new row with that number as ZAKAZKA_ID. The counter is stored before the insert,
    ''' so a failed insert still uses up the number.
    ''' </summary>
    Public Function Insert(ByRef mZakaznik_kod As String, ByRef mFirma As String, ByRef mPacient_RC As String, ByRef mPacient_Jmeno As String, ByRef mTechnik_ID As String, ByRef mTechnik_Jmeno As String, ByRef mDatumZadani As DateTime, ByRef mDatumDokonceni As DateTime, ByRef mStav As Integer, ByRef mCena As Double) As String
        Dim lngNewNum As Long
        Dim oFbCommand As New FbCommand
        Dim mDataSet As New DataSet
        ' MAX without GROUP BY always yields exactly one row, so the loop below runs once.
        oFbDataAdapter = New FbDataAdapter("select MAX(CISLO_STITKU) from SETTING", oFbConnection)
        mDataSet.Tables.Add("Setting")
        oFbDataAdapter.Fill(mDataSet, "Setting")
        Dim oRowColl() As DataRow = mDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        Dim oRow As DataRow
        For Each oRow In oRowColl
            ' A NULL maximum, as with an empty SETTING table, starts numbering at 1; otherwise a
            ' stored 41 gives 42.
            If oRow(0) Is DBNull.Value Then
                lngNewNum = 1
            Else
                lngNewNum = CInt(oRow(0)) + 1
            End If
        Next
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            ' With no WHERE clause, every row of SETTING gets the new number, which is bound as
            ' text.
            oFbCommand.CommandText = "update SETTING SET CISLO_STITKU=@CisloStitku"
            oFbCommand.Parameters.AddWithValue("@CisloStitku", lngNewNum.ToString)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            ' The same command object is reused, so the @CisloStitku parameter from the counter
            ' update must be cleared before the insert parameters are added.
            oFbCommand.Parameters.Clear()
            oFbCommand.CommandText = "insert into ZAKAZKY (ZAKAZKA_ID,DATUM_ZADANI,DATUM_DOKONCENI,ZAKAZNIK_ID,FIRMA,PACIENT_RC,PACIENT_JMENO,TECHNIK_ID,TECHNIK_JMENO,STAV,CENA) values (" & _
             "@Id," & _
              "@DatumZadani," & _
              "@DatumDokonceni," & _
               "@ZakaznikID," & _
               "@Firma," & _
                "@PacientRC," & _
                "@PacientJmeno," & _
                "@TechnikID," & _
                "@TechnikJmeno," & _
            "@Stav,@Cena)"
            ' The new key is bound as a Long, while the other methods bind ZAKAZKA_ID from a
            ' String.
            oFbCommand.Parameters.AddWithValue("@Id", lngNewNum)
            oFbCommand.Parameters.AddWithValue("@DatumZadani", mDatumZadani.Date)
            oFbCommand.Parameters.AddWithValue("@DatumDokonceni", mDatumDokonceni.Date)
            oFbCommand.Parameters.AddWithValue("@ZakaznikID", mZakaznik_kod)
            oFbCommand.Parameters.AddWithValue("@Firma", mFirma)
            oFbCommand.Parameters.AddWithValue("@PacientRC", mPacient_RC)
            oFbCommand.Parameters.AddWithValue("@PacientJmeno", mPacient_Jmeno)
            oFbCommand.Parameters.AddWithValue("@TechnikID", mTechnik_ID)
            oFbCommand.Parameters.AddWithValue("@TechnikJmeno", mTechnik_Jmeno)
            oFbCommand.Parameters.AddWithValue("@Stav", mStav)
            oFbCommand.Parameters.AddWithValue("@Cena", mCena)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        ' The Long is converted to the String return type, so a new number 42 comes back as "42".
        Return lngNewNum
    End Function

    ''' <summary>
    ''' Returns True whenever the command completes, even when no row had that ZAKAZKA_ID.
    ''' </summary>
    Public Function Delete(ByRef mId As String) As Boolean
        Dim oFbCommand As New FbCommand
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            oFbCommand.CommandText = "delete from ZAKAZKY where ZAKAZKA_ID=@Id"
            oFbCommand.Parameters.AddWithValue("@Id", mId)
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function GetAll() As System.Data.DataSet
        Dim mDataSet As New DataSet
        ' Sorted by ZAKAZKA_ID descending, so the highest number, which is the one Insert assigned
        ' last, comes first.
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZKY Order By ZAKAZKA_ID DESC", oFbConnection)
        mDataSet.Tables.Add("Zakazky")
        oFbDataAdapter.Fill(mDataSet, "Zakazky")
        Return mDataSet
    End Function

    ''' <summary>
    ''' IDFaktury is untyped and goes to the parameter as it was passed.
    ''' </summary>
    Public Function GetZakazkyByIDFaktury(ByVal IDFaktury) As System.Data.DataSet
        Dim mDataSet As New DataSet
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZKY where FAKTURA_ID=@FakturaID", oFbConnection)
        oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@FakturaID", IDFaktury)
        mDataSet.Tables.Add("ZAKAZKY")
        oFbDataAdapter.Fill(mDataSet, "ZAKAZKY")
        Return mDataSet
    End Function

    Public Function GetVolneZakazkyByIDFirmy(ByVal IDFirmy) As System.Data.DataSet
        Dim mDataSet As New DataSet
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZKY where ZAKAZNIK_ID=@ZakaznikID AND FAKTURA_ID is null", oFbConnection)
        oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@ZakaznikID", IDFirmy)
        mDataSet.Tables.Add("ZAKAZKY")
        oFbDataAdapter.Fill(mDataSet, "ZAKAZKY")
        Return mDataSet
    End Function

    Public Function GetZakazkaByYEAR(ByRef Year As Integer) As System.Data.DataSet
        Dim mDataSet As New DataSet
        ' Matches on the year part of DATUM_ZADANI alone, so every row entered in that calendar
        ' year is returned.
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZKY where EXTRACT(YEAR FROM DATUM_ZADANI) =@Year", oFbConnection)
        oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@Year", Year)
        mDataSet.Tables.Add("ZAKAZKY")
        oFbDataAdapter.Fill(mDataSet, "ZAKAZKY")
        Return mDataSet
    End Function

End Class
