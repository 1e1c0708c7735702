''' <summary>
''' Maps product rows from DB_vyrobek into Vyrobek objects, either as a VyrobekList of all current
''' rows of the first table or as one Vyrobek for an ID. Each row is read in two Try blocks, the ID
''' first and then the remaining columns. Null text becomes an empty string, null prices become 0
''' and a null RABAT becomes False. A Nothing DataSet shows a message box and returns Nothing.
''' </summary>
Public Class VyrobekEng

    Public Function GetAll() As VyrobekList

        Dim mDB As New DB_vyrobek
        Dim mDS As DataSet
        Dim mVyrobekList As VyrobekList = Nothing

        mDS = mDB.GetAll

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else

            mVyrobekList = New VyrobekList

            Dim dr As DataRow
            Dim Row() As DataRow
            Dim mVyrobek As Vyrobek


            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

            For Each dr In Row

                mVyrobek = New Vyrobek

                With mVyrobek

                    Try
                        .ID = IIf(IsDBNull(dr("VYROBEK_ID")), "", Trim(dr("VYROBEK_ID")))
                    Catch ex As Exception
                        ' Only here is an ID read error shown to the user, and the row is still
                        ' processed and added.
                        MsgBox("Chyba :" & ex.Message)
                    End Try

                    Try
                        ' RABAT acts as an inverted marker: NULL or a value that trims to "*"
                        ' gives False, and anything else gives True. For example, "* " gives False
                        ' and "A" gives True.
                        .Rabat = IIf(IsDBNull(dr("RABAT")), False, IIf(Trim(dr("RABAT")) = "*", False, True))
                        .Nazev = IIf(IsDBNull(dr("NAZEV")), "", Trim(dr("NAZEV")))
                        ' If any price assignment throws, the columns after it in this block keep
                        ' their defaults, and the product is still added.
                        .CenaStanov = IIf(IsDBNull(dr("CENA_STANOV")), 0, Trim(dr("CENA_STANOV")))
                        .CenaUnie = IIf(IsDBNull(dr("CENA_UNIE")), 0, Trim(dr("CENA_UNIE")))
                        .CenaPriv = IIf(IsDBNull(dr("CENA_PRIV")), 0, Trim(dr("CENA_PRIV")))

                        .CenaMaterial = IIf(IsDBNull(dr("CENA_MATERIAL")), 0, Trim(dr("CENA_MATERIAL")))

                    Catch ex As Exception

                    End Try

                    .IsNew = False
                    .IsEdit = False

                    .Parent = mVyrobekList

                End With

                mVyrobekList.Add(mVyrobek, False)

                mVyrobek = Nothing

            Next

        End If

        Return mVyrobekList

    End Function

    Public Function GetVyrobekByID(ByRef ID As String) As Vyrobek

        Dim mDB As New DB_vyrobek
        Dim mDS As DataSet

        Dim mVyrobek As Vyrobek = Nothing

        mDS = mDB.GetVyrobekByID(ID)

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else


            ' This is created before the loop, so zero rows return this blank Vyrobek and several
            ' rows return the last one read. Parent is never set on it.
            mVyrobek = New Vyrobek


            Dim dr As DataRow
            Dim Row() As DataRow
            Dim x As Vyrobek


            Row = mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)


            For Each dr In Row

                x = New Vyrobek

                With x

                    Try
                        .ID = IIf(IsDBNull(dr("VYROBEK_ID")), "", Trim(dr("VYROBEK_ID")))
                    Catch ex As Exception

                    End Try

                    Try
                        .Rabat = IIf(IsDBNull(dr("RABAT")), False, IIf(Trim(dr("RABAT")) = "*", False, True))
                        .Nazev = IIf(IsDBNull(dr("NAZEV")), "", Trim(dr("NAZEV")))
                        .CenaStanov = IIf(IsDBNull(dr("CENA_STANOV")), 0, Trim(dr("CENA_STANOV")))
                        .CenaUnie = IIf(IsDBNull(dr("CENA_UNIE")), 0, Trim(dr("CENA_UNIE")))
                        .CenaPriv = IIf(IsDBNull(dr("CENA_PRIV")), 0, Trim(dr("CENA_PRIV")))

                        .CenaMaterial = IIf(IsDBNull(dr("CENA_MATERIAL")), 0, Trim(dr("CENA_MATERIAL")))

                    Catch ex As Exception

                    End Try

                    .IsNew = False
                    .IsEdit = False

                End With

                mVyrobek = x

                x = Nothing

            Next

        End If

        Return mVyrobek

    End Function

End Class
