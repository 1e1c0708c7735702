Imports System.Drawing
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class C_PageLabelsEng
    ''' <summary>
    ''' Builds the layout list from every row. When the data layer returns Nothing, it shows a
    ''' message and returns Nothing.
    ''' </summary>
    Public Function GetPagesLabelsAll() As C_SeznamPagesLabels
        Dim oForm As New DBPagesLabel
        Dim tabulka As DataSet
        Dim Envelopes() As DataRow
        GetPagesLabelsAll = Nothing

        tabulka = oForm.GetAllRecords
        If tabulka Is Nothing Then
            MsgBox("Chyba při plnění daty z datové vrstvy", MsgBoxStyle.Information, "Chyba")
            Exit Function
        End If

        GetPagesLabelsAll = New C_SeznamPagesLabels
        'Vybirame z tabulky a vkladame do seznamu
        Envelopes = tabulka.Tables(0).Select(Nothing, Nothing, DataViewRowState.CurrentRows)

        Dim C_oPageLabels As C_PageLabels
        Dim tmpRadkaZakazniku As DataRow
        For Each tmpRadkaZakazniku In Envelopes
            C_oPageLabels = New C_PageLabels
            With C_oPageLabels
                ' Page_ID is read outside the Try, so a null or bad value aborts the whole load.
                .Page_ID = CStr(tmpRadkaZakazniku.Item("Page_ID"))
                ' A field that cannot be read leaves the whole record out of the list, so no
                ' layout with missing sizes or font is offered.
                Try
                    .Address = CStr(IIf(IsDBNull(tmpRadkaZakazniku.Item("Address")), "", tmpRadkaZakazniku.Item("Address")))
                    .PageSizeWidth = CInt(tmpRadkaZakazniku.Item("PageSizeWidth"))
                    .PageSizeHeight = CInt(tmpRadkaZakazniku.Item("PageSizeHeight"))
                    .LeftCornerDistanc = CInt(tmpRadkaZakazniku.Item("LeftCornerDistanc"))
                    .UpCornerDistanc = CInt(tmpRadkaZakazniku.Item("UpCornerDistanc"))
                    .ColumnsDistanc = CInt(tmpRadkaZakazniku.Item("ColumnsDistanc"))
                    .RowsDistanc = CInt(tmpRadkaZakazniku.Item("RowsDistanc"))
                    .ColumnsCount = CInt(tmpRadkaZakazniku.Item("ColumnsCount"))
                    .RowsCount = CInt(tmpRadkaZakazniku.Item("RowsCount"))
                    .PageLabelsFont = Me.DeserializeFontObject(CStr(tmpRadkaZakazniku.Item("PageLabelsFont")))

                Catch ex As Exception
                    Continue For
                End Try
                ' Clearing the flags marks loaded rows as clean, and Add then raises no
                ' RecordsCountChanged.
                .IsNew = False
                .IsEdit = False
                .Parent = GetPagesLabelsAll
            End With
            GetPagesLabelsAll.Add(C_oPageLabels)
            C_oPageLabels = Nothing
        Next tmpRadkaZakazniku
    End Function

    ''' <summary>
    ''' The font is stored as Base64 text of BinaryFormatter output.
    ''' </summary>
    Private Function DeserializeFontObject(ByVal fnt As String) As Font

        Dim BinForm As New BinaryFormatter
        ' The binder lets only Font, FontStyle and GraphicsUnit be created.
        BinForm.Binder = New FontBinder
        Dim retFont As Font
        Dim mStream As New MemoryStream(Convert.FromBase64String(fnt))
        Try
            retFont = DirectCast(BinForm.Deserialize(mStream), Font)
        Finally
            If (Not mStream Is Nothing) Then
                mStream.Close()
            End If
        End Try
        Return retFont
    End Function

    Private Class FontBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Select Case typeName
                Case "System.Drawing.Font", "System.Drawing.FontStyle", "System.Drawing.GraphicsUnit"
                    ' Types are resolved from the System.Drawing assembly, ignoring the stored
                    ' assembly name.
                    Return GetType(Font).Assembly.GetType(typeName)
            End Select
            ' Any other type stops deserialization, and the caller leaves that record out.
            Throw New System.Runtime.Serialization.SerializationException("Nepovolený typ: " & typeName)
        End Function
    End Class
End Class
