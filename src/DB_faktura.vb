' Manages invoices in the FAKTURY table and ties each new invoice number to the CISLO_FAKTURY
' counter in the SETTING table. Write methods open the connection, run one statement and close it
' in Finally, so exceptions reach the caller; read methods rely on FbDataAdapter.Fill to open and
' close the connection. Insert reads the counter, stores the incremented value back into SETTING,
' and then inserts the invoice under that number, in that order. Because the two writes use
' separate opens, a failed insert leaves the counter already advanced.
Imports FirebirdSql.Data.FirebirdClient
Public Class DB_faktura

    Dim oFbDataAdapter As FbDataAdapter
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Embedded server (ServerType=1 with fbembed.dll) with pooling off. All methods of the
    ''' instance share this one connection object.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")
    
    ''' <summary>
    ''' Only the date part of each date is stored, so any time of day passed in is dropped. The row
    ''' is chosen by FAKTURA_ID. An unknown ID updates nothing, but True is still returned, since
    ''' True only means no exception was thrown.
    ''' </summary>
    Public Function Update(ByRef mId As String, ByRef mZakaznik_kod As String, ByRef mFirma As String, _
                           ByRef mDatumVystaveni As Date, ByRef mDatumSplatnosti As Date, _
                           ByRef mFormaUhrady As Integer, ByRef mText As String, ByRef mStav As Integer, _
                           ByRef mCena As Double) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update FAKTURY SET DATUM_VYSTAVENI=@DatumVystaveni, " + _
            "DATUM_SPLATNOSTI=@DatumSplatnosti, " + _
            "ZAKAZNIK_ID=@ZakaznikId, " + _
            "FIRMA=@Firma, " + _
            "FORMA_UHRADY=@FormaUhrady, " + _
            "CENA=@Cena, " + _
            "TEXT=@Text, " + _
            "STAV=@Stav where FAKTURA_ID=@Id"
            command.Parameters.AddWithValue("@DatumVystaveni", mDatumVystaveni.Date)
            command.Parameters.AddWithValue("@DatumSplatnosti", mDatumSplatnosti.Date)
            command.Parameters.AddWithValue("@ZakaznikId", mZakaznik_kod)
            command.Parameters.AddWithValue("@Firma", mFirma)
            command.Parameters.AddWithValue("@FormaUhrady", mFormaUhrady)
            command.Parameters.AddWithValue("@Cena", mCena)
            command.Parameters.AddWithValue("@Text", mText)
            command.Parameters.AddWithValue("@Stav", mStav)
            command.Parameters.AddWithValue("@Id", mId)

            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the new invoice number converted to text.
    ''' </summary>
    Public Function Insert(ByRef mFaktura_ID As String, ByRef mZakaznik_kod As String, ByRef mFirma As String, _
                           ByRef mDatumVystaveni As Date, ByRef mDatumSplatnosti As Date, _
                           ByRef mFormaUhrady As Integer, ByRef mText As String, ByRef mStav As Integer, _
                           ByRef mCena As Double) As String
        Dim rows() As DataRow
        Dim newId As Long
        Dim command As New FbCommand()

        Dim dsItem As New DataSet()

        Me.oFbDataAdapter = New FbDataAdapter("select MAX(CISLO_FAKTURY) from SETTING", oFbConnection)
        dsItem.Tables.Add("Setting")
        oFbDataAdapter.Fill(dsItem, "Setting")

        ' MAX over SETTING returns one row, so newId is set once. A NULL counter starts numbering
        ' at 1; otherwise the stored value plus one is used. Example: CISLO_FAKTURY = 57 gives
        ' newId 58.
        rows = dsItem.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each row As DataRow In rows
            If row(0) Is DBNull.Value Then
                newId = 1
            Else
                newId = CInt(row(0)) + 1
            End If
        Next

        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            ' Without a WHERE clause the new number is written to every SETTING row. It is stored
            ' before the invoice insert, so the next call continues from it whatever happens to
            ' the insert.
            command.CommandText = "update SETTING SET CISLO_FAKTURY='" + newId.ToString + "'"
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        Try
            ' The command object is reused. The counter update used a literal and added no
            ' parameters, so the parameters added below are the only ones it carries.
            command.Connection = oFbConnection
            oFbConnection.Open()

            command.CommandText = "insert into FAKTURY (FAKTURA_ID,DATUM_VYSTAVENI,DATUM_SPLATNOSTI,ZAKAZNIK_ID,FIRMA,FORMA_UHRADY,TEXT,STAV,CENA) " + _
            "values (" + newId.ToString + "," + _
            "@DatumVystaveni," + _
            "@DatumSplatnosti," + _
            "@ZakaznikId," + _
            "@Firma," + _
            "@FormaUhrady," + _
            "@Text," + _
            "@Stav," + _
            "@Cena)"
            ' The dates are truncated with .Date, the same as in Update.
            command.Parameters.AddWithValue("@DatumVystaveni", mDatumVystaveni.Date)
            command.Parameters.AddWithValue("@DatumSplatnosti", mDatumSplatnosti.Date)
            command.Parameters.AddWithValue("@ZakaznikId", mZakaznik_kod)
            command.Parameters.AddWithValue("@Firma", mFirma)
            command.Parameters.AddWithValue("@FormaUhrady", mFormaUhrady)
            command.Parameters.AddWithValue("@Text", mText)
            command.Parameters.AddWithValue("@Stav", mStav)
            command.Parameters.AddWithValue("@Cena", mCena)

            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        Return newId
    End Function

    ''' <summary>
    ''' Deletes by FAKTURA_ID only. The SETTING counter is left as it is, so Insert keeps counting
    ''' from the counter, not from the rows that remain.
    ''' </summary>
    Public Function Delete(ByRef mId As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "delete from FAKTURY where FAKTURA_ID=@Id"
            command.Parameters.AddWithValue("@Id", mId)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function GetAll() As DataSet
        Dim dsItem As New DataSet()
        ' Newest first, because each Insert gives a higher FAKTURA_ID while the counter only
        ' grows.
        Me.oFbDataAdapter = New FbDataAdapter("select * from FAKTURY Order By FAKTURA_ID DESC", oFbConnection)
        dsItem.Tables.Add("Faktury")
        oFbDataAdapter.Fill(dsItem, "Faktury")

        Return dsItem
    End Function

    ''' <summary>
    ''' Returns an empty Faktury table when no invoice has this number.
    ''' </summary>
    Public Function GetFakturaByID(ByRef FakturaID As String) As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from FAKTURY where FAKTURA_ID=@FakturaID", oFbConnection)
        Me.oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@FakturaID", FakturaID)
        dsItem.Tables.Add("Faktury")
        oFbDataAdapter.Fill(dsItem, "Faktury")

        Return dsItem
    End Function

    Public Function GetFakturaByYEAR(ByRef Year As Integer) As DataSet
        Dim dsItem As New DataSet()
        ' Year is an Integer, so only its digits are placed in the SQL text. The quoted value is
        ' compared with the year extracted from DATUM_VYSTAVENI.
        Me.oFbDataAdapter = New FbDataAdapter("select * from FAKTURY where EXTRACT(YEAR FROM DATUM_VYSTAVENI)   ='" + Year.ToString() + "'", oFbConnection)
        dsItem.Tables.Add("Faktury")
        oFbDataAdapter.Fill(dsItem, "Faktury")

        Return dsItem
    End Function
End Class
