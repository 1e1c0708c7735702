''' <summary>
''' Turns order-item rows from the DB_PolozkaZakazky data layer into a PolozkaZakazkyList, either
''' for all items or for the rows the data layer returns for one order ID. Both methods follow the
''' same path. They fetch a DataSet and take every current row of its first table. Each column is
''' copied into a new PolozkaZakazky, with DBNull mapped to an empty string or 0. The item is
''' flagged as unchanged, linked to the list and added. When the data layer returns Nothing, a
''' message box is shown and Nothing is returned, so callers must check for it.
''' </summary>
Public Class PolozkaZakazkyEng

    Public Function GetPolozkyZakazkyAll() As PolozkaZakazkyList

        Dim mDB As New DB_PolozkaZakazky
        Dim mDS As DataSet
        Dim mPolozkyZakazkyList As PolozkaZakazkyList = Nothing

        ' A Nothing result here is the only failure the method reports. A table with no rows
        ' yields an empty list, not Nothing.
        mDS = mDB.GetPolozkyZakazkyAll

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else


            mPolozkyZakazkyList = New PolozkaZakazkyList


            Dim dr As DataRow
            Dim Row() As DataRow
            Dim mPolozkaZakazky As PolozkaZakazky


            ' There is no filter and no sort order, so this takes all rows of the first table in
            ' their current state and leaves out rows marked deleted.
            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)


            For Each dr In Row

                mPolozkaZakazky = New PolozkaZakazky

                With mPolozkaZakazky

                    ' ID is read in its own Try, so a failure on ID does not stop the remaining
                    ' columns from being read.
                    Try
                        .id = IIf(IsDBNull(dr("ID")), "", Trim(dr("ID")))
                    Catch ex As Exception
                        'na transfer chybu neukazu !!!
                    End Try

                    ' These assignments share one Try, so if one throws, the columns after it keep
                    ' their defaults, yet the item is still added below. MJ is not read in this
                    ' method.
                    Try
                        .CenaMJ = Trim(IIf(IsDBNull(dr("CENA_MJ")), 0, dr("CENA_MJ")))
                        .PocetMJ = Trim(IIf(IsDBNull(dr("POCET_MJ")), 0, dr("POCET_MJ")))
                        .Description = Trim(IIf(IsDBNull(dr("DESCRIPTION")), "", dr("DESCRIPTION")))
                        .Nazev_vyrobku = Trim(IIf(IsDBNull(dr("Nazev_vyrobku")), "", dr("Nazev_vyrobku")))
                        .ZakazkaID = Trim(IIf(IsDBNull(dr("ZAKAZKA_ID")), "", dr("ZAKAZKA_ID")))
                        .VyrobekID = Trim(IIf(IsDBNull(dr("VYROBEK_ID")), "", dr("VYROBEK_ID")))

                    Catch ex As Exception

                    End Try

                    .IsNew = False
                    .IsEdit = False

                    ' Parent is set before Add, so the item already points at the list it is
                    ' joining.
                    .Parent = mPolozkyZakazkyList

                End With

                mPolozkyZakazkyList.Add(mPolozkaZakazky, False)

                mPolozkaZakazky = Nothing

            Next

        End If

        Return mPolozkyZakazkyList

    End Function

    Public Function GetPolozkyZakazkyByIDZakazky(ByVal IDZakazky As String) As PolozkaZakazkyList

        Dim mDB As New DB_PolozkaZakazky
        Dim mDS As DataSet
        Dim mPolozkyZakazkyList As PolozkaZakazkyList = Nothing

        mDS = mDB.GetPolozkyZakazkyByIDZakazky(IDZakazky)

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else

            mPolozkyZakazkyList = New PolozkaZakazkyList

            Dim dr As DataRow
            Dim Row() As DataRow
            Dim mPolozkaZakazky As PolozkaZakazky

            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

            For Each dr In Row

                mPolozkaZakazky = New PolozkaZakazky

                With mPolozkaZakazky

                    Try
                        .id = IIf(IsDBNull(dr("ID")), "", Trim(dr("ID")))
                    Catch ex As Exception
                        'na transfer chybu neukazu !!!
                    End Try

                    Try
                        ' MJ is read first in the shared Try, so a failure on MJ skips every other
                        ' column of the row.
                        .MJ = Trim(IIf(IsDBNull(dr("MJ")), "", dr("MJ")))
                        .CenaMJ = Trim(IIf(IsDBNull(dr("CENA_MJ")), 0, dr("CENA_MJ")))
                        .PocetMJ = Trim(IIf(IsDBNull(dr("POCET_MJ")), 0, dr("POCET_MJ")))
                        .Description = Trim(IIf(IsDBNull(dr("DESCRIPTION")), "", dr("DESCRIPTION")))
                        .Nazev_vyrobku = Trim(IIf(IsDBNull(dr("Nazev_vyrobku")), "", dr("Nazev_vyrobku")))
                        .ZakazkaID = Trim(IIf(IsDBNull(dr("ZAKAZKA_ID")), "", dr("ZAKAZKA_ID")))
                        .VyrobekID = Trim(IIf(IsDBNull(dr("VYROBEK_ID")), "", dr("VYROBEK_ID")))

                    Catch ex As Exception

                    End Try

                    .IsNew = False
                    .IsEdit = False

                    .Parent = mPolozkyZakazkyList

                End With

                mPolozkyZakazkyList.Add(mPolozkaZakazky, False)

                mPolozkaZakazky = Nothing

            Next

        End If


        Return mPolozkyZakazkyList

    End Function
End Class
