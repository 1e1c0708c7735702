Imports FirebirdSql.Data.FirebirdClient
''' <summary>
''' Data access for the ZAKAZNICI customer table. Customer codes are stored as four-digit,
''' zero-padded text.
''' </summary>
Public Class DB_companies
    ''' <summary>
    ''' Each query method replaces this adapter with a new one before filling, so the field only
    ''' holds the adapter of the most recent query.
    ''' </summary>
    Private oFbDataAdapter As FbDataAdapter
    ''' <summary>
    ''' The database file sits in the DB folder under the application's startup directory.
    ''' </summary>
    Private DB_filename As String = Application.StartupPath & "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Every method shares this one connection, which uses the fbembed client library with pooling
    ''' off. Update, Insert and Delete open and close it explicitly. The adapter Fill calls open it
    ''' themselves while it is closed and close it again afterwards.
    ''' </summary>
    Private oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" & DB_filename & ";User=SYSDBA;Password=PASSWORD_PLACEHOLDER;ServerType=1;")
    ''' <summary>
    ''' Overwrites every field of the row whose code equals mId and sets or clears the soft-delete
    ''' mark. Unlike Delete, mId is not padded, so it must already be in four-digit form: "42" finds
    ''' no row, while "0042" does. The ByRef arguments are only read.
    ''' </summary>
    Public Function Update(ByRef mId As String, _
                           ByRef mFirma As String, _
                           ByRef mJmeno As String, _
                           ByRef mPrijmeni As String, _
                           ByRef mUlice As String, _
                           ByRef mCP As String, _
                           ByRef mMesto As String, _
                           ByRef mPSC As String, _
                           ByRef mICO As String, _
                           ByRef mDIC As String, _
                           ByRef mNavrhovanyTextFaktury As String, _
                           ByRef mTelefon As String, _
                           ByRef mDeleted As Boolean) As Boolean
        ' A new command is built on each call, so parameters never carry over between calls.
        Dim oFbCommand As New FbCommand()
        Try
            oFbCommand.Connection = oFbConnection
            ' The connection is opened inside Try, so Finally closes it even when the statement
            ' throws. The exception still reaches the caller.
            oFbConnection.Open()
            ' Text values go through parameters, and a null string is stored as an empty string. A
            ' DELETED value of "*" marks a soft-deleted customer, and an empty value undoes it.
            oFbCommand.CommandText = "update ZAKAZNICI SET FIRMA=@FIRMA" & _
                                     ", JMENO=@JMENO" & _
                                     ", PRIJMENI=@PRIJMENI" & _
                                     ", ULICE=@ULICE" & _
                                     ", CP=@CP" & _
                                     ", MESTO=@MESTO" & _
                                     ", PSC=@PSC" & _
                                     ", ICO=@ICO" & _
                                     ", DIC=@DIC" & _
                                     ", TELEFON=@TELEFON" & _
                                     ", NAVRHOVANY_TEXT_FAKTURY=@NAVRHOVANY_TEXT_FAKTURY" & _
                                     ", DELETED='" & IIf(mDeleted, "*", "") & _
                                     "' where ZAKAZNIK_KOD=@ZAKAZNIK_KOD"
            oFbCommand.Parameters.AddWithValue("@FIRMA", If(mFirma, ""))
            oFbCommand.Parameters.AddWithValue("@JMENO", If(mJmeno, ""))
            oFbCommand.Parameters.AddWithValue("@PRIJMENI", If(mPrijmeni, ""))
            oFbCommand.Parameters.AddWithValue("@ULICE", If(mUlice, ""))
            oFbCommand.Parameters.AddWithValue("@CP", If(mCP, ""))
            oFbCommand.Parameters.AddWithValue("@MESTO", If(mMesto, ""))
            oFbCommand.Parameters.AddWithValue("@PSC", If(mPSC, ""))
            oFbCommand.Parameters.AddWithValue("@ICO", If(mICO, ""))
            oFbCommand.Parameters.AddWithValue("@DIC", If(mDIC, ""))
            oFbCommand.Parameters.AddWithValue("@TELEFON", If(mTelefon, ""))
            oFbCommand.Parameters.AddWithValue("@NAVRHOVANY_TEXT_FAKTURY", If(mNavrhovanyTextFaktury, ""))
            oFbCommand.Parameters.AddWithValue("@ZAKAZNIK_KOD", If(mId, ""))
            ' A code that matches no row updates nothing and raises no error.
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        ' True only means no exception was thrown, not that a row was changed.
        Return True
    End Function
    ''' <summary>
    ''' Works in two phases: it reads the highest code, then inserts a row with the next code. It
    ''' returns that code as padded text, or "-1" if reading the maximum failed.
    ''' </summary>
    Public Function Insert(ByRef mFirma As String, _
                           ByRef mJmeno As String, _
                           ByRef mPrijmeni As String, _
                           ByRef mUlice As String, _
                           ByRef mCP As String, _
                           ByRef mMesto As String, _
                           ByRef mPSC As String, _
                           ByRef mICO As String, _
                           ByRef mDIC As String, _
                           ByRef mNavrhovanyTextFaktury As String, _
                           ByRef mTelefon As String) As String
        ' NewCode is a Long, so its default is 0 until the maximum row sets it.
        Dim NewCode As Long
        Dim oFbCommand As New FbCommand()
        Dim oDataSet As New DataSet()
        Try
            ' The next code is the current maximum plus one. For example, '0041' gives 42, which
            ' is stored as '0042'. Zero padding keeps text order equal to number order up to 9999.
            oFbDataAdapter = New FbDataAdapter("select MAX(ZAKAZNIK_KOD) from ZAKAZNICI", oFbConnection)
            oDataSet.Tables.Add("Zakaznici")
            ' The connection is closed at this point, so Fill opens it for the read and closes it
            ' again before the insert phase reopens it.
            oFbDataAdapter.Fill(oDataSet, "Zakaznici")
            ' Passing Nothing as both the filter and the sort returns every current row. The MAX
            ' query yields exactly one row, so the loop body runs once.
            Dim rows As DataRow() = oDataSet.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
            Dim row As DataRow
            For Each row In rows
                ' MAX is NULL on an empty table, and numbering starts at 1.
                If row(0) Is DBNull.Value Then NewCode = 1 Else NewCode = row(0) + 1
            Next
        Catch ex As Exception
            ' A failure while reading the maximum fails the insert with a negative value.
            Return "-1"
        End Try
        ' Errors in this second phase are not caught here. They propagate to the caller after
        ' Finally closes the connection.
        Try
            oFbCommand.Connection = oFbConnection
            ' The maximum was read on a separate open of the connection, before this insert runs.
            oFbConnection.Open()
            ' The code is padded to four digits, and returned so.
            oFbCommand.CommandText = "insert into ZAKAZNICI (ZAKAZNIK_KOD,FIRMA,JMENO,PRIJMENI,ULICE,CP,MESTO,PSC,ICO,DIC,TELEFON,NAVRHOVANY_TEXT_FAKTURY) " & _
                                   "values ('" & NewCode.ToString().PadLeft(4, "0"c) & _
                                   "',@FIRMA" & _
                                   ",@JMENO" & _
                                   ",@PRIJMENI" & _
                                   ",@ULICE" & _
                                   ",@CP" & _
                                   ",@MESTO" & _
                                   ",@PSC" & _
                                   ",@ICO" & _
                                   ",@DIC" & _
                                   ",@TELEFON" & _
                                   ",@NAVRHOVANY_TEXT_FAKTURY" & _
                                   ")"
            oFbCommand.Parameters.AddWithValue("@FIRMA", If(mFirma, ""))
            oFbCommand.Parameters.AddWithValue("@JMENO", If(mJmeno, ""))
            oFbCommand.Parameters.AddWithValue("@PRIJMENI", If(mPrijmeni, ""))
            oFbCommand.Parameters.AddWithValue("@ULICE", If(mUlice, ""))
            oFbCommand.Parameters.AddWithValue("@CP", If(mCP, ""))
            oFbCommand.Parameters.AddWithValue("@MESTO", If(mMesto, ""))
            oFbCommand.Parameters.AddWithValue("@PSC", If(mPSC, ""))
            oFbCommand.Parameters.AddWithValue("@ICO", If(mICO, ""))
            oFbCommand.Parameters.AddWithValue("@DIC", If(mDIC, ""))
            oFbCommand.Parameters.AddWithValue("@TELEFON", If(mTelefon, ""))
            oFbCommand.Parameters.AddWithValue("@NAVRHOVANY_TEXT_FAKTURY", If(mNavrhovanyTextFaktury, ""))
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        ' The same padded text that was written is returned, for example NewCode 7 gives "0007".
        ' From 10000 on, PadLeft leaves five digits unchanged.
        Return NewCode.ToString().PadLeft(4, "0"c)
    End Function
    ''' <summary>
    ''' Removes the row outright, unlike the soft-delete mark set through Update. It returns True
    ''' whenever no exception occurs, even if no row matched.
    ''' </summary>
    Public Function Delete(ByRef mId As String) As Boolean
        Dim oFbCommand As New FbCommand()
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            oFbCommand.CommandText = "delete from ZAKAZNICI where ZAKAZNIK_KOD=@ZAKAZNIK_KOD"
            ' mId must not be Nothing here, since it is padded before use. "42" matches '0042'.
            oFbCommand.Parameters.AddWithValue("@ZAKAZNIK_KOD", mId.PadLeft(4, "0"c))
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns a DataSet whose single table, named Zakaznici, holds the customer rows. By default
    ''' soft-deleted customers are hidden.
    ''' </summary>
    Public Function GetZakazniciAll(Optional ByVal WithoutDeleted As Boolean = True) As DataSet
        Dim oDataSet As New DataSet()
        If WithoutDeleted Then
            ' Rows whose DELETED is NULL compare as unknown under NOT, so they are left out along
            ' with the "*" rows.
            oFbDataAdapter = New FbDataAdapter("select * from ZAKAZNICI where not DELETED='*'", oFbConnection)
        Else
            ' Every row is returned, including those marked "*" and those whose DELETED is NULL.
            oFbDataAdapter = New FbDataAdapter("select * from ZAKAZNICI", oFbConnection)
        End If

        ' The table is created under the same name Fill is given, so Fill loads the rows into this
        ' table.
        oDataSet.Tables.Add("Zakaznici")
        oFbDataAdapter.Fill(oDataSet, "Zakaznici")
        Return oDataSet
    End Function
    ''' <summary>
    ''' The ID is matched as given, so the caller must pass the four-digit form. Nothing becomes an
    ''' empty string, and an unknown code yields an empty table rather than an error.
    ''' </summary>
    Public Function GetZakaznikByID(ByVal ID As String) As DataSet
        Dim oDataSet As New DataSet()
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZNICI where ZAKAZNIK_KOD=@ZAKAZNIK_KOD", oFbConnection)
        oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@ZAKAZNIK_KOD", If(ID, ""))
        oDataSet.Tables.Add("Zakaznici")
        oFbDataAdapter.Fill(oDataSet, "Zakaznici")
        Return oDataSet
    End Function
    ''' <summary>
    ''' The count includes soft-deleted customers.
    ''' </summary>
    Public Function PocetOdberatelu() As Long
        ' The count is obtained by loading every row into a DataSet and counting the rows on the
        ' client side.
        Dim oDataSet As New DataSet()
        oFbDataAdapter = New FbDataAdapter("select * from ZAKAZNICI ", oFbConnection)
        oDataSet.Tables.Add("Odberatele")
        oFbDataAdapter.Fill(oDataSet, "Odberatele")
        Return oDataSet.Tables("Odberatele").Rows.Count
    End Function
End Class
