' Stores the material price list in the MATERIAL table, holding a price, unit and name for each
' MATERIAL_ID. Insert assigns the next ID itself from the current maximum, Update and Delete
' address rows by that ID, and GetAll returns the whole table. Each write opens the connection,
' runs one statement and closes it in Finally, so errors reach the caller; GetAll lets
' FbDataAdapter.Fill manage the connection.
Imports FirebirdSql.Data.FirebirdClient
Public Class DB_material
    Dim oFbDataAdapter As FbDataAdapter
    Dim DB_filename As String = Application.StartupPath + "/DB/LABORATOR.GDB"
    ''' <summary>
    ''' Embedded Firebird through fbembed.dll with pooling off. The instance holds a single
    ''' connection, reused by every method.
    ''' </summary>
    Dim oFbConnection As New FbConnection("clientlibrary=fbembed.dll;pooling=False;Database=" + DB_filename + ";User=SYSDBA;Password=YOUR_PASSWORD;ServerType=1;")

    ''' <summary>
    ''' Rewrites price, name and unit of one material. True is returned only when the statement ran,
    ''' and an unknown ID changes nothing.
    ''' </summary>
    Public Function Update(ByRef mId As String, ByRef mCena As Double, ByRef mMJ As String, ByRef mNazev As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "update MATERIAL SET CENA=@Cena, NAZEV=@Nazev, MJ=@MJ where MATERIAL_ID=@Id"
            command.Parameters.AddWithValue("@Cena", mCena)
            command.Parameters.AddWithValue("@Nazev", mNazev)
            command.Parameters.AddWithValue("@MJ", mMJ)
            command.Parameters.AddWithValue("@Id", mId)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    Public Function Insert(ByRef mCena As Double, ByRef mMJ As String, ByRef mNazev As String) As String
        Dim rows() As DataRow
        Dim newId As Long
        Dim command As New FbCommand()

        Dim dsItem As New DataSet()
        ' MAX returns a single row, so newId is set once to the highest MATERIAL_ID plus one, or
        ' to 1 when MAX is NULL on an empty table.
        Me.oFbDataAdapter = New FbDataAdapter("select MAX(MATERIAL_ID) from MATERIAL", oFbConnection)
        dsItem.Tables.Add("Material")
        oFbDataAdapter.Fill(dsItem, "Material")

        rows = dsItem.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
        For Each row As DataRow In rows
            If row(0) Is DBNull.Value Then
                newId = 1
            Else
                ' Example: MAX(MATERIAL_ID) = 9 gives newId = 10.
                newId = CLng(row(0) + 1)
            End If
        Next

        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            ' The computed ID is placed into the SQL text as a quoted literal; price, unit and
            ' name are bound as parameters.
            command.CommandText = "insert into MATERIAL (MATERIAL_ID,CENA,MJ,NAZEV) values ('" & newId.ToString & "',@Cena,@MJ,@Nazev)"
            command.Parameters.AddWithValue("@Cena", mCena)
            command.Parameters.AddWithValue("@MJ", mMJ)
            command.Parameters.AddWithValue("@Nazev", mNazev)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try

        ' The Long is converted to text for the String return type, so 10 is returned as "10".
        Return newId
    End Function

    ''' <summary>
    ''' Deletes one material by ID. True only means the statement completed, not that a row existed.
    ''' </summary>
    Public Function Delete(ByRef mId As String) As Boolean
        Dim command As New FbCommand()
        Try
            command.Connection = oFbConnection
            oFbConnection.Open()
            command.CommandText = "delete from MATERIAL where MATERIAL_ID=@Id"
            command.Parameters.AddWithValue("@Id", mId)
            command.ExecuteNonQuery()
        Finally
            oFbConnection.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns every material in a DataSet table named Material, in whatever order the database
    ''' delivers them.
    ''' </summary>
    Public Function GetAll() As DataSet
        Dim dsItem As New DataSet()
        Me.oFbDataAdapter = New FbDataAdapter("select * from MATERIAL", oFbConnection)
        dsItem.Tables.Add("Material")
        oFbDataAdapter.Fill(dsItem, "Material")

        Return dsItem
    End Function
End Class
