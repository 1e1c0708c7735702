''' <summary>
''' Builds material objects from DB_material rows.
''' </summary>
Public Class MaterialEng
    ''' <summary>
    ''' Converts rows inline rather than through a separate row method; a Nothing DataSet shows the
    ''' message box and returns Nothing instead of an empty list.
    ''' </summary>
    Public Function GetAll() As MaterialList

        Dim mDB As New DB_material
        Dim mDS As DataSet
        Dim mMaterialList As MaterialList = Nothing

        mDS = mDB.GetAll

        If mDS Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", vbInformation, "Chyba")
        Else
            mMaterialList = New MaterialList

            Dim mMaterial As Material

            For Each dr As DataRow In mDS.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)
                mMaterial = New Material
                With mMaterial
                    ' Null text becomes "" and other text is trimmed; a null price becomes 0.
                    .ID = If(IsDBNull(dr("MATERIAL_ID")), "", Trim(dr("MATERIAL_ID")))
                    .Nazev = If(IsDBNull(dr("NAZEV")), "", Trim(dr("NAZEV")))
                    .MJ = If(IsDBNull(dr("MJ")), "", Trim(dr("MJ")))
                    .Cena = If(IsDBNull(dr("CENA")), 0, dr("CENA"))
                    .IsNew = False
                    .IsEdit = False
                    ' The back-reference to the list is set before the material is added to it.
                    .Parent = mMaterialList
                End With
                mMaterialList.Add(mMaterial, False)
            Next
        End If

        Return mMaterialList

    End Function
End Class
