' Maintains technicians in the TECHNICI table, each identified by a TECHNIK_ID that the caller
' supplies on insert. Write methods open the shared connection, run one parameterised statement
' and close it in Finally, so errors reach the caller. Read methods leave opening and closing to
' FbDataAdapter.Fill. PocetTechniku counts technicians by loading every row and reading the row
' count.
Imports FirebirdSql.Data.FirebirdClient

Public Class DB_technik

    Dim oFbDataAdapter As FbDataAdapter
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Embedded Firebird through fbembed.dll with pooling off, shared by all methods of the
    ''' instance.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")

    ''' <summary>
    ''' Changes only the names of the technician with this ID, and the ID itself stays the same. An
    ''' unknown ID updates nothing and still returns True.
    ''' </summary>
    Public Function Update(ByRef mID As String, ByRef mJmeno As String, ByRef mPrijmeni As String) As Boolean
        Dim command As New FbCommand()
        Try

            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update TECHNICI SET PRIJMENI=@Prijmeni, JMENO=@Jmeno where TECHNIK_ID=@Id"
            command.Parameters.AddWithValue("@Prijmeni", mPrijmeni)
            command.Parameters.AddWithValue("@Jmeno", mJmeno)
            command.Parameters.AddWithValue("@Id", mID)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' No ID is generated here, unlike in DB_material.Insert; mID is stored exactly as given.
    ''' </summary>
    Public Function Insert(ByRef mID As String, ByRef mJmeno As String, ByRef mPrijmeni As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "insert into TECHNICI (TECHNIK_ID,JMENO,PRIJMENI) values (@Id,@Jmeno,@Prijmeni)"
            command.Parameters.AddWithValue("@Id", mID)
            command.Parameters.AddWithValue("@Jmeno", mJmeno)
            command.Parameters.AddWithValue("@Prijmeni", mPrijmeni)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Removes the technician with this ID. True means only that the statement completed.
    ''' </summary>
    Public Function Delete(ByRef mID As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "delete from TECHNICI where TECHNIK_ID=@Id"
            command.Parameters.AddWithValue("@Id", mID)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function GetTechnikAll() As DataSet
        Dim dsItem As New DataSet()
        ' Sorted by TECHNIK_ID so the list order is stable.
        Me.oFbDataAdapter = New FbDataAdapter("select * from TECHNICI order by TECHNIK_ID", oFbConnection)
        dsItem.Tables.Add("Technici")
        oFbDataAdapter.Fill(dsItem, "Technici")

        Return dsItem
    End Function

    ''' <summary>
    ''' Returns an empty Technici table when no technician has this ID.
    ''' </summary>
    Public Function GetTechnikByID(ByVal ID As String) As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from TECHNICI where TECHNIK_ID=@Id", oFbConnection)
        Me.oFbDataAdapter.SelectCommand.Parameters.AddWithValue("@Id", ID)
        dsItem.Tables.Add("Technici")
        oFbDataAdapter.Fill(dsItem, "Technici")

        Return dsItem
    End Function

    ''' <summary>
    ''' An empty table gives 0. The Integer row count is widened to the Long return type.
    ''' </summary>
    Public Function PocetTechniku() As Long
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from TECHNICI", oFbConnection)
        dsItem.Tables.Add("Technici")
        oFbDataAdapter.Fill(dsItem, "Technici")
        Return dsItem.Tables("Technici").Rows.Count
    End Function

End Class
