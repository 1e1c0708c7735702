''' <summary>
''' Builds Technik objects from DB_technik results: GetTechnikAll wraps every current row of the
''' first table in a TechnikList, and GetTechnikByID returns a single Technik. Null columns become
''' empty strings, and each object is marked as neither new nor edited. A Nothing DataSet shows a
''' message box and yields Nothing.
''' </summary>
Public Class TechnikEng
    Public Function GetTechnikAll() As TechnikList

        Dim mDB As New DB_technik
        Dim mDS As DataSet
        Dim mTechnikList As TechnikList = Nothing

        mDS = mDB.GetTechnikAll

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else


            mTechnikList = New TechnikList


            Dim dr As DataRow
            Dim Row() As DataRow
            Dim mTechnik As Technik


            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)


            For Each dr In Row

                mTechnik = New Technik

                With mTechnik

                    ' If evaluates only the chosen branch, so Trim is reached only for a non-null
                    ' value. This method has no Try, so any exception here leaves GetTechnikAll.
                    .ID = If(IsDBNull(dr("TECHNIK_ID")), "", Trim(dr("TECHNIK_ID")))

                    .Prijmeni = Trim(IIf(dr("Prijmeni") Is System.DBNull.Value, "", dr("Prijmeni")))
                    .Jmeno = If(IsDBNull(dr("Jmeno")), "", Trim(dr("Jmeno")))

                    .IsNew = False
                    .IsEdit = False

                    .Parent = mTechnikList

                End With

                mTechnikList.Add(mTechnik, False)

                mTechnik = Nothing

            Next

        End If

        Return mTechnikList

    End Function
    Public Function GetTechnikByID(ByRef ID As String) As Technik

        Dim mDB As New DB_technik
        Dim mDS As DataSet
        Dim mTechnik As Technik = Nothing

        mDS = mDB.GetTechnikByID(ID)

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else


            ' This is created before the loop, so with zero rows the caller gets this blank
            ' Technik rather than Nothing.
            mTechnik = New Technik


            Dim dr As DataRow
            Dim Row() As DataRow
            Dim x As Technik


            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)


            For Each dr In Row

                x = New Technik

                With x

                    Try
                        .ID = If(IsDBNull(dr("TECHNIK_ID")), "", Trim(dr("TECHNIK_ID")))
                    Catch ex As Exception

                    End Try

                    Try
                        .Prijmeni = Trim(IIf(dr("Prijmeni") Is System.DBNull.Value, "", dr("Prijmeni")))
                        .Jmeno = If(IsDBNull(dr("Jmeno")), "", Trim(dr("Jmeno")))
                    Catch ex As Exception

                    End Try


                    .IsNew = False
                    .IsEdit = False

                End With


                ' Each row overwrites the result, so with several rows the last one wins. Parent
                ' is not set in this method.
                mTechnik = x

                x = Nothing


            Next

        End If

        Return mTechnik

    End Function

End Class
