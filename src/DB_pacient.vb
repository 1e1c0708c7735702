' Maintains patient records in the PACIENTI table, keyed by the RC value the caller supplies
' rather than by a generated ID. Insert, Update and Delete each open the shared connection, run
' one parameterised statement and close it in Finally, so any database error reaches the caller as
' an exception and True is returned only on success. The lookup methods let FbDataAdapter.Fill
' open and close the connection, and they return DataSets whose single table is named Pacienti.
Imports FirebirdSql.Data.FirebirdClient

Public Class DB_pacient

    Dim oFbDataAdapter As FbDataAdapter
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Embedded Firebird through fbembed.dll with pooling off. This one connection is shared by
    ''' every method of the instance.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")

    ''' <summary>
    ''' RC selects the row and is never changed by this method. Every other column is overwritten
    ''' with the value passed in, empty strings included.
    ''' </summary>
    Public Function Update(ByRef mRC As String, ByRef mJmeno As String, ByRef mPrijmeni As String, _
                           ByRef mCP As String, ByRef mUlice As String, ByRef mMesto As String, _
                           ByRef mPSC As String) As Boolean
        Dim command As New FbCommand()
        Try

            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update PACIENTI SET PRIJMENI=@Prijmeni, JMENO=@Jmeno, CP=@CP, " + _
                                  "ULICE=@Ulice, MESTO=@Mesto, PSC=@PSC where RC=@RC"
            command.Parameters.AddWithValue("@Prijmeni", mPrijmeni)
            command.Parameters.AddWithValue("@Jmeno", mJmeno)
            command.Parameters.AddWithValue("@CP", mCP)
            command.Parameters.AddWithValue("@Ulice", mUlice)
            command.Parameters.AddWithValue("@Mesto", mMesto)
            command.Parameters.AddWithValue("@PSC", mPSC)
            command.Parameters.AddWithValue("@RC", mRC)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The caller must supply RC, since this method neither generates nor checks it. Each of the
    ''' seven columns is bound from the argument of the same name.
    ''' </summary>
    Public Function Insert(ByRef mRC As String, ByRef mJmeno As String, ByRef mPrijmeni As String, _
                           ByRef mCP As String, ByRef mUlice As String, ByRef mMesto As String, _
                           ByRef mPSC As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "insert into PACIENTI (RC,JMENO,PRIJMENI,CP,ULICE,MESTO,PSC) " + _
                                  "values (@RC,@Jmeno,@Prijmeni,@CP," + _
                                  "@Ulice,@Mesto,@PSC)"
            command.Parameters.AddWithValue("@RC", mRC)
            command.Parameters.AddWithValue("@Jmeno", mJmeno)
            command.Parameters.AddWithValue("@Prijmeni", mPrijmeni)
            command.Parameters.AddWithValue("@CP", mCP)
            command.Parameters.AddWithValue("@Ulice", mUlice)
            command.Parameters.AddWithValue("@Mesto", mMesto)
            command.Parameters.AddWithValue("@PSC", mPSC)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Removes the patient with this RC. An unknown RC deletes nothing and still returns True.
    ''' </summary>
    Public Function Delete(ByRef mRC As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "delete from PACIENTI where RC=@RC"
            command.Parameters.AddWithValue("@RC", mRC)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function GetPacientsAll() As DataSet
        Dim dsItem As New DataSet()
        ' Sorted by RC, so the list comes back in a stable order.
        Me.oFbDataAdapter = New FbDataAdapter("select * from PACIENTI order by RC", oFbConnection)
        dsItem.Tables.Add("Pacienti")
        oFbDataAdapter.Fill(dsItem, "Pacienti")

        Return dsItem
    End Function

    ''' <summary>
    ''' Returns an empty Pacienti table when no patient has this RC.
    ''' </summary>
    Public Function GetPacientByRC(ByVal RC As String) As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from PACIENTI where RC=@RC", oFbConnection)
        Me.oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@RC", RC)
        dsItem.Tables.Add("Pacienti")
        oFbDataAdapter.Fill(dsItem, "Pacienti")

        Return dsItem
    End Function

    Public Sub RozdelJmeno()
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from PACIENTI", oFbConnection)
        dsItem.Tables.Add("Pacienti")
        oFbDataAdapter.Fill(dsItem, "Pacienti")
    End Sub
End Class
