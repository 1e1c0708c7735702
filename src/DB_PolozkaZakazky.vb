' Reads and writes rows of the POLOZKY_ZAKAZKY table in the LABORATOR.GDB Firebird database, which
' sits in the DB folder beside the executable. Each write method opens the shared connection, runs
' one parameterised statement and closes the connection in a Finally block, so the connection is
' closed between calls and any database exception reaches the caller. The read methods give the
' connection to an FbDataAdapter, whose Fill opens and closes it itself when it is closed. Insert
' derives the new ID from the current maximum before writing and returns that same ID.
Imports FirebirdSql.Data.FirebirdClient
Public Class DB_PolozkaZakazky

    Dim oFbDataAdapter As FbDataAdapter
    ''' <summary>
    ''' The path is built when the instance is created, so the database file must exist under DB in
    ''' the application's startup folder.
    ''' </summary>
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' ServerType=1 selects the embedded Firebird server loaded from fbembed.dll, and pooling is
    ''' off, so each Close releases the physical connection. Every method of an instance reuses this
    ''' one connection object, so calls on the same instance must not overlap.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")

    ''' <summary>
    ''' Overwrites every data column of the row whose ID equals mId; the ByRef arguments are only
    ''' read, never reassigned. True is returned only after ExecuteNonQuery succeeds, because a
    ''' failure throws past the Return. An ID that matches no row updates nothing and still returns
    ''' True.
    ''' </summary>
    Public Function Update(ByRef mId As String, ByRef mZakazka_ID As String, ByRef mVyrobek_ID As String, _
                           ByRef mNazev_vyrobku As String, ByRef mCenaMJ As Double, ByRef mPocetMJ As Double, _
                           ByRef mDescription As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update POLOZKY_ZAKAZKY SET " + _
            "ZAKAZKA_ID=@ZakazkaId, " + _
            "VYROBEK_ID=@VyrobekId, " + _
            "NAZEV_VYROBKU=@NazevVyrobku, " + _
            "CENA_MJ=@CenaMJ, " + _
            "POCET_MJ=@PocetMJ, " + _
            "DESCRIPTION=@Description " + _
            "where ID=@Id"
            command.Parameters.AddWithValue("@ZakazkaId", mZakazka_ID)
            command.Parameters.AddWithValue("@VyrobekId", mVyrobek_ID)
            command.Parameters.AddWithValue("@NazevVyrobku", mNazev_vyrobku)
            command.Parameters.AddWithValue("@CenaMJ", mCenaMJ)
            command.Parameters.AddWithValue("@PocetMJ", mPocetMJ)
            command.Parameters.AddWithValue("@Description", mDescription)
            command.Parameters.AddWithValue("@Id", mId)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the new row's ID as text, so 42 is returned as "42".
    ''' </summary>
    Public Function Insert(ByRef mZakazka_ID As String, ByRef mVyrobek_ID As String, _
                           ByRef mNazev_vyrobku As String, ByRef mCenaMJ As Double, ByRef mPocetMJ As Double, _
                           ByRef mDescription As String) As String
        Dim rows() As DataRow

        Dim command As New FbCommand()
        Dim newId As Long

        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select MAX(ID) from POLOZKY_ZAKAZKY", oFbConnection)
        dsItem.Tables.Add("POLOZKY_ZAKAZKY")
        Me.oFbDataAdapter.Fill(dsItem, "POLOZKY_ZAKAZKY")

        ' MAX over the table yields exactly one row, so the loop body runs once. On an empty table
        ' that value is NULL, which IsNumeric rejects, so the first item gets ID 1. Example:
        ' MAX(ID) = 41 gives newId = 42.
        rows = dsItem.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each row As DataRow In rows
            If IsNumeric(row(0)) Then
                newId = CLng(row(0) + 1)
            Else
                newId = 1
            End If

        Next

        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            ' The computed ID is written into the SQL text as a quoted literal, while the caller's
            ' values go in through parameters.
            command.CommandText = "insert into POLOZKY_ZAKAZKY (ID,ZAKAZKA_ID,VYROBEK_ID,CENA_MJ,POCET_MJ,DESCRIPTION,NAZEV_VYROBKU) " + _
                                  "values ('" + newId.ToString + "'," + _
                                  "@ZakazkaId," + _
                                  "@VyrobekId," + _
                                  "@CenaMJ," + _
                                  "@PocetMJ," + _
                                  "@Description," + _
                                  "@NazevVyrobku)"
            command.Parameters.AddWithValue("@ZakazkaId", mZakazka_ID)
            command.Parameters.AddWithValue("@VyrobekId", mVyrobek_ID)
            command.Parameters.AddWithValue("@CenaMJ", mCenaMJ)
            command.Parameters.AddWithValue("@PocetMJ", mPocetMJ)
            command.Parameters.AddWithValue("@Description", mDescription)
            command.Parameters.AddWithValue("@NazevVyrobku", mNazev_vyrobku)
            command.ExecuteNonQuery()

        Finally
            oFbConnection.Close()
        End Try

        Return newId
    End Function

    ''' <summary>
    ''' Removes the row with this ID; an unknown ID deletes nothing and still returns True.
    ''' </summary>
    Public Function Delete(ByRef mId As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "delete from POLOZKY_ZAKAZKY where ID=@Id"
            command.Parameters.AddWithValue("@Id", mId)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns a DataSet with one table named POLOZKY_ZAKAZKY holding every row. The new adapter
    ''' replaces whatever oFbDataAdapter held before.
    ''' </summary>
    Public Function GetPolozkyZakazkyAll() As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from POLOZKY_ZAKAZKY", oFbConnection)
        dsItem.Tables.Add("POLOZKY_ZAKAZKY")
        oFbDataAdapter.Fill(dsItem, "POLOZKY_ZAKAZKY")

        Return dsItem
    End Function

    ''' <summary>
    ''' IDZakazky has no declared type, so whatever value the caller passes goes to the parameter
    ''' unchanged. An order with no items gives an empty table, not Nothing.
    ''' </summary>
    Public Function GetPolozkyZakazkyByIDZakazky(ByVal IDZakazky) As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from POLOZKY_ZAKAZKY where ZAKAZKA_ID=@ZakazkaId", oFbConnection)
        Me.oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@ZakazkaId", IDZakazky)
        dsItem.Tables.Add("POLOZKY_ZAKAZKY")
        oFbDataAdapter.Fill(dsItem, "POLOZKY_ZAKAZKY")

        Return dsItem
    End Function
End Class
