' Reads and writes the application settings kept in the SETTING table: company identity, address,
' bank details, invoice intro text, and the invoice and label counters. GetSetting returns the
' whole table, and Update writes all fields at once. A caller changing one field must therefore
' pass the current values of the others, or they are overwritten. CISLO_FAKTURY is also read and
' advanced by DB_faktura.Insert, so the value written here sets the next invoice number.
Imports FirebirdSql.Data.FirebirdClient

Public Class DB_setting
    Dim oFbDataAdapter As FbDataAdapter
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Embedded Firebird through fbembed.dll with pooling off, one connection per instance.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so these values are written to every SETTING row. True only
    ''' means no exception was thrown.
    ''' </summary>
    Public Function Update(ByRef mICO As String, ByRef mDICO As String, ByRef mNazevFirmy As String, _
                           ByRef mUlice As String, ByRef mCP As String, ByRef mMesto As String, _
                           ByRef mPSC As String, ByRef mCisloUctu As String, ByRef mKodBanky As String, _
                           ByRef mNazevBanky As String, ByRef mCisloFaktury As Integer, _
                           ByRef mCisloStitku As Integer, ByRef mUvodniTextFaktury As String, _
                           ByRef mSpisovaZnacka As String, ByRef mUcetniRok As Integer) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update SETTING SET " + _
            "ICO=@ICO, " + _
            "DIC=@DIC, " + _
            "NAZEV_FIRMY=@NazevFirmy, " + _
            "ULICE=@Ulice, " + _
            "CP=@CP, " + _
            "MESTO=@Mesto, " + _
            "PSC=@PSC, " + _
            "CISLO_UCTU=@CisloUctu, " + _
            "KOD_BANKY=@KodBanky, " + _
            "NAZEV_BANKY=@NazevBanky, " + _
            "UVODNI_TEXT_FAKTURY=@UvodniTextFaktury, " + _
            "SPISOVA_ZNACKA=@SpisovaZnacka, " + _
            "CISLO_FAKTURY=@CisloFaktury, " + _
            "CISLO_STITKU=@CisloStitku, " + _
            "UCETNI_ROK=@UcetniRok"
            command.Parameters.AddWithValue("@ICO", mICO)
            ' The DIC column is filled from the mDICO argument.
            command.Parameters.AddWithValue("@DIC", mDICO)
            command.Parameters.AddWithValue("@NazevFirmy", mNazevFirmy)
            command.Parameters.AddWithValue("@Ulice", mUlice)
            command.Parameters.AddWithValue("@CP", mCP)
            command.Parameters.AddWithValue("@Mesto", mMesto)
            command.Parameters.AddWithValue("@PSC", mPSC)
            command.Parameters.AddWithValue("@CisloUctu", mCisloUctu)
            command.Parameters.AddWithValue("@KodBanky", mKodBanky)
            command.Parameters.AddWithValue("@NazevBanky", mNazevBanky)
            command.Parameters.AddWithValue("@UvodniTextFaktury", mUvodniTextFaktury)
            command.Parameters.AddWithValue("@SpisovaZnacka", mSpisovaZnacka)
            ' The counter holds the last number used, and DB_faktura.Insert adds one to it, so
            ' saving 57 here makes the next invoice 58.
            command.Parameters.AddWithValue("@CisloFaktury", mCisloFaktury)
            command.Parameters.AddWithValue("@CisloStitku", mCisloStitku)
            command.Parameters.AddWithValue("@UcetniRok", mUcetniRok)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function GetSetting() As DataSet
        Dim dsItem As New DataSet()
        ' Firebird folds the unquoted name Setting to SETTING. The rows are returned in a DataSet
        ' table named SETTING.
        Me.oFbDataAdapter = New FbDataAdapter("select * from Setting", oFbConnection)
        dsItem.Tables.Add("SETTING")
        oFbDataAdapter.Fill(dsItem, "SETTING")

        Return dsItem
    End Function
End Class
