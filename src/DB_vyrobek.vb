' Reads and writes rows of the VYROBKY table in an embedded Firebird database. The write functions
' open the shared connection, run one command and close it again in a Finally block, so the
' connection is closed between calls. The read functions each build a new data adapter in the
' shared field and let Fill open and close the connection itself. They return results in a DataSet
' table named Vyrobky.
Imports FirebirdSql.Data.FirebirdClient
Public Class DB_vyrobek
    ''' <summary>
    ''' Holds the adapter of the most recent read; each read function replaces it.
    ''' </summary>
    Private oFbDataAdapter As FbDataAdapter
    ''' <summary>
    ''' The database file is looked up in the DB subfolder of the folder the executable started
    ''' from.
    ''' </summary>
    Private DB_filename As String = Application.StartupPath & "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' ServerType=1 with fbembed.dll runs the embedded server inside this process. With pooling
    ''' off, Close ends the physical connection.
    ''' </summary>
    Private oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" & DB_filename & ";User=SYSDBA;Password=PASSWORD_PLACEHOLDER;ServerType=1;")
    Public Function Update(ByRef mId As String, _
                          ByRef mRabat As Boolean, _
                          ByRef mNazev As String, _
                          ByRef mCenaStanov As Double, _
                          ByRef mCenaUnie As Double, _
                          ByRef mCenaPriv As Double, _
                          ByRef mCenaMaterial As Double) As Boolean

        Dim oFbCommand As New FbCommand()
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            ' RABAT gets a single space when mRabat is True and "*" when False. Prices go in as
            ' text after ToString, which may use a comma under the current culture; Replace turns
            ' 12,5 into 12.5 so the literal uses a dot.
            oFbCommand.CommandText = "update VYROBKY SET RABAT='" & IIf(mRabat, " ", "*") & _
                                   "', NAZEV=@NAZEV" & _
                                   ", CENA_STANOV='" & Replace(mCenaStanov.ToString(), ",", ".") & _
                                   "', CENA_UNIE='" & Replace(mCenaUnie.ToString(), ",", ".") & _
                                   "', CENA_PRIV='" & Replace(mCenaPriv.ToString(), ",", ".") & _
                                   "', CENA_MATERIAL='" & Replace(mCenaMaterial.ToString(), ",", ".") & _
                                   "' where VYROBEK_ID=@VYROBEK_ID"
            ' A Nothing name or ID is bound as an empty string rather than as a database null.
            oFbCommand.Parameters.AddWithValue("@NAZEV", If(mNazev, ""))
            oFbCommand.Parameters.AddWithValue("@VYROBEK_ID", If(mId, ""))
            oFbCommand.ExecuteNonQuery()
        Finally
            ' Any exception passes to the caller after the connection is closed; only a normal run
            ' reaches Return True.
            oFbConnection.Close()
        End Try
        Return True
    End Function
    Public Function Insert(ByRef mID As String, _
                         ByRef mRabat As Boolean, _
                         ByRef mNazev As String, _
                         ByRef mCenaStanov As Double, _
                         ByRef mCenaUnie As Double, _
                         ByRef mCenaPriv As Double, _
                         ByRef mCenaMaterial As Double) As Boolean

        Dim oFbCommand As New FbCommand()
        Dim oDataSet As New DataSet()
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            ' The ID goes through Double and back, so "007" is written as "7", and a non-numeric
            ' ID throws inside the Try. When mRabat is True, RABAT gets an empty string here
            ' rather than the single space used by Update.
            oFbCommand.CommandText = "insert into VYROBKY (VYROBEK_ID,RABAT,NAZEV,CENA_STANOV,CENA_UNIE,CENA_PRIV,CENA_MATERIAL) " & _
                                   "values ('" & CType(mID, Double).ToString & _
                                   "','" & IIf(mRabat, "", "*") & _
                                   "',@NAZEV" & _
                                   ",'" & Replace(mCenaStanov.ToString, ",", ".") & _
                                   "','" & Replace(mCenaUnie.ToString, ",", ".") & _
                                   "','" & Replace(mCenaPriv.ToString, ",", ".") & _
                                   "','" & Replace(mCenaMaterial.ToString, ",", ".") & _
                                   "')"
            oFbCommand.Parameters.AddWithValue("@NAZEV", If(mNazev, ""))
            oFbCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' Unlike Update and Delete, any failure here is reported as False instead of being
            ' thrown.
            Return False
        Finally
            oFbConnection.Close()
        End Try
    End Function
    Public Function Delete(ByRef mId As String) As Boolean
        Dim oFbCommand As New FbCommand()
        Try
            oFbCommand.Connection = oFbConnection
            oFbConnection.Open()
            oFbCommand.CommandText = "delete from VYROBKY where VYROBEK_ID=@VYROBEK_ID"
            oFbCommand.Parameters.AddWithValue("@VYROBEK_ID", If(mId, ""))
            oFbCommand.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function
    Public Function GetAll() As DataSet
        Dim oDataSet As New DataSet
        ' Rows come back sorted by VYROBEK_ID.
        oFbDataAdapter = New FbDataAdapter("select * from VYROBKY order by VYROBEK_ID", oFbConnection)
        ' Creating the named table first makes Fill load into "Vyrobky", the name callers use to
        ' read the rows.
        oDataSet.Tables.Add("Vyrobky")
        oFbDataAdapter.Fill(oDataSet, "Vyrobky")
        Return oDataSet
    End Function
    Public Function GetVyrobekByID(ByRef mID As String) As DataSet
        Dim oDataSet As New DataSet
        oFbDataAdapter = New FbDataAdapter("select * from VYROBKY where VYROBEK_ID=@VYROBEK_ID", oFbConnection)
        ' A Nothing ID is bound as an empty string, so the result is empty unless a row has an
        ' empty ID.
        oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@VYROBEK_ID", If(mID, ""))
        oDataSet.Tables.Add("Vyrobky")
        oFbDataAdapter.Fill(oDataSet, "Vyrobky")
        Return oDataSet
    End Function
    Public Function PocetVyrobku() As Long
        Dim oDataSet As New DataSet
        oFbDataAdapter = New FbDataAdapter("select * from VYROBKY", oFbConnection)
        oDataSet.Tables.Add("Vyrobky")
        oFbDataAdapter.Fill(oDataSet, "Vyrobky")
        ' The count comes from loading every row into memory; the Integer row count widens to
        ' Long.
        Return oDataSet.Tables("Vyrobky").Rows.Count
    End Function
End Class
